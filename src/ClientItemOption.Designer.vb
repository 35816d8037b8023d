Partial Class ClientItemOption
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents ExportSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnOpenAlternate As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ClientItemOption))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.ExportSave = New System.Windows.Forms.SaveFileDialog
        Me.btnOpenAlternate = New System.Windows.Forms.Button
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(360, 225)
        Me.DataGrid1.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.Location = New System.Drawing.Point(132, 232)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 24)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        '
        'btnExport
        '
        Me.btnExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExport.Location = New System.Drawing.Point(8, 232)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(80, 24)
        Me.btnExport.TabIndex = 5
        Me.btnExport.Text = "Export"
        '
        'ExportSave
        '
        Me.ExportSave.DefaultExt = "txt"
        Me.ExportSave.Filter = "Text Files |*.txt"
        Me.ExportSave.Title = "Export To"
        '
        'btnOpenAlternate
        '
        Me.btnOpenAlternate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOpenAlternate.Location = New System.Drawing.Point(256, 232)
        Me.btnOpenAlternate.Name = "btnOpenAlternate"
        Me.btnOpenAlternate.Size = New System.Drawing.Size(96, 24)
        Me.btnOpenAlternate.TabIndex = 6
        Me.btnOpenAlternate.Text = "Open Alternate"
        '
        'ClientItemOption
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(360, 266)
        Me.Controls.Add(Me.btnOpenAlternate)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.btnExport)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ClientItemOption"
        Me.Text = " - "
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
