<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ClientSkill
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtCRC As System.Windows.Forms.TextBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents ExportSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnOpenAlternate As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ClientSkill))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtCRC = New System.Windows.Forms.TextBox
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
        Me.DataGrid1.Size = New System.Drawing.Size(400, 240)
        Me.DataGrid1.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSave.Location = New System.Drawing.Point(104, 260)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 24)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        '
        'txtCRC
        '
        Me.txtCRC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCRC.Location = New System.Drawing.Point(320, 260)
        Me.txtCRC.Name = "txtCRC"
        Me.txtCRC.ReadOnly = True
        Me.txtCRC.Size = New System.Drawing.Size(72, 20)
        Me.txtCRC.TabIndex = 2
        Me.txtCRC.Text = "txtCRC"
        '
        'btnExport
        '
        Me.btnExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnExport.Location = New System.Drawing.Point(8, 260)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(80, 24)
        Me.btnExport.TabIndex = 3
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
        Me.btnOpenAlternate.Location = New System.Drawing.Point(216, 260)
        Me.btnOpenAlternate.Name = "btnOpenAlternate"
        Me.btnOpenAlternate.Size = New System.Drawing.Size(96, 24)
        Me.btnOpenAlternate.TabIndex = 4
        Me.btnOpenAlternate.Text = "Open Alternate"
        '
        'ClientSkill
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(400, 294)
        Me.Controls.Add(Me.btnOpenAlternate)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.txtCRC)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.DataGrid1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ClientSkill"
        Me.Text = " - "
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
