Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    ' Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents btnServerPath As System.Windows.Forms.Button
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents btnClientPath As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents ConfigServerPath As System.Windows.Forms.TextBox
    Private WithEvents ConfigClientPath As System.Windows.Forms.TextBox
	Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cbLang As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents clienttest As System.Windows.Forms.CheckBox

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmConfig))
        Me.ConfigServerPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnServerPath = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnClientPath = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ConfigClientPath = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.cbLang = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.clienttest = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ConfigServerPath
        '
        Me.ConfigServerPath.Location = New System.Drawing.Point(8, 34)
        Me.ConfigServerPath.Name = "ConfigServerPath"
        Me.ConfigServerPath.Size = New System.Drawing.Size(256, 20)
        Me.ConfigServerPath.TabIndex = 0
        Me.ConfigServerPath.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Server Path"
        '
        'btnServerPath
        '
        Me.btnServerPath.Location = New System.Drawing.Point(272, 32)
        Me.btnServerPath.Name = "btnServerPath"
        Me.btnServerPath.Size = New System.Drawing.Size(80, 24)
        Me.btnServerPath.TabIndex = 2
        Me.btnServerPath.Text = "Select"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'btnClientPath
        '
        Me.btnClientPath.Location = New System.Drawing.Point(272, 80)
        Me.btnClientPath.Name = "btnClientPath"
        Me.btnClientPath.Size = New System.Drawing.Size(80, 24)
        Me.btnClientPath.TabIndex = 5
        Me.btnClientPath.Text = "Select"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Client Path"
        '
        'ConfigClientPath
        '
        Me.ConfigClientPath.Location = New System.Drawing.Point(8, 80)
        Me.ConfigClientPath.Name = "ConfigClientPath"
        Me.ConfigClientPath.Size = New System.Drawing.Size(256, 20)
        Me.ConfigClientPath.TabIndex = 3
        Me.ConfigClientPath.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(208, 168)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(64, 32)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(120, 168)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 32)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'cbLang
        '
        Me.cbLang.Location = New System.Drawing.Point(8, 128)
        Me.cbLang.Name = "cbLang"
        Me.cbLang.Size = New System.Drawing.Size(80, 21)
        Me.cbLang.TabIndex = 8
        Me.cbLang.Text = "ComboBox1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Local Language"
        '
        'clienttest
        '
        Me.clienttest.Location = New System.Drawing.Point(104, 128)
        Me.clienttest.Name = "clienttest"
        Me.clienttest.Size = New System.Drawing.Size(160, 16)
        Me.clienttest.TabIndex = 10
        Me.clienttest.Text = "Client Uses Test Versions"
        '
        'frmConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(360, 214)
        Me.Controls.Add(Me.clienttest)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbLang)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnClientPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ConfigClientPath)
        Me.Controls.Add(Me.btnServerPath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ConfigServerPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfig"
        Me.Text = FenraTo.Globals.Appname & " - Preferences"
        Me.ResumeLayout(False)

    End Sub

End Class
