<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyGSFunDLLCmd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MyGSFunDLLCmd))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCmd3 = New System.Windows.Forms.TextBox
        Me.txtCmd12 = New System.Windows.Forms.TextBox
        Me.txtCmd11 = New System.Windows.Forms.TextBox
        Me.txtCmd9 = New System.Windows.Forms.TextBox
        Me.txtCmd1 = New System.Windows.Forms.TextBox
        Me.txtCmd7 = New System.Windows.Forms.TextBox
        Me.txtCmd4 = New System.Windows.Forms.TextBox
        Me.txtCmd6 = New System.Windows.Forms.TextBox
        Me.txtCmd5 = New System.Windows.Forms.TextBox
        Me.txtCmd2 = New System.Windows.Forms.TextBox
        Me.txtCmd8 = New System.Windows.Forms.TextBox
        Me.txtCmd10 = New System.Windows.Forms.TextBox
        Me.txtCmd24 = New System.Windows.Forms.TextBox
        Me.txtCmd23 = New System.Windows.Forms.TextBox
        Me.txtCmd22 = New System.Windows.Forms.TextBox
        Me.txtCmd21 = New System.Windows.Forms.TextBox
        Me.txtCmd20 = New System.Windows.Forms.TextBox
        Me.txtCmd19 = New System.Windows.Forms.TextBox
        Me.txtCmd18 = New System.Windows.Forms.TextBox
        Me.txtCmd17 = New System.Windows.Forms.TextBox
        Me.txtCmd16 = New System.Windows.Forms.TextBox
        Me.txtCmd15 = New System.Windows.Forms.TextBox
        Me.txtCmd14 = New System.Windows.Forms.TextBox
        Me.txtCmd13 = New System.Windows.Forms.TextBox
        Me.txtCmd25 = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtCmd26 = New System.Windows.Forms.TextBox
        Me.txtCmd39 = New System.Windows.Forms.TextBox
        Me.txtCmd38 = New System.Windows.Forms.TextBox
        Me.txtCmd37 = New System.Windows.Forms.TextBox
        Me.txtCmd36 = New System.Windows.Forms.TextBox
        Me.txtCmd35 = New System.Windows.Forms.TextBox
        Me.txtCmd34 = New System.Windows.Forms.TextBox
        Me.txtCmd33 = New System.Windows.Forms.TextBox
        Me.txtCmd32 = New System.Windows.Forms.TextBox
        Me.txtCmd31 = New System.Windows.Forms.TextBox
        Me.txtCmd30 = New System.Windows.Forms.TextBox
        Me.txtCmd29 = New System.Windows.Forms.TextBox
        Me.txtCmd28 = New System.Windows.Forms.TextBox
        Me.txtCmd27 = New System.Windows.Forms.TextBox
        Me.txtCmd40 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Command List"
        '
        'txtCmd3
        '
        Me.txtCmd3.Location = New System.Drawing.Point(16, 64)
        Me.txtCmd3.MaxLength = 11
        Me.txtCmd3.Name = "txtCmd3"
        Me.txtCmd3.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd3.TabIndex = 2
        Me.txtCmd3.Text = "/XXXXXXXXXX"
        Me.txtCmd3.WordWrap = False
        '
        'txtCmd12
        '
        Me.txtCmd12.Location = New System.Drawing.Point(120, 48)
        Me.txtCmd12.MaxLength = 11
        Me.txtCmd12.Name = "txtCmd12"
        Me.txtCmd12.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd12.TabIndex = 11
        Me.txtCmd12.Text = "/XXXXXXXXXX"
        Me.txtCmd12.WordWrap = False
        '
        'txtCmd11
        '
        Me.txtCmd11.Location = New System.Drawing.Point(120, 32)
        Me.txtCmd11.MaxLength = 11
        Me.txtCmd11.Name = "txtCmd11"
        Me.txtCmd11.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd11.TabIndex = 10
        Me.txtCmd11.Text = "/XXXXXXXXXX"
        Me.txtCmd11.WordWrap = False
        '
        'txtCmd9
        '
        Me.txtCmd9.Location = New System.Drawing.Point(16, 160)
        Me.txtCmd9.MaxLength = 11
        Me.txtCmd9.Name = "txtCmd9"
        Me.txtCmd9.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd9.TabIndex = 8
        Me.txtCmd9.Text = "/XXXXXXXXXX"
        Me.txtCmd9.WordWrap = False
        '
        'txtCmd1
        '
        Me.txtCmd1.Location = New System.Drawing.Point(16, 32)
        Me.txtCmd1.MaxLength = 11
        Me.txtCmd1.Name = "txtCmd1"
        Me.txtCmd1.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd1.TabIndex = 0
        Me.txtCmd1.Text = "/XXXXXXXXXX"
        Me.txtCmd1.WordWrap = False
        '
        'txtCmd7
        '
        Me.txtCmd7.Location = New System.Drawing.Point(16, 128)
        Me.txtCmd7.MaxLength = 11
        Me.txtCmd7.Name = "txtCmd7"
        Me.txtCmd7.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd7.TabIndex = 6
        Me.txtCmd7.Text = "/XXXXXXXXXX"
        Me.txtCmd7.WordWrap = False
        '
        'txtCmd4
        '
        Me.txtCmd4.Location = New System.Drawing.Point(16, 80)
        Me.txtCmd4.MaxLength = 11
        Me.txtCmd4.Name = "txtCmd4"
        Me.txtCmd4.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd4.TabIndex = 3
        Me.txtCmd4.Text = "/XXXXXXXXXX"
        Me.txtCmd4.WordWrap = False
        '
        'txtCmd6
        '
        Me.txtCmd6.Location = New System.Drawing.Point(16, 112)
        Me.txtCmd6.MaxLength = 11
        Me.txtCmd6.Name = "txtCmd6"
        Me.txtCmd6.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd6.TabIndex = 5
        Me.txtCmd6.Text = "/XXXXXXXXXX"
        Me.txtCmd6.WordWrap = False
        '
        'txtCmd5
        '
        Me.txtCmd5.Location = New System.Drawing.Point(16, 96)
        Me.txtCmd5.MaxLength = 11
        Me.txtCmd5.Name = "txtCmd5"
        Me.txtCmd5.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd5.TabIndex = 4
        Me.txtCmd5.Text = "/XXXXXXXXXX"
        Me.txtCmd5.WordWrap = False
        '
        'txtCmd2
        '
        Me.txtCmd2.Location = New System.Drawing.Point(16, 48)
        Me.txtCmd2.MaxLength = 11
        Me.txtCmd2.Name = "txtCmd2"
        Me.txtCmd2.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd2.TabIndex = 1
        Me.txtCmd2.Text = "/XXXXXXXXXX"
        Me.txtCmd2.WordWrap = False
        '
        'txtCmd8
        '
        Me.txtCmd8.Location = New System.Drawing.Point(16, 144)
        Me.txtCmd8.MaxLength = 11
        Me.txtCmd8.Name = "txtCmd8"
        Me.txtCmd8.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd8.TabIndex = 7
        Me.txtCmd8.Text = "/XXXXXXXXXX"
        Me.txtCmd8.WordWrap = False
        '
        'txtCmd10
        '
        Me.txtCmd10.Location = New System.Drawing.Point(16, 176)
        Me.txtCmd10.MaxLength = 11
        Me.txtCmd10.Name = "txtCmd10"
        Me.txtCmd10.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd10.TabIndex = 9
        Me.txtCmd10.Text = "/XXXXXXXXXX"
        Me.txtCmd10.WordWrap = False
        '
        'txtCmd24
        '
        Me.txtCmd24.Location = New System.Drawing.Point(224, 80)
        Me.txtCmd24.MaxLength = 11
        Me.txtCmd24.Name = "txtCmd24"
        Me.txtCmd24.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd24.TabIndex = 24
        Me.txtCmd24.Text = "/XXXXXXXXXX"
        Me.txtCmd24.WordWrap = False
        '
        'txtCmd23
        '
        Me.txtCmd23.Location = New System.Drawing.Point(224, 64)
        Me.txtCmd23.MaxLength = 11
        Me.txtCmd23.Name = "txtCmd23"
        Me.txtCmd23.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd23.TabIndex = 23
        Me.txtCmd23.Text = "/XXXXXXXXXX"
        Me.txtCmd23.WordWrap = False
        '
        'txtCmd22
        '
        Me.txtCmd22.Location = New System.Drawing.Point(224, 48)
        Me.txtCmd22.MaxLength = 11
        Me.txtCmd22.Name = "txtCmd22"
        Me.txtCmd22.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd22.TabIndex = 22
        Me.txtCmd22.Text = "/XXXXXXXXXX"
        Me.txtCmd22.WordWrap = False
        '
        'txtCmd21
        '
        Me.txtCmd21.Location = New System.Drawing.Point(224, 32)
        Me.txtCmd21.MaxLength = 11
        Me.txtCmd21.Name = "txtCmd21"
        Me.txtCmd21.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd21.TabIndex = 21
        Me.txtCmd21.Text = "/XXXXXXXXXX"
        Me.txtCmd21.WordWrap = False
        '
        'txtCmd20
        '
        Me.txtCmd20.Location = New System.Drawing.Point(120, 176)
        Me.txtCmd20.MaxLength = 11
        Me.txtCmd20.Name = "txtCmd20"
        Me.txtCmd20.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd20.TabIndex = 20
        Me.txtCmd20.Text = "/XXXXXXXXXX"
        Me.txtCmd20.WordWrap = False
        '
        'txtCmd19
        '
        Me.txtCmd19.Location = New System.Drawing.Point(120, 160)
        Me.txtCmd19.MaxLength = 11
        Me.txtCmd19.Name = "txtCmd19"
        Me.txtCmd19.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd19.TabIndex = 19
        Me.txtCmd19.Text = "/XXXXXXXXXX"
        Me.txtCmd19.WordWrap = False
        '
        'txtCmd18
        '
        Me.txtCmd18.Location = New System.Drawing.Point(120, 144)
        Me.txtCmd18.MaxLength = 11
        Me.txtCmd18.Name = "txtCmd18"
        Me.txtCmd18.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd18.TabIndex = 18
        Me.txtCmd18.Text = "/XXXXXXXXXX"
        Me.txtCmd18.WordWrap = False
        '
        'txtCmd17
        '
        Me.txtCmd17.Location = New System.Drawing.Point(120, 128)
        Me.txtCmd17.MaxLength = 11
        Me.txtCmd17.Name = "txtCmd17"
        Me.txtCmd17.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd17.TabIndex = 17
        Me.txtCmd17.Text = "/XXXXXXXXXX"
        Me.txtCmd17.WordWrap = False
        '
        'txtCmd16
        '
        Me.txtCmd16.Location = New System.Drawing.Point(120, 112)
        Me.txtCmd16.MaxLength = 11
        Me.txtCmd16.Name = "txtCmd16"
        Me.txtCmd16.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd16.TabIndex = 16
        Me.txtCmd16.Text = "/XXXXXXXXXX"
        Me.txtCmd16.WordWrap = False
        '
        'txtCmd15
        '
        Me.txtCmd15.Location = New System.Drawing.Point(120, 96)
        Me.txtCmd15.MaxLength = 11
        Me.txtCmd15.Name = "txtCmd15"
        Me.txtCmd15.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd15.TabIndex = 15
        Me.txtCmd15.Text = "/XXXXXXXXXX"
        Me.txtCmd15.WordWrap = False
        '
        'txtCmd14
        '
        Me.txtCmd14.Location = New System.Drawing.Point(120, 80)
        Me.txtCmd14.MaxLength = 11
        Me.txtCmd14.Name = "txtCmd14"
        Me.txtCmd14.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd14.TabIndex = 14
        Me.txtCmd14.Text = "/XXXXXXXXXX"
        Me.txtCmd14.WordWrap = False
        '
        'txtCmd13
        '
        Me.txtCmd13.Location = New System.Drawing.Point(120, 64)
        Me.txtCmd13.MaxLength = 11
        Me.txtCmd13.Name = "txtCmd13"
        Me.txtCmd13.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd13.TabIndex = 13
        Me.txtCmd13.Text = "/XXXXXXXXXX"
        Me.txtCmd13.WordWrap = False
        '
        'txtCmd25
        '
        Me.txtCmd25.Location = New System.Drawing.Point(224, 96)
        Me.txtCmd25.MaxLength = 11
        Me.txtCmd25.Name = "txtCmd25"
        Me.txtCmd25.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd25.TabIndex = 25
        Me.txtCmd25.Text = "/XXXXXXXXXX"
        Me.txtCmd25.WordWrap = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(173, 208)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 24)
        Me.btnSave.TabIndex = 26
        Me.btnSave.Text = "Save"
        '
        'txtCmd26
        '
        Me.txtCmd26.Location = New System.Drawing.Point(224, 112)
        Me.txtCmd26.MaxLength = 11
        Me.txtCmd26.Name = "txtCmd26"
        Me.txtCmd26.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd26.TabIndex = 27
        Me.txtCmd26.Text = "/XXXXXXXXXX"
        Me.txtCmd26.WordWrap = False
        '
        'txtCmd39
        '
        Me.txtCmd39.Location = New System.Drawing.Point(328, 160)
        Me.txtCmd39.MaxLength = 11
        Me.txtCmd39.Name = "txtCmd39"
        Me.txtCmd39.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd39.TabIndex = 40
        Me.txtCmd39.Text = "/XXXXXXXXXX"
        Me.txtCmd39.WordWrap = False
        '
        'txtCmd38
        '
        Me.txtCmd38.Location = New System.Drawing.Point(328, 144)
        Me.txtCmd38.MaxLength = 11
        Me.txtCmd38.Name = "txtCmd38"
        Me.txtCmd38.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd38.TabIndex = 39
        Me.txtCmd38.Text = "/XXXXXXXXXX"
        Me.txtCmd38.WordWrap = False
        '
        'txtCmd37
        '
        Me.txtCmd37.Location = New System.Drawing.Point(328, 128)
        Me.txtCmd37.MaxLength = 11
        Me.txtCmd37.Name = "txtCmd37"
        Me.txtCmd37.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd37.TabIndex = 38
        Me.txtCmd37.Text = "/XXXXXXXXXX"
        Me.txtCmd37.WordWrap = False
        '
        'txtCmd36
        '
        Me.txtCmd36.Location = New System.Drawing.Point(328, 112)
        Me.txtCmd36.MaxLength = 11
        Me.txtCmd36.Name = "txtCmd36"
        Me.txtCmd36.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd36.TabIndex = 37
        Me.txtCmd36.Text = "/XXXXXXXXXX"
        Me.txtCmd36.WordWrap = False
        '
        'txtCmd35
        '
        Me.txtCmd35.Location = New System.Drawing.Point(328, 96)
        Me.txtCmd35.MaxLength = 11
        Me.txtCmd35.Name = "txtCmd35"
        Me.txtCmd35.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd35.TabIndex = 36
        Me.txtCmd35.Text = "/XXXXXXXXXX"
        Me.txtCmd35.WordWrap = False
        '
        'txtCmd34
        '
        Me.txtCmd34.Location = New System.Drawing.Point(328, 80)
        Me.txtCmd34.MaxLength = 11
        Me.txtCmd34.Name = "txtCmd34"
        Me.txtCmd34.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd34.TabIndex = 35
        Me.txtCmd34.Text = "/XXXXXXXXXX"
        Me.txtCmd34.WordWrap = False
        '
        'txtCmd33
        '
        Me.txtCmd33.Location = New System.Drawing.Point(328, 64)
        Me.txtCmd33.MaxLength = 11
        Me.txtCmd33.Name = "txtCmd33"
        Me.txtCmd33.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd33.TabIndex = 34
        Me.txtCmd33.Text = "/XXXXXXXXXX"
        Me.txtCmd33.WordWrap = False
        '
        'txtCmd32
        '
        Me.txtCmd32.Location = New System.Drawing.Point(328, 48)
        Me.txtCmd32.MaxLength = 11
        Me.txtCmd32.Name = "txtCmd32"
        Me.txtCmd32.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd32.TabIndex = 33
        Me.txtCmd32.Text = "/XXXXXXXXXX"
        Me.txtCmd32.WordWrap = False
        '
        'txtCmd31
        '
        Me.txtCmd31.Location = New System.Drawing.Point(328, 32)
        Me.txtCmd31.MaxLength = 11
        Me.txtCmd31.Name = "txtCmd31"
        Me.txtCmd31.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd31.TabIndex = 32
        Me.txtCmd31.Text = "/XXXXXXXXXX"
        Me.txtCmd31.WordWrap = False
        '
        'txtCmd30
        '
        Me.txtCmd30.Location = New System.Drawing.Point(224, 176)
        Me.txtCmd30.MaxLength = 11
        Me.txtCmd30.Name = "txtCmd30"
        Me.txtCmd30.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd30.TabIndex = 31
        Me.txtCmd30.Text = "/XXXXXXXXXX"
        Me.txtCmd30.WordWrap = False
        '
        'txtCmd29
        '
        Me.txtCmd29.Location = New System.Drawing.Point(224, 160)
        Me.txtCmd29.MaxLength = 11
        Me.txtCmd29.Name = "txtCmd29"
        Me.txtCmd29.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd29.TabIndex = 30
        Me.txtCmd29.Text = "/XXXXXXXXXX"
        Me.txtCmd29.WordWrap = False
        '
        'txtCmd28
        '
        Me.txtCmd28.Location = New System.Drawing.Point(224, 144)
        Me.txtCmd28.MaxLength = 11
        Me.txtCmd28.Name = "txtCmd28"
        Me.txtCmd28.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd28.TabIndex = 29
        Me.txtCmd28.Text = "/XXXXXXXXXX"
        Me.txtCmd28.WordWrap = False
        '
        'txtCmd27
        '
        Me.txtCmd27.Location = New System.Drawing.Point(224, 128)
        Me.txtCmd27.MaxLength = 11
        Me.txtCmd27.Name = "txtCmd27"
        Me.txtCmd27.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd27.TabIndex = 28
        Me.txtCmd27.Text = "/XXXXXXXXXX"
        Me.txtCmd27.WordWrap = False
        '
        'txtCmd40
        '
        Me.txtCmd40.Location = New System.Drawing.Point(328, 176)
        Me.txtCmd40.MaxLength = 11
        Me.txtCmd40.Name = "txtCmd40"
        Me.txtCmd40.Size = New System.Drawing.Size(96, 20)
        Me.txtCmd40.TabIndex = 41
        Me.txtCmd40.Text = "/XXXXXXXXXX"
        Me.txtCmd40.WordWrap = False
        '
        'MyGSFunDLLCmd
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 248)
        Me.Controls.Add(Me.txtCmd40)
        Me.Controls.Add(Me.txtCmd39)
        Me.Controls.Add(Me.txtCmd38)
        Me.Controls.Add(Me.txtCmd37)
        Me.Controls.Add(Me.txtCmd36)
        Me.Controls.Add(Me.txtCmd35)
        Me.Controls.Add(Me.txtCmd34)
        Me.Controls.Add(Me.txtCmd33)
        Me.Controls.Add(Me.txtCmd32)
        Me.Controls.Add(Me.txtCmd31)
        Me.Controls.Add(Me.txtCmd30)
        Me.Controls.Add(Me.txtCmd29)
        Me.Controls.Add(Me.txtCmd28)
        Me.Controls.Add(Me.txtCmd27)
        Me.Controls.Add(Me.txtCmd26)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtCmd25)
        Me.Controls.Add(Me.txtCmd24)
        Me.Controls.Add(Me.txtCmd23)
        Me.Controls.Add(Me.txtCmd22)
        Me.Controls.Add(Me.txtCmd21)
        Me.Controls.Add(Me.txtCmd20)
        Me.Controls.Add(Me.txtCmd19)
        Me.Controls.Add(Me.txtCmd18)
        Me.Controls.Add(Me.txtCmd17)
        Me.Controls.Add(Me.txtCmd16)
        Me.Controls.Add(Me.txtCmd15)
        Me.Controls.Add(Me.txtCmd14)
        Me.Controls.Add(Me.txtCmd13)
        Me.Controls.Add(Me.txtCmd12)
        Me.Controls.Add(Me.txtCmd11)
        Me.Controls.Add(Me.txtCmd10)
        Me.Controls.Add(Me.txtCmd9)
        Me.Controls.Add(Me.txtCmd8)
        Me.Controls.Add(Me.txtCmd7)
        Me.Controls.Add(Me.txtCmd6)
        Me.Controls.Add(Me.txtCmd5)
        Me.Controls.Add(Me.txtCmd4)
        Me.Controls.Add(Me.txtCmd3)
        Me.Controls.Add(Me.txtCmd2)
        Me.Controls.Add(Me.txtCmd1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MyGSFunDLLCmd"
        Me.Text = Appname & " - MyGSFunDLL(Cmds)"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCmd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd11 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd9 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd24 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd23 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd22 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd21 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd20 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd19 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd18 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd17 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd16 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd15 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd14 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd13 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd25 As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtCmd26 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd39 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd38 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd37 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd36 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd35 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd34 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd33 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd32 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd31 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd30 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd29 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd28 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd27 As System.Windows.Forms.TextBox
    Friend WithEvents txtCmd40 As System.Windows.Forms.TextBox
End Class
