Imports System.Math

Partial Class Shop
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    Friend WithEvents csRecord As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbItems As System.Windows.Forms.ComboBox
    Friend WithEvents tbLevel As System.Windows.Forms.TrackBar
    Friend WithEvents tbOptions As System.Windows.Forms.TrackBar
    Friend WithEvents chLuck As System.Windows.Forms.CheckBox
    Friend WithEvents chSkill As System.Windows.Forms.CheckBox
    Friend WithEvents tbDurability As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLevel As System.Windows.Forms.TextBox
    Friend WithEvents txtOption As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDUR As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents csStore As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Shop))
        Me.csRecord = New System.Windows.Forms.NumericUpDown
        Me.cbItems = New System.Windows.Forms.ComboBox
        Me.tbLevel = New System.Windows.Forms.TrackBar
        Me.tbOptions = New System.Windows.Forms.TrackBar
        Me.chLuck = New System.Windows.Forms.CheckBox
        Me.chSkill = New System.Windows.Forms.CheckBox
        Me.tbDurability = New System.Windows.Forms.TrackBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDUR = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLevel = New System.Windows.Forms.TextBox
        Me.txtOption = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.csStore = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        CType(Me.csRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbDurability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.csStore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'csRecord
        '
        Me.csRecord.Location = New System.Drawing.Point(104, 14)
        Me.csRecord.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.csRecord.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.csRecord.Name = "csRecord"
        Me.csRecord.Size = New System.Drawing.Size(40, 20)
        Me.csRecord.TabIndex = 0
        Me.csRecord.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cbItems
        '
        Me.cbItems.Location = New System.Drawing.Point(8, 56)
        Me.cbItems.Name = "cbItems"
        Me.cbItems.Size = New System.Drawing.Size(136, 21)
        Me.cbItems.TabIndex = 1
        Me.cbItems.Text = "ComboBox1"
        '
        'tbLevel
        '
        Me.tbLevel.LargeChange = 6
        Me.tbLevel.Location = New System.Drawing.Point(8, 152)
        Me.tbLevel.Maximum = 15
        Me.tbLevel.Name = "tbLevel"
        Me.tbLevel.Size = New System.Drawing.Size(160, 45)
        Me.tbLevel.TabIndex = 2
        Me.tbLevel.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'tbOptions
        '
        Me.tbOptions.LargeChange = 2
        Me.tbOptions.Location = New System.Drawing.Point(8, 200)
        Me.tbOptions.Maximum = 7
        Me.tbOptions.Name = "tbOptions"
        Me.tbOptions.Size = New System.Drawing.Size(160, 45)
        Me.tbOptions.TabIndex = 3
        Me.tbOptions.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'chLuck
        '
        Me.chLuck.Location = New System.Drawing.Point(216, 64)
        Me.chLuck.Name = "chLuck"
        Me.chLuck.Size = New System.Drawing.Size(16, 16)
        Me.chLuck.TabIndex = 4
        '
        'chSkill
        '
        Me.chSkill.Location = New System.Drawing.Point(216, 40)
        Me.chSkill.Name = "chSkill"
        Me.chSkill.Size = New System.Drawing.Size(16, 16)
        Me.chSkill.TabIndex = 5
        '
        'tbDurability
        '
        Me.tbDurability.LargeChange = 10
        Me.tbDurability.Location = New System.Drawing.Point(8, 104)
        Me.tbDurability.Maximum = 255
        Me.tbDurability.Name = "tbDurability"
        Me.tbDurability.Size = New System.Drawing.Size(160, 45)
        Me.tbDurability.TabIndex = 6
        Me.tbDurability.TickFrequency = 10
        Me.tbDurability.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Shop Item Number"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 24)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "0                                        255"
        '
        'txtDUR
        '
        Me.txtDUR.Location = New System.Drawing.Point(168, 112)
        Me.txtDUR.Name = "txtDUR"
        Me.txtDUR.ReadOnly = True
        Me.txtDUR.Size = New System.Drawing.Size(32, 20)
        Me.txtDUR.TabIndex = 9
        Me.txtDUR.Text = "888"
        Me.txtDUR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(64, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Durability"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(72, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Option"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(72, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Level"
        '
        'txtLevel
        '
        Me.txtLevel.Location = New System.Drawing.Point(168, 164)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.ReadOnly = True
        Me.txtLevel.Size = New System.Drawing.Size(24, 20)
        Me.txtLevel.TabIndex = 13
        Me.txtLevel.Text = "88"
        Me.txtLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOption
        '
        Me.txtOption.Location = New System.Drawing.Point(168, 216)
        Me.txtOption.Name = "txtOption"
        Me.txtOption.ReadOnly = True
        Me.txtOption.Size = New System.Drawing.Size(24, 20)
        Me.txtOption.TabIndex = 14
        Me.txtOption.Text = "88"
        Me.txtOption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(168, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Skill"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(152, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Shop"
        '
        'csStore
        '
        Me.csStore.Location = New System.Drawing.Point(184, 14)
        Me.csStore.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.csStore.Name = "csStore"
        Me.csStore.Size = New System.Drawing.Size(40, 20)
        Me.csStore.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(168, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Luck"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(76, 264)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 32)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "Save Shop"
        '
        'Shop
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(248, 310)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.csStore)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtOption)
        Me.Controls.Add(Me.txtLevel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDUR)
        Me.Controls.Add(Me.tbDurability)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.csRecord)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chSkill)
        Me.Controls.Add(Me.chLuck)
        Me.Controls.Add(Me.tbOptions)
        Me.Controls.Add(Me.tbLevel)
        Me.Controls.Add(Me.cbItems)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Shop"
        Me.Text = Globals.Appname & " - Shop Edit"
        CType(Me.csRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbDurability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.csStore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
