Partial Public Class GSEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(GSEdit))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.txtLife = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.txtCreation = New System.Windows.Forms.TextBox
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtBless = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.txtSoul = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.txtChaos = New System.Windows.Forms.TextBox
    Me.txtGSVersion = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.txtFruit = New System.Windows.Forms.TextBox
    Me.Label8 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.txtDino = New System.Windows.Forms.TextBox
    Me.txtFeather = New System.Windows.Forms.TextBox
    Me.txtMaxLvl = New System.Windows.Forms.TextBox
    Me.Label10 = New System.Windows.Forms.Label
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.Label31 = New System.Windows.Forms.Label
    Me.Label14 = New System.Windows.Forms.Label
    Me.Label15 = New System.Windows.Forms.Label
    Me.txtSBDED = New System.Windows.Forms.TextBox
    Me.txtSBDBS = New System.Windows.Forms.TextBox
    Me.Label16 = New System.Windows.Forms.Label
    Me.Label11 = New System.Windows.Forms.Label
    Me.txtSBED = New System.Windows.Forms.TextBox
    Me.txtSBAD = New System.Windows.Forms.TextBox
    Me.txtSBP = New System.Windows.Forms.TextBox
    Me.Label13 = New System.Windows.Forms.Label
    Me.Label12 = New System.Windows.Forms.Label
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.txtDS4Min = New System.Windows.Forms.TextBox
    Me.txtDS3Max = New System.Windows.Forms.TextBox
    Me.txtDS3Min = New System.Windows.Forms.TextBox
    Me.txtDS2Max = New System.Windows.Forms.TextBox
    Me.txtDS2Min = New System.Windows.Forms.TextBox
    Me.Label21 = New System.Windows.Forms.Label
    Me.txtDS1Max = New System.Windows.Forms.TextBox
    Me.Label20 = New System.Windows.Forms.Label
    Me.Label19 = New System.Windows.Forms.Label
    Me.Label18 = New System.Windows.Forms.Label
    Me.txtDS1Min = New System.Windows.Forms.TextBox
    Me.Label17 = New System.Windows.Forms.Label
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.txtBC7Max = New System.Windows.Forms.TextBox
    Me.txtBC7Min = New System.Windows.Forms.TextBox
    Me.txtBC6Max = New System.Windows.Forms.TextBox
    Me.txtBC6Min = New System.Windows.Forms.TextBox
    Me.txtBC5Max = New System.Windows.Forms.TextBox
    Me.Label27 = New System.Windows.Forms.Label
    Me.Label28 = New System.Windows.Forms.Label
    Me.txtBC5Min = New System.Windows.Forms.TextBox
    Me.Label29 = New System.Windows.Forms.Label
    Me.txtBC4Max = New System.Windows.Forms.TextBox
    Me.txtBC4Min = New System.Windows.Forms.TextBox
    Me.txtBC3Max = New System.Windows.Forms.TextBox
    Me.txtBC3Min = New System.Windows.Forms.TextBox
    Me.txtBC2Max = New System.Windows.Forms.TextBox
    Me.txtBC2Min = New System.Windows.Forms.TextBox
    Me.Label22 = New System.Windows.Forms.Label
    Me.txtBC1Max = New System.Windows.Forms.TextBox
    Me.Label23 = New System.Windows.Forms.Label
    Me.Label24 = New System.Windows.Forms.Label
    Me.Label25 = New System.Windows.Forms.Label
    Me.txtBC1Min = New System.Windows.Forms.TextBox
    Me.Label26 = New System.Windows.Forms.Label
    Me.btnSave = New System.Windows.Forms.Button
    Me.btnReLoad = New System.Windows.Forms.Button
    Me.GroupBox7 = New System.Windows.Forms.GroupBox
    Me.txtMGBC7Max = New System.Windows.Forms.TextBox
    Me.txtMGBC7Min = New System.Windows.Forms.TextBox
    Me.txtMGBC6Max = New System.Windows.Forms.TextBox
    Me.txtMGBC6Min = New System.Windows.Forms.TextBox
    Me.txtMGBC5Max = New System.Windows.Forms.TextBox
    Me.Label35 = New System.Windows.Forms.Label
    Me.Label36 = New System.Windows.Forms.Label
    Me.txtMGBC5Min = New System.Windows.Forms.TextBox
    Me.Label37 = New System.Windows.Forms.Label
    Me.txtMGBC4Max = New System.Windows.Forms.TextBox
    Me.txtMGBC4Min = New System.Windows.Forms.TextBox
    Me.txtMGBC3Max = New System.Windows.Forms.TextBox
    Me.txtMGBC3Min = New System.Windows.Forms.TextBox
    Me.txtMGBC2Max = New System.Windows.Forms.TextBox
    Me.txtMGBC2Min = New System.Windows.Forms.TextBox
    Me.Label38 = New System.Windows.Forms.Label
    Me.txtMGBC1Max = New System.Windows.Forms.TextBox
    Me.Label39 = New System.Windows.Forms.Label
    Me.Label40 = New System.Windows.Forms.Label
    Me.Label41 = New System.Windows.Forms.Label
    Me.txtMGBC1Min = New System.Windows.Forms.TextBox
    Me.Label42 = New System.Windows.Forms.Label
    Me.Label30 = New System.Windows.Forms.Label
    Me.TabControl1 = New System.Windows.Forms.TabControl
    Me.TabPage1 = New System.Windows.Forms.TabPage
    Me.GroupBox9 = New System.Windows.Forms.GroupBox
    Me.txtMDlvl = New System.Windows.Forms.TextBox
    Me.Label50 = New System.Windows.Forms.Label
    Me.txtKWElvl = New System.Windows.Forms.TextBox
    Me.Label48 = New System.Windows.Forms.Label
    Me.TabPage2 = New System.Windows.Forms.TabPage
    Me.TabPage3 = New System.Windows.Forms.TabPage
    Me.TabPage4 = New System.Windows.Forms.TabPage
    Me.TabPage5 = New System.Windows.Forms.TabPage
    Me.GroupBox6 = New System.Windows.Forms.GroupBox
    Me.txtHPlarge = New System.Windows.Forms.TextBox
    Me.Label43 = New System.Windows.Forms.Label
    Me.txtHPmed = New System.Windows.Forms.TextBox
    Me.Label34 = New System.Windows.Forms.Label
    Me.txtHPsmall = New System.Windows.Forms.TextBox
    Me.Label33 = New System.Windows.Forms.Label
    Me.txtApple = New System.Windows.Forms.TextBox
    Me.Label32 = New System.Windows.Forms.Label
    Me.Label44 = New System.Windows.Forms.Label
    Me.GroupBox8 = New System.Windows.Forms.GroupBox
    Me.txtMPlarge = New System.Windows.Forms.TextBox
    Me.Label45 = New System.Windows.Forms.Label
    Me.txtMPmed = New System.Windows.Forms.TextBox
    Me.Label46 = New System.Windows.Forms.Label
    Me.txtMPsmall = New System.Windows.Forms.TextBox
    Me.Label47 = New System.Windows.Forms.Label
    Me.Label49 = New System.Windows.Forms.Label
    Me.TabPage6 = New System.Windows.Forms.TabPage
    Me.Label51 = New System.Windows.Forms.Label
    Me.txtSRLife = New System.Windows.Forms.TextBox
    Me.Label52 = New System.Windows.Forms.Label
    Me.txtSRSoulL = New System.Windows.Forms.TextBox
    Me.Label53 = New System.Windows.Forms.Label
    Me.txtSRSoul = New System.Windows.Forms.TextBox
    Me.GroupBox10 = New System.Windows.Forms.GroupBox
    Me.GroupBox11 = New System.Windows.Forms.GroupBox
    Me.Label54 = New System.Windows.Forms.Label
    Me.Label55 = New System.Windows.Forms.Label
    Me.txtCM10 = New System.Windows.Forms.TextBox
    Me.txtCM11 = New System.Windows.Forms.TextBox
    Me.Label56 = New System.Windows.Forms.Label
    Me.Label57 = New System.Windows.Forms.Label
    Me.txtCMWing1 = New System.Windows.Forms.TextBox
    Me.txtCMWing2 = New System.Windows.Forms.TextBox
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.GroupBox7.SuspendLayout()
    Me.TabControl1.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.GroupBox9.SuspendLayout()
    Me.TabPage2.SuspendLayout()
    Me.TabPage3.SuspendLayout()
    Me.TabPage4.SuspendLayout()
    Me.TabPage5.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    Me.GroupBox8.SuspendLayout()
    Me.TabPage6.SuspendLayout()
    Me.GroupBox10.SuspendLayout()
    Me.GroupBox11.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.txtLife)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.txtCreation)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.txtBless)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.txtSoul)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.txtChaos)
    Me.GroupBox1.Location = New System.Drawing.Point(8, 24)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(104, 224)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Jewel Prices"
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(8, 176)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(88, 16)
    Me.Label5.TabIndex = 9
    Me.Label5.Text = "Jewel of Life"
    '
    'txtLife
    '
    Me.txtLife.Location = New System.Drawing.Point(8, 192)
    Me.txtLife.MaxLength = 8
    Me.txtLife.Name = "txtLife"
    Me.txtLife.Size = New System.Drawing.Size(88, 20)
    Me.txtLife.TabIndex = 8
    Me.txtLife.Text = "TextBox1"
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(8, 136)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(92, 16)
    Me.Label4.TabIndex = 7
    Me.Label4.Text = "Jewel of Creation"
    '
    'txtCreation
    '
    Me.txtCreation.Location = New System.Drawing.Point(8, 152)
    Me.txtCreation.MaxLength = 8
    Me.txtCreation.Name = "txtCreation"
    Me.txtCreation.Size = New System.Drawing.Size(88, 20)
    Me.txtCreation.TabIndex = 6
    Me.txtCreation.Text = "TextBox1"
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(8, 96)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(88, 16)
    Me.Label3.TabIndex = 5
    Me.Label3.Text = "Jewel of Bless"
    '
    'txtBless
    '
    Me.txtBless.Location = New System.Drawing.Point(8, 112)
    Me.txtBless.MaxLength = 8
    Me.txtBless.Name = "txtBless"
    Me.txtBless.Size = New System.Drawing.Size(88, 20)
    Me.txtBless.TabIndex = 4
    Me.txtBless.Text = "TextBox1"
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(8, 56)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(88, 16)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Jewel of Soul"
    '
    'txtSoul
    '
    Me.txtSoul.Location = New System.Drawing.Point(8, 72)
    Me.txtSoul.MaxLength = 8
    Me.txtSoul.Name = "txtSoul"
    Me.txtSoul.Size = New System.Drawing.Size(88, 20)
    Me.txtSoul.TabIndex = 2
    Me.txtSoul.Text = "TextBox1"
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(8, 16)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(88, 16)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Jewel of Chaos"
    '
    'txtChaos
    '
    Me.txtChaos.Location = New System.Drawing.Point(8, 32)
    Me.txtChaos.MaxLength = 8
    Me.txtChaos.Name = "txtChaos"
    Me.txtChaos.Size = New System.Drawing.Size(88, 20)
    Me.txtChaos.TabIndex = 0
    Me.txtChaos.Text = "TextBox1"
    '
    'txtGSVersion
    '
    Me.txtGSVersion.Location = New System.Drawing.Point(388, 12)
    Me.txtGSVersion.Name = "txtGSVersion"
    Me.txtGSVersion.ReadOnly = True
    Me.txtGSVersion.Size = New System.Drawing.Size(48, 20)
    Me.txtGSVersion.TabIndex = 1
    Me.txtGSVersion.TabStop = False
    Me.txtGSVersion.Text = "TextBox1"
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(276, 12)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(112, 16)
    Me.Label6.TabIndex = 2
    Me.Label6.Text = "GameServer Version"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.txtFruit)
    Me.GroupBox2.Controls.Add(Me.Label8)
    Me.GroupBox2.Controls.Add(Me.Label9)
    Me.GroupBox2.Controls.Add(Me.Label7)
    Me.GroupBox2.Controls.Add(Me.txtDino)
    Me.GroupBox2.Controls.Add(Me.txtFeather)
    Me.GroupBox2.Location = New System.Drawing.Point(112, 24)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(104, 144)
    Me.GroupBox2.TabIndex = 3
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Special Items"
    '
    'txtFruit
    '
    Me.txtFruit.Location = New System.Drawing.Point(8, 32)
    Me.txtFruit.MaxLength = 8
    Me.txtFruit.Name = "txtFruit"
    Me.txtFruit.Size = New System.Drawing.Size(88, 20)
    Me.txtFruit.TabIndex = 10
    Me.txtFruit.Text = "TextBox1"
    '
    'Label8
    '
    Me.Label8.Location = New System.Drawing.Point(8, 56)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(88, 16)
    Me.Label8.TabIndex = 13
    Me.Label8.Text = "Loch's Feather"
    '
    'Label9
    '
    Me.Label9.Location = New System.Drawing.Point(8, 16)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(88, 16)
    Me.Label9.TabIndex = 11
    Me.Label9.Text = "Fruits"
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(8, 96)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(88, 16)
    Me.Label7.TabIndex = 15
    Me.Label7.Text = "Dinolant"
    '
    'txtDino
    '
    Me.txtDino.Location = New System.Drawing.Point(8, 112)
    Me.txtDino.MaxLength = 8
    Me.txtDino.Name = "txtDino"
    Me.txtDino.Size = New System.Drawing.Size(88, 20)
    Me.txtDino.TabIndex = 14
    Me.txtDino.Text = "TextBox1"
    '
    'txtFeather
    '
    Me.txtFeather.Location = New System.Drawing.Point(8, 72)
    Me.txtFeather.MaxLength = 8
    Me.txtFeather.Name = "txtFeather"
    Me.txtFeather.Size = New System.Drawing.Size(88, 20)
    Me.txtFeather.TabIndex = 12
    Me.txtFeather.Text = "TextBox1"
    '
    'txtMaxLvl
    '
    Me.txtMaxLvl.Location = New System.Drawing.Point(176, 12)
    Me.txtMaxLvl.MaxLength = 4
    Me.txtMaxLvl.Name = "txtMaxLvl"
    Me.txtMaxLvl.Size = New System.Drawing.Size(40, 20)
    Me.txtMaxLvl.TabIndex = 4
    Me.txtMaxLvl.Text = "TextBox1"
    '
    'Label10
    '
    Me.Label10.Location = New System.Drawing.Point(116, 12)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(56, 16)
    Me.Label10.TabIndex = 5
    Me.Label10.Text = "Max Level"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.Label31)
    Me.GroupBox3.Controls.Add(Me.Label14)
    Me.GroupBox3.Controls.Add(Me.Label15)
    Me.GroupBox3.Controls.Add(Me.txtSBDED)
    Me.GroupBox3.Controls.Add(Me.txtSBDBS)
    Me.GroupBox3.Controls.Add(Me.Label16)
    Me.GroupBox3.Controls.Add(Me.Label11)
    Me.GroupBox3.Controls.Add(Me.txtSBED)
    Me.GroupBox3.Controls.Add(Me.txtSBAD)
    Me.GroupBox3.Controls.Add(Me.txtSBP)
    Me.GroupBox3.Controls.Add(Me.Label13)
    Me.GroupBox3.Controls.Add(Me.Label12)
    Me.GroupBox3.Location = New System.Drawing.Point(16, 40)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(168, 148)
    Me.GroupBox3.TabIndex = 6
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Soul Barrier"
    '
    'Label31
    '
    Me.Label31.Location = New System.Drawing.Point(132, 20)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(16, 16)
    Me.Label31.TabIndex = 11
    Me.Label31.Text = "%"
    '
    'Label14
    '
    Me.Label14.Location = New System.Drawing.Point(132, 124)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(32, 16)
    Me.Label14.TabIndex = 9
    Me.Label14.Text = "Secs."
    '
    'Label15
    '
    Me.Label15.Location = New System.Drawing.Point(8, 96)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(96, 16)
    Me.Label15.TabIndex = 8
    Me.Label15.Text = "Duration Formula"
    '
    'txtSBDED
    '
    Me.txtSBDED.Location = New System.Drawing.Point(104, 120)
    Me.txtSBDED.MaxLength = 3
    Me.txtSBDED.Name = "txtSBDED"
    Me.txtSBDED.Size = New System.Drawing.Size(24, 20)
    Me.txtSBDED.TabIndex = 7
    Me.txtSBDED.Text = "TextBox1"
    '
    'txtSBDBS
    '
    Me.txtSBDBS.Location = New System.Drawing.Point(104, 96)
    Me.txtSBDBS.MaxLength = 3
    Me.txtSBDBS.Name = "txtSBDBS"
    Me.txtSBDBS.Size = New System.Drawing.Size(24, 20)
    Me.txtSBDBS.TabIndex = 6
    Me.txtSBDBS.Text = "TextBox1"
    '
    'Label16
    '
    Me.Label16.Location = New System.Drawing.Point(52, 124)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(56, 16)
    Me.Label16.TabIndex = 10
    Me.Label16.Text = "+ Energy/"
    '
    'Label11
    '
    Me.Label11.Location = New System.Drawing.Point(16, 16)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(88, 16)
    Me.Label11.TabIndex = 3
    Me.Label11.Text = "Absorb Formula"
    '
    'txtSBED
    '
    Me.txtSBED.Location = New System.Drawing.Point(104, 64)
    Me.txtSBED.MaxLength = 3
    Me.txtSBED.Name = "txtSBED"
    Me.txtSBED.Size = New System.Drawing.Size(24, 20)
    Me.txtSBED.TabIndex = 2
    Me.txtSBED.Text = "TextBox1"
    '
    'txtSBAD
    '
    Me.txtSBAD.Location = New System.Drawing.Point(104, 40)
    Me.txtSBAD.MaxLength = 3
    Me.txtSBAD.Name = "txtSBAD"
    Me.txtSBAD.Size = New System.Drawing.Size(24, 20)
    Me.txtSBAD.TabIndex = 1
    Me.txtSBAD.Text = "TextBox1"
    '
    'txtSBP
    '
    Me.txtSBP.Location = New System.Drawing.Point(104, 16)
    Me.txtSBP.MaxLength = 3
    Me.txtSBP.Name = "txtSBP"
    Me.txtSBP.Size = New System.Drawing.Size(24, 20)
    Me.txtSBP.TabIndex = 0
    Me.txtSBP.Text = "TextBox1"
    '
    'Label13
    '
    Me.Label13.Location = New System.Drawing.Point(52, 68)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(56, 16)
    Me.Label13.TabIndex = 5
    Me.Label13.Text = "+ Energy/"
    '
    'Label12
    '
    Me.Label12.Location = New System.Drawing.Point(56, 44)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(48, 16)
    Me.Label12.TabIndex = 4
    Me.Label12.Text = "+ Agility/"
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.txtDS4Min)
    Me.GroupBox4.Controls.Add(Me.txtDS3Max)
    Me.GroupBox4.Controls.Add(Me.txtDS3Min)
    Me.GroupBox4.Controls.Add(Me.txtDS2Max)
    Me.GroupBox4.Controls.Add(Me.txtDS2Min)
    Me.GroupBox4.Controls.Add(Me.Label21)
    Me.GroupBox4.Controls.Add(Me.txtDS1Max)
    Me.GroupBox4.Controls.Add(Me.Label20)
    Me.GroupBox4.Controls.Add(Me.Label19)
    Me.GroupBox4.Controls.Add(Me.Label18)
    Me.GroupBox4.Controls.Add(Me.txtDS1Min)
    Me.GroupBox4.Controls.Add(Me.Label17)
    Me.GroupBox4.Location = New System.Drawing.Point(56, 24)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(96, 136)
    Me.GroupBox4.TabIndex = 7
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Devil Square"
    '
    'txtDS4Min
    '
    Me.txtDS4Min.Location = New System.Drawing.Point(24, 104)
    Me.txtDS4Min.MaxLength = 3
    Me.txtDS4Min.Name = "txtDS4Min"
    Me.txtDS4Min.Size = New System.Drawing.Size(24, 20)
    Me.txtDS4Min.TabIndex = 21
    Me.txtDS4Min.Text = "TextBox8"
    '
    'txtDS3Max
    '
    Me.txtDS3Max.Location = New System.Drawing.Point(56, 80)
    Me.txtDS3Max.MaxLength = 3
    Me.txtDS3Max.Name = "txtDS3Max"
    Me.txtDS3Max.Size = New System.Drawing.Size(24, 20)
    Me.txtDS3Max.TabIndex = 20
    Me.txtDS3Max.Text = "TextBox5"
    '
    'txtDS3Min
    '
    Me.txtDS3Min.Location = New System.Drawing.Point(24, 80)
    Me.txtDS3Min.MaxLength = 3
    Me.txtDS3Min.Name = "txtDS3Min"
    Me.txtDS3Min.Size = New System.Drawing.Size(24, 20)
    Me.txtDS3Min.TabIndex = 19
    Me.txtDS3Min.Text = "TextBox6"
    '
    'txtDS2Max
    '
    Me.txtDS2Max.Location = New System.Drawing.Point(56, 56)
    Me.txtDS2Max.MaxLength = 3
    Me.txtDS2Max.Name = "txtDS2Max"
    Me.txtDS2Max.Size = New System.Drawing.Size(24, 20)
    Me.txtDS2Max.TabIndex = 18
    Me.txtDS2Max.Text = "TextBox3"
    '
    'txtDS2Min
    '
    Me.txtDS2Min.Location = New System.Drawing.Point(24, 56)
    Me.txtDS2Min.MaxLength = 3
    Me.txtDS2Min.Name = "txtDS2Min"
    Me.txtDS2Min.Size = New System.Drawing.Size(24, 20)
    Me.txtDS2Min.TabIndex = 17
    Me.txtDS2Min.Text = "TextBox4"
    '
    'Label21
    '
    Me.Label21.Location = New System.Drawing.Point(24, 16)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(64, 16)
    Me.Label21.TabIndex = 16
    Me.Label21.Text = "Min  - Max"
    '
    'txtDS1Max
    '
    Me.txtDS1Max.Location = New System.Drawing.Point(56, 32)
    Me.txtDS1Max.MaxLength = 3
    Me.txtDS1Max.Name = "txtDS1Max"
    Me.txtDS1Max.Size = New System.Drawing.Size(24, 20)
    Me.txtDS1Max.TabIndex = 15
    Me.txtDS1Max.Text = "TextBox2"
    '
    'Label20
    '
    Me.Label20.Location = New System.Drawing.Point(8, 104)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(16, 24)
    Me.Label20.TabIndex = 14
    Me.Label20.Text = "4"
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label19
    '
    Me.Label19.Location = New System.Drawing.Point(8, 80)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(16, 24)
    Me.Label19.TabIndex = 13
    Me.Label19.Text = "3"
    Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label18
    '
    Me.Label18.Location = New System.Drawing.Point(8, 56)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(16, 24)
    Me.Label18.TabIndex = 12
    Me.Label18.Text = "2"
    Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtDS1Min
    '
    Me.txtDS1Min.Location = New System.Drawing.Point(24, 32)
    Me.txtDS1Min.MaxLength = 3
    Me.txtDS1Min.Name = "txtDS1Min"
    Me.txtDS1Min.Size = New System.Drawing.Size(24, 20)
    Me.txtDS1Min.TabIndex = 11
    Me.txtDS1Min.Text = "TextBox1"
    '
    'Label17
    '
    Me.Label17.Location = New System.Drawing.Point(8, 32)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(16, 24)
    Me.Label17.TabIndex = 0
    Me.Label17.Text = "1"
    Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.txtBC7Max)
    Me.GroupBox5.Controls.Add(Me.txtBC7Min)
    Me.GroupBox5.Controls.Add(Me.txtBC6Max)
    Me.GroupBox5.Controls.Add(Me.txtBC6Min)
    Me.GroupBox5.Controls.Add(Me.txtBC5Max)
    Me.GroupBox5.Controls.Add(Me.Label27)
    Me.GroupBox5.Controls.Add(Me.Label28)
    Me.GroupBox5.Controls.Add(Me.txtBC5Min)
    Me.GroupBox5.Controls.Add(Me.Label29)
    Me.GroupBox5.Controls.Add(Me.txtBC4Max)
    Me.GroupBox5.Controls.Add(Me.txtBC4Min)
    Me.GroupBox5.Controls.Add(Me.txtBC3Max)
    Me.GroupBox5.Controls.Add(Me.txtBC3Min)
    Me.GroupBox5.Controls.Add(Me.txtBC2Max)
    Me.GroupBox5.Controls.Add(Me.txtBC2Min)
    Me.GroupBox5.Controls.Add(Me.Label22)
    Me.GroupBox5.Controls.Add(Me.txtBC1Max)
    Me.GroupBox5.Controls.Add(Me.Label23)
    Me.GroupBox5.Controls.Add(Me.Label24)
    Me.GroupBox5.Controls.Add(Me.Label25)
    Me.GroupBox5.Controls.Add(Me.txtBC1Min)
    Me.GroupBox5.Controls.Add(Me.Label26)
    Me.GroupBox5.Location = New System.Drawing.Point(12, 44)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(96, 208)
    Me.GroupBox5.TabIndex = 22
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Blood Castle"
    '
    'txtBC7Max
    '
    Me.txtBC7Max.Location = New System.Drawing.Point(56, 176)
    Me.txtBC7Max.MaxLength = 3
    Me.txtBC7Max.Name = "txtBC7Max"
    Me.txtBC7Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC7Max.TabIndex = 31
    Me.txtBC7Max.Text = "TextBox5"
    '
    'txtBC7Min
    '
    Me.txtBC7Min.Location = New System.Drawing.Point(24, 176)
    Me.txtBC7Min.MaxLength = 3
    Me.txtBC7Min.Name = "txtBC7Min"
    Me.txtBC7Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC7Min.TabIndex = 30
    Me.txtBC7Min.Text = "TextBox6"
    '
    'txtBC6Max
    '
    Me.txtBC6Max.Location = New System.Drawing.Point(56, 152)
    Me.txtBC6Max.MaxLength = 3
    Me.txtBC6Max.Name = "txtBC6Max"
    Me.txtBC6Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC6Max.TabIndex = 29
    Me.txtBC6Max.Text = "TextBox3"
    '
    'txtBC6Min
    '
    Me.txtBC6Min.Location = New System.Drawing.Point(24, 152)
    Me.txtBC6Min.MaxLength = 3
    Me.txtBC6Min.Name = "txtBC6Min"
    Me.txtBC6Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC6Min.TabIndex = 28
    Me.txtBC6Min.Text = "TextBox4"
    '
    'txtBC5Max
    '
    Me.txtBC5Max.Location = New System.Drawing.Point(56, 128)
    Me.txtBC5Max.MaxLength = 3
    Me.txtBC5Max.Name = "txtBC5Max"
    Me.txtBC5Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC5Max.TabIndex = 27
    Me.txtBC5Max.Text = "TextBox2"
    '
    'Label27
    '
    Me.Label27.Location = New System.Drawing.Point(8, 176)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(16, 24)
    Me.Label27.TabIndex = 26
    Me.Label27.Text = "7"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label28
    '
    Me.Label28.Location = New System.Drawing.Point(8, 152)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(16, 24)
    Me.Label28.TabIndex = 25
    Me.Label28.Text = "6"
    Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtBC5Min
    '
    Me.txtBC5Min.Location = New System.Drawing.Point(24, 128)
    Me.txtBC5Min.MaxLength = 3
    Me.txtBC5Min.Name = "txtBC5Min"
    Me.txtBC5Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC5Min.TabIndex = 24
    Me.txtBC5Min.Text = "TextBox1"
    '
    'Label29
    '
    Me.Label29.Location = New System.Drawing.Point(8, 128)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(16, 24)
    Me.Label29.TabIndex = 23
    Me.Label29.Text = "5"
    Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtBC4Max
    '
    Me.txtBC4Max.Location = New System.Drawing.Point(56, 104)
    Me.txtBC4Max.MaxLength = 3
    Me.txtBC4Max.Name = "txtBC4Max"
    Me.txtBC4Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC4Max.TabIndex = 22
    Me.txtBC4Max.Text = "TextBox5"
    '
    'txtBC4Min
    '
    Me.txtBC4Min.Location = New System.Drawing.Point(24, 104)
    Me.txtBC4Min.MaxLength = 3
    Me.txtBC4Min.Name = "txtBC4Min"
    Me.txtBC4Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC4Min.TabIndex = 21
    Me.txtBC4Min.Text = "TextBox8"
    '
    'txtBC3Max
    '
    Me.txtBC3Max.Location = New System.Drawing.Point(56, 80)
    Me.txtBC3Max.MaxLength = 3
    Me.txtBC3Max.Name = "txtBC3Max"
    Me.txtBC3Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC3Max.TabIndex = 20
    Me.txtBC3Max.Text = "TextBox5"
    '
    'txtBC3Min
    '
    Me.txtBC3Min.Location = New System.Drawing.Point(24, 80)
    Me.txtBC3Min.MaxLength = 3
    Me.txtBC3Min.Name = "txtBC3Min"
    Me.txtBC3Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC3Min.TabIndex = 19
    Me.txtBC3Min.Text = "TextBox6"
    '
    'txtBC2Max
    '
    Me.txtBC2Max.Location = New System.Drawing.Point(56, 56)
    Me.txtBC2Max.MaxLength = 3
    Me.txtBC2Max.Name = "txtBC2Max"
    Me.txtBC2Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC2Max.TabIndex = 18
    Me.txtBC2Max.Text = "TextBox3"
    '
    'txtBC2Min
    '
    Me.txtBC2Min.Location = New System.Drawing.Point(24, 56)
    Me.txtBC2Min.MaxLength = 3
    Me.txtBC2Min.Name = "txtBC2Min"
    Me.txtBC2Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC2Min.TabIndex = 17
    Me.txtBC2Min.Text = "TextBox4"
    '
    'Label22
    '
    Me.Label22.Location = New System.Drawing.Point(24, 16)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(64, 16)
    Me.Label22.TabIndex = 16
    Me.Label22.Text = "Min  - Max"
    '
    'txtBC1Max
    '
    Me.txtBC1Max.Location = New System.Drawing.Point(56, 32)
    Me.txtBC1Max.MaxLength = 3
    Me.txtBC1Max.Name = "txtBC1Max"
    Me.txtBC1Max.Size = New System.Drawing.Size(24, 20)
    Me.txtBC1Max.TabIndex = 15
    Me.txtBC1Max.Text = "TextBox2"
    '
    'Label23
    '
    Me.Label23.Location = New System.Drawing.Point(8, 104)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(16, 24)
    Me.Label23.TabIndex = 14
    Me.Label23.Text = "4"
    Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label24
    '
    Me.Label24.Location = New System.Drawing.Point(8, 80)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(16, 24)
    Me.Label24.TabIndex = 13
    Me.Label24.Text = "3"
    Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label25
    '
    Me.Label25.Location = New System.Drawing.Point(8, 56)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(16, 24)
    Me.Label25.TabIndex = 12
    Me.Label25.Text = "2"
    Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtBC1Min
    '
    Me.txtBC1Min.Location = New System.Drawing.Point(24, 32)
    Me.txtBC1Min.MaxLength = 3
    Me.txtBC1Min.Name = "txtBC1Min"
    Me.txtBC1Min.Size = New System.Drawing.Size(24, 20)
    Me.txtBC1Min.TabIndex = 11
    Me.txtBC1Min.Text = "TextBox1"
    '
    'Label26
    '
    Me.Label26.Location = New System.Drawing.Point(8, 32)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(16, 24)
    Me.Label26.TabIndex = 0
    Me.Label26.Text = "1"
    Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'btnSave
    '
    Me.btnSave.Location = New System.Drawing.Point(292, 100)
    Me.btnSave.Name = "btnSave"
    Me.btnSave.Size = New System.Drawing.Size(88, 24)
    Me.btnSave.TabIndex = 23
    Me.btnSave.Text = "Save Changes"
    '
    'btnReLoad
    '
    Me.btnReLoad.Location = New System.Drawing.Point(292, 48)
    Me.btnReLoad.Name = "btnReLoad"
    Me.btnReLoad.Size = New System.Drawing.Size(88, 24)
    Me.btnReLoad.TabIndex = 24
    Me.btnReLoad.Text = "Reload Data"
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.txtMGBC7Max)
    Me.GroupBox7.Controls.Add(Me.txtMGBC7Min)
    Me.GroupBox7.Controls.Add(Me.txtMGBC6Max)
    Me.GroupBox7.Controls.Add(Me.txtMGBC6Min)
    Me.GroupBox7.Controls.Add(Me.txtMGBC5Max)
    Me.GroupBox7.Controls.Add(Me.Label35)
    Me.GroupBox7.Controls.Add(Me.Label36)
    Me.GroupBox7.Controls.Add(Me.txtMGBC5Min)
    Me.GroupBox7.Controls.Add(Me.Label37)
    Me.GroupBox7.Controls.Add(Me.txtMGBC4Max)
    Me.GroupBox7.Controls.Add(Me.txtMGBC4Min)
    Me.GroupBox7.Controls.Add(Me.txtMGBC3Max)
    Me.GroupBox7.Controls.Add(Me.txtMGBC3Min)
    Me.GroupBox7.Controls.Add(Me.txtMGBC2Max)
    Me.GroupBox7.Controls.Add(Me.txtMGBC2Min)
    Me.GroupBox7.Controls.Add(Me.Label38)
    Me.GroupBox7.Controls.Add(Me.txtMGBC1Max)
    Me.GroupBox7.Controls.Add(Me.Label39)
    Me.GroupBox7.Controls.Add(Me.Label40)
    Me.GroupBox7.Controls.Add(Me.Label41)
    Me.GroupBox7.Controls.Add(Me.txtMGBC1Min)
    Me.GroupBox7.Controls.Add(Me.Label42)
    Me.GroupBox7.Location = New System.Drawing.Point(120, 44)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(96, 208)
    Me.GroupBox7.TabIndex = 32
    Me.GroupBox7.TabStop = False
    Me.GroupBox7.Text = "Blood Castle"
    '
    'txtMGBC7Max
    '
    Me.txtMGBC7Max.Location = New System.Drawing.Point(56, 176)
    Me.txtMGBC7Max.MaxLength = 3
    Me.txtMGBC7Max.Name = "txtMGBC7Max"
    Me.txtMGBC7Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC7Max.TabIndex = 31
    Me.txtMGBC7Max.Text = "TextBox5"
    '
    'txtMGBC7Min
    '
    Me.txtMGBC7Min.Location = New System.Drawing.Point(24, 176)
    Me.txtMGBC7Min.MaxLength = 3
    Me.txtMGBC7Min.Name = "txtMGBC7Min"
    Me.txtMGBC7Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC7Min.TabIndex = 30
    Me.txtMGBC7Min.Text = "TextBox6"
    '
    'txtMGBC6Max
    '
    Me.txtMGBC6Max.Location = New System.Drawing.Point(56, 152)
    Me.txtMGBC6Max.MaxLength = 3
    Me.txtMGBC6Max.Name = "txtMGBC6Max"
    Me.txtMGBC6Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC6Max.TabIndex = 29
    Me.txtMGBC6Max.Text = "TextBox3"
    '
    'txtMGBC6Min
    '
    Me.txtMGBC6Min.Location = New System.Drawing.Point(24, 152)
    Me.txtMGBC6Min.MaxLength = 3
    Me.txtMGBC6Min.Name = "txtMGBC6Min"
    Me.txtMGBC6Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC6Min.TabIndex = 28
    Me.txtMGBC6Min.Text = "TextBox4"
    '
    'txtMGBC5Max
    '
    Me.txtMGBC5Max.Location = New System.Drawing.Point(56, 128)
    Me.txtMGBC5Max.MaxLength = 3
    Me.txtMGBC5Max.Name = "txtMGBC5Max"
    Me.txtMGBC5Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC5Max.TabIndex = 27
    Me.txtMGBC5Max.Text = "TextBox2"
    '
    'Label35
    '
    Me.Label35.Location = New System.Drawing.Point(8, 176)
    Me.Label35.Name = "Label35"
    Me.Label35.Size = New System.Drawing.Size(16, 24)
    Me.Label35.TabIndex = 26
    Me.Label35.Text = "7"
    Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label36
    '
    Me.Label36.Location = New System.Drawing.Point(8, 152)
    Me.Label36.Name = "Label36"
    Me.Label36.Size = New System.Drawing.Size(16, 24)
    Me.Label36.TabIndex = 25
    Me.Label36.Text = "6"
    Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtMGBC5Min
    '
    Me.txtMGBC5Min.Location = New System.Drawing.Point(24, 128)
    Me.txtMGBC5Min.MaxLength = 3
    Me.txtMGBC5Min.Name = "txtMGBC5Min"
    Me.txtMGBC5Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC5Min.TabIndex = 24
    Me.txtMGBC5Min.Text = "TextBox1"
    '
    'Label37
    '
    Me.Label37.Location = New System.Drawing.Point(8, 128)
    Me.Label37.Name = "Label37"
    Me.Label37.Size = New System.Drawing.Size(16, 24)
    Me.Label37.TabIndex = 23
    Me.Label37.Text = "5"
    Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtMGBC4Max
    '
    Me.txtMGBC4Max.Location = New System.Drawing.Point(56, 104)
    Me.txtMGBC4Max.MaxLength = 3
    Me.txtMGBC4Max.Name = "txtMGBC4Max"
    Me.txtMGBC4Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC4Max.TabIndex = 22
    Me.txtMGBC4Max.Text = "TextBox5"
    '
    'txtMGBC4Min
    '
    Me.txtMGBC4Min.Location = New System.Drawing.Point(24, 104)
    Me.txtMGBC4Min.MaxLength = 3
    Me.txtMGBC4Min.Name = "txtMGBC4Min"
    Me.txtMGBC4Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC4Min.TabIndex = 21
    Me.txtMGBC4Min.Text = "TextBox8"
    '
    'txtMGBC3Max
    '
    Me.txtMGBC3Max.Location = New System.Drawing.Point(56, 80)
    Me.txtMGBC3Max.MaxLength = 3
    Me.txtMGBC3Max.Name = "txtMGBC3Max"
    Me.txtMGBC3Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC3Max.TabIndex = 20
    Me.txtMGBC3Max.Text = "TextBox5"
    '
    'txtMGBC3Min
    '
    Me.txtMGBC3Min.Location = New System.Drawing.Point(24, 80)
    Me.txtMGBC3Min.MaxLength = 3
    Me.txtMGBC3Min.Name = "txtMGBC3Min"
    Me.txtMGBC3Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC3Min.TabIndex = 19
    Me.txtMGBC3Min.Text = "TextBox6"
    '
    'txtMGBC2Max
    '
    Me.txtMGBC2Max.Location = New System.Drawing.Point(56, 56)
    Me.txtMGBC2Max.MaxLength = 3
    Me.txtMGBC2Max.Name = "txtMGBC2Max"
    Me.txtMGBC2Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC2Max.TabIndex = 18
    Me.txtMGBC2Max.Text = "TextBox3"
    '
    'txtMGBC2Min
    '
    Me.txtMGBC2Min.Location = New System.Drawing.Point(24, 56)
    Me.txtMGBC2Min.MaxLength = 3
    Me.txtMGBC2Min.Name = "txtMGBC2Min"
    Me.txtMGBC2Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC2Min.TabIndex = 17
    Me.txtMGBC2Min.Text = "TextBox4"
    '
    'Label38
    '
    Me.Label38.Location = New System.Drawing.Point(24, 16)
    Me.Label38.Name = "Label38"
    Me.Label38.Size = New System.Drawing.Size(64, 16)
    Me.Label38.TabIndex = 16
    Me.Label38.Text = "Min  - Max"
    '
    'txtMGBC1Max
    '
    Me.txtMGBC1Max.Location = New System.Drawing.Point(56, 32)
    Me.txtMGBC1Max.MaxLength = 3
    Me.txtMGBC1Max.Name = "txtMGBC1Max"
    Me.txtMGBC1Max.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC1Max.TabIndex = 15
    Me.txtMGBC1Max.Text = "TextBox2"
    '
    'Label39
    '
    Me.Label39.Location = New System.Drawing.Point(8, 104)
    Me.Label39.Name = "Label39"
    Me.Label39.Size = New System.Drawing.Size(16, 24)
    Me.Label39.TabIndex = 14
    Me.Label39.Text = "4"
    Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label40
    '
    Me.Label40.Location = New System.Drawing.Point(8, 80)
    Me.Label40.Name = "Label40"
    Me.Label40.Size = New System.Drawing.Size(16, 24)
    Me.Label40.TabIndex = 13
    Me.Label40.Text = "3"
    Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label41
    '
    Me.Label41.Location = New System.Drawing.Point(8, 56)
    Me.Label41.Name = "Label41"
    Me.Label41.Size = New System.Drawing.Size(16, 24)
    Me.Label41.TabIndex = 12
    Me.Label41.Text = "2"
    Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txtMGBC1Min
    '
    Me.txtMGBC1Min.Location = New System.Drawing.Point(24, 32)
    Me.txtMGBC1Min.MaxLength = 3
    Me.txtMGBC1Min.Name = "txtMGBC1Min"
    Me.txtMGBC1Min.Size = New System.Drawing.Size(24, 20)
    Me.txtMGBC1Min.TabIndex = 11
    Me.txtMGBC1Min.Text = "TextBox1"
    '
    'Label42
    '
    Me.Label42.Location = New System.Drawing.Point(8, 32)
    Me.Label42.Name = "Label42"
    Me.Label42.Size = New System.Drawing.Size(16, 24)
    Me.Label42.TabIndex = 0
    Me.Label42.Text = "1"
    Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label30
    '
    Me.Label30.Location = New System.Drawing.Point(124, 12)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(88, 24)
    Me.Label30.TabIndex = 33
    Me.Label30.Text = "Magic Gladiator Dark Lord"
    Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'TabControl1
    '
    Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right
    Me.TabControl1.Controls.Add(Me.TabPage1)
    Me.TabControl1.Controls.Add(Me.TabPage3)
    Me.TabControl1.Controls.Add(Me.TabPage2)
    Me.TabControl1.Controls.Add(Me.TabPage4)
    Me.TabControl1.Controls.Add(Me.TabPage5)
    Me.TabControl1.Controls.Add(Me.TabPage6)
    Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Left
    Me.TabControl1.Location = New System.Drawing.Point(0, 0)
    Me.TabControl1.Multiline = True
    Me.TabControl1.Name = "TabControl1"
    Me.TabControl1.SelectedIndex = 0
    Me.TabControl1.Size = New System.Drawing.Size(272, 268)
    Me.TabControl1.TabIndex = 34
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.GroupBox9)
    Me.TabPage1.Controls.Add(Me.txtMaxLvl)
    Me.TabPage1.Controls.Add(Me.Label10)
    Me.TabPage1.Controls.Add(Me.GroupBox3)
    Me.TabPage1.Location = New System.Drawing.Point(4, 4)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(226, 260)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "General"
    '
    'GroupBox9
    '
    Me.GroupBox9.Controls.Add(Me.txtMDlvl)
    Me.GroupBox9.Controls.Add(Me.Label50)
    Me.GroupBox9.Controls.Add(Me.txtKWElvl)
    Me.GroupBox9.Controls.Add(Me.Label48)
    Me.GroupBox9.Location = New System.Drawing.Point(12, 200)
    Me.GroupBox9.Name = "GroupBox9"
    Me.GroupBox9.Size = New System.Drawing.Size(200, 48)
    Me.GroupBox9.TabIndex = 7
    Me.GroupBox9.TabStop = False
    Me.GroupBox9.Text = "Level Up Points"
    '
    'txtMDlvl
    '
    Me.txtMDlvl.Location = New System.Drawing.Point(148, 16)
    Me.txtMDlvl.Name = "txtMDlvl"
    Me.txtMDlvl.Size = New System.Drawing.Size(28, 20)
    Me.txtMDlvl.TabIndex = 36
    Me.txtMDlvl.Text = "TextBox2"
    '
    'Label50
    '
    Me.Label50.Location = New System.Drawing.Point(108, 20)
    Me.Label50.Name = "Label50"
    Me.Label50.Size = New System.Drawing.Size(44, 16)
    Me.Label50.TabIndex = 37
    Me.Label50.Text = "MG-DL"
    '
    'txtKWElvl
    '
    Me.txtKWElvl.Location = New System.Drawing.Point(72, 16)
    Me.txtKWElvl.Name = "txtKWElvl"
    Me.txtKWElvl.Size = New System.Drawing.Size(28, 20)
    Me.txtKWElvl.TabIndex = 0
    Me.txtKWElvl.Text = "TextBox1"
    '
    'Label48
    '
    Me.Label48.Location = New System.Drawing.Point(8, 20)
    Me.Label48.Name = "Label48"
    Me.Label48.Size = New System.Drawing.Size(68, 16)
    Me.Label48.TabIndex = 35
    Me.Label48.Text = "DK-DW-ELF"
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.GroupBox4)
    Me.TabPage2.Location = New System.Drawing.Point(4, 4)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Size = New System.Drawing.Size(226, 260)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Devil Square"
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.GroupBox5)
    Me.TabPage3.Controls.Add(Me.Label30)
    Me.TabPage3.Controls.Add(Me.GroupBox7)
    Me.TabPage3.Location = New System.Drawing.Point(4, 4)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(226, 260)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Blood Castle"
    '
    'TabPage4
    '
    Me.TabPage4.Controls.Add(Me.GroupBox1)
    Me.TabPage4.Controls.Add(Me.GroupBox2)
    Me.TabPage4.Location = New System.Drawing.Point(4, 4)
    Me.TabPage4.Name = "TabPage4"
    Me.TabPage4.Size = New System.Drawing.Size(226, 260)
    Me.TabPage4.TabIndex = 3
    Me.TabPage4.Text = "Prices"
    '
    'TabPage5
    '
    Me.TabPage5.Controls.Add(Me.GroupBox6)
    Me.TabPage5.Controls.Add(Me.GroupBox8)
    Me.TabPage5.Location = New System.Drawing.Point(4, 4)
    Me.TabPage5.Name = "TabPage5"
    Me.TabPage5.Size = New System.Drawing.Size(226, 260)
    Me.TabPage5.TabIndex = 4
    Me.TabPage5.Text = "Potions"
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.txtHPlarge)
    Me.GroupBox6.Controls.Add(Me.Label43)
    Me.GroupBox6.Controls.Add(Me.txtHPmed)
    Me.GroupBox6.Controls.Add(Me.Label34)
    Me.GroupBox6.Controls.Add(Me.txtHPsmall)
    Me.GroupBox6.Controls.Add(Me.Label33)
    Me.GroupBox6.Controls.Add(Me.txtApple)
    Me.GroupBox6.Controls.Add(Me.Label32)
    Me.GroupBox6.Controls.Add(Me.Label44)
    Me.GroupBox6.Location = New System.Drawing.Point(16, 16)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(176, 88)
    Me.GroupBox6.TabIndex = 0
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Health Potions"
    '
    'txtHPlarge
    '
    Me.txtHPlarge.Location = New System.Drawing.Point(128, 56)
    Me.txtHPlarge.MaxLength = 3
    Me.txtHPlarge.Name = "txtHPlarge"
    Me.txtHPlarge.Size = New System.Drawing.Size(32, 20)
    Me.txtHPlarge.TabIndex = 6
    Me.txtHPlarge.Text = "TextBox4"
    '
    'Label43
    '
    Me.Label43.Location = New System.Drawing.Point(128, 40)
    Me.Label43.Name = "Label43"
    Me.Label43.Size = New System.Drawing.Size(40, 16)
    Me.Label43.TabIndex = 7
    Me.Label43.Text = "Large"
    '
    'txtHPmed
    '
    Me.txtHPmed.Location = New System.Drawing.Point(88, 56)
    Me.txtHPmed.MaxLength = 3
    Me.txtHPmed.Name = "txtHPmed"
    Me.txtHPmed.Size = New System.Drawing.Size(32, 20)
    Me.txtHPmed.TabIndex = 4
    Me.txtHPmed.Text = "TextBox3"
    '
    'Label34
    '
    Me.Label34.Location = New System.Drawing.Point(88, 40)
    Me.Label34.Name = "Label34"
    Me.Label34.Size = New System.Drawing.Size(40, 16)
    Me.Label34.TabIndex = 5
    Me.Label34.Text = "Med"
    '
    'txtHPsmall
    '
    Me.txtHPsmall.Location = New System.Drawing.Point(48, 56)
    Me.txtHPsmall.MaxLength = 3
    Me.txtHPsmall.Name = "txtHPsmall"
    Me.txtHPsmall.Size = New System.Drawing.Size(32, 20)
    Me.txtHPsmall.TabIndex = 2
    Me.txtHPsmall.Text = "TextBox2"
    '
    'Label33
    '
    Me.Label33.Location = New System.Drawing.Point(48, 40)
    Me.Label33.Name = "Label33"
    Me.Label33.Size = New System.Drawing.Size(40, 16)
    Me.Label33.TabIndex = 3
    Me.Label33.Text = "Small"
    '
    'txtApple
    '
    Me.txtApple.Location = New System.Drawing.Point(8, 56)
    Me.txtApple.MaxLength = 3
    Me.txtApple.Name = "txtApple"
    Me.txtApple.Size = New System.Drawing.Size(32, 20)
    Me.txtApple.TabIndex = 0
    Me.txtApple.Text = "TextBox1"
    '
    'Label32
    '
    Me.Label32.Location = New System.Drawing.Point(8, 40)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(40, 16)
    Me.Label32.TabIndex = 1
    Me.Label32.Text = "Apple"
    '
    'Label44
    '
    Me.Label44.Location = New System.Drawing.Point(8, 20)
    Me.Label44.Name = "Label44"
    Me.Label44.Size = New System.Drawing.Size(104, 16)
    Me.Label44.TabIndex = 1
    Me.Label44.Text = "Regen Percentage"
    '
    'GroupBox8
    '
    Me.GroupBox8.Controls.Add(Me.txtMPlarge)
    Me.GroupBox8.Controls.Add(Me.Label45)
    Me.GroupBox8.Controls.Add(Me.txtMPmed)
    Me.GroupBox8.Controls.Add(Me.Label46)
    Me.GroupBox8.Controls.Add(Me.txtMPsmall)
    Me.GroupBox8.Controls.Add(Me.Label47)
    Me.GroupBox8.Controls.Add(Me.Label49)
    Me.GroupBox8.Location = New System.Drawing.Point(16, 120)
    Me.GroupBox8.Name = "GroupBox8"
    Me.GroupBox8.Size = New System.Drawing.Size(176, 88)
    Me.GroupBox8.TabIndex = 8
    Me.GroupBox8.TabStop = False
    Me.GroupBox8.Text = "Mana Potions"
    '
    'txtMPlarge
    '
    Me.txtMPlarge.Location = New System.Drawing.Point(128, 56)
    Me.txtMPlarge.MaxLength = 3
    Me.txtMPlarge.Name = "txtMPlarge"
    Me.txtMPlarge.Size = New System.Drawing.Size(32, 20)
    Me.txtMPlarge.TabIndex = 6
    Me.txtMPlarge.Text = "TextBox4"
    '
    'Label45
    '
    Me.Label45.Location = New System.Drawing.Point(128, 40)
    Me.Label45.Name = "Label45"
    Me.Label45.Size = New System.Drawing.Size(40, 16)
    Me.Label45.TabIndex = 7
    Me.Label45.Text = "Large"
    '
    'txtMPmed
    '
    Me.txtMPmed.Location = New System.Drawing.Point(88, 56)
    Me.txtMPmed.MaxLength = 3
    Me.txtMPmed.Name = "txtMPmed"
    Me.txtMPmed.Size = New System.Drawing.Size(32, 20)
    Me.txtMPmed.TabIndex = 4
    Me.txtMPmed.Text = "TextBox3"
    '
    'Label46
    '
    Me.Label46.Location = New System.Drawing.Point(88, 40)
    Me.Label46.Name = "Label46"
    Me.Label46.Size = New System.Drawing.Size(40, 16)
    Me.Label46.TabIndex = 5
    Me.Label46.Text = "Med"
    '
    'txtMPsmall
    '
    Me.txtMPsmall.Location = New System.Drawing.Point(48, 56)
    Me.txtMPsmall.MaxLength = 3
    Me.txtMPsmall.Name = "txtMPsmall"
    Me.txtMPsmall.Size = New System.Drawing.Size(32, 20)
    Me.txtMPsmall.TabIndex = 2
    Me.txtMPsmall.Text = "TextBox2"
    '
    'Label47
    '
    Me.Label47.Location = New System.Drawing.Point(48, 40)
    Me.Label47.Name = "Label47"
    Me.Label47.Size = New System.Drawing.Size(40, 16)
    Me.Label47.TabIndex = 3
    Me.Label47.Text = "Small"
    '
    'Label49
    '
    Me.Label49.Location = New System.Drawing.Point(8, 20)
    Me.Label49.Name = "Label49"
    Me.Label49.Size = New System.Drawing.Size(104, 16)
    Me.Label49.TabIndex = 1
    Me.Label49.Text = "Regen Percentage"
    '
    'TabPage6
    '
    Me.TabPage6.Controls.Add(Me.GroupBox11)
    Me.TabPage6.Controls.Add(Me.GroupBox10)
    Me.TabPage6.Location = New System.Drawing.Point(4, 4)
    Me.TabPage6.Name = "TabPage6"
    Me.TabPage6.Size = New System.Drawing.Size(226, 260)
    Me.TabPage6.TabIndex = 5
    Me.TabPage6.Text = "Sucess Rates"
    '
    'Label51
    '
    Me.Label51.Location = New System.Drawing.Point(52, 56)
    Me.Label51.Name = "Label51"
    Me.Label51.Size = New System.Drawing.Size(68, 16)
    Me.Label51.TabIndex = 15
    Me.Label51.Text = "Jewel of Life"
    '
    'txtSRLife
    '
    Me.txtSRLife.Location = New System.Drawing.Point(120, 52)
    Me.txtSRLife.MaxLength = 8
    Me.txtSRLife.Name = "txtSRLife"
    Me.txtSRLife.Size = New System.Drawing.Size(28, 20)
    Me.txtSRLife.TabIndex = 14
    Me.txtSRLife.Text = "TextBox1"
    '
    'Label52
    '
    Me.Label52.Location = New System.Drawing.Point(48, 16)
    Me.Label52.Name = "Label52"
    Me.Label52.Size = New System.Drawing.Size(72, 16)
    Me.Label52.TabIndex = 13
    Me.Label52.Text = "Jewel of Soul"
    '
    'txtSRSoulL
    '
    Me.txtSRSoulL.Location = New System.Drawing.Point(120, 32)
    Me.txtSRSoulL.MaxLength = 8
    Me.txtSRSoulL.Name = "txtSRSoulL"
    Me.txtSRSoulL.Size = New System.Drawing.Size(28, 20)
    Me.txtSRSoulL.TabIndex = 12
    Me.txtSRSoulL.Text = "TextBox1"
    '
    'Label53
    '
    Me.Label53.Location = New System.Drawing.Point(8, 36)
    Me.Label53.Name = "Label53"
    Me.Label53.Size = New System.Drawing.Size(112, 16)
    Me.Label53.TabIndex = 11
    Me.Label53.Text = "Jewel of Soul W/Luck"
    '
    'txtSRSoul
    '
    Me.txtSRSoul.Location = New System.Drawing.Point(120, 12)
    Me.txtSRSoul.MaxLength = 8
    Me.txtSRSoul.Name = "txtSRSoul"
    Me.txtSRSoul.Size = New System.Drawing.Size(28, 20)
    Me.txtSRSoul.TabIndex = 10
    Me.txtSRSoul.Text = "TextBox1"
    '
    'GroupBox10
    '
    Me.GroupBox10.Controls.Add(Me.Label52)
    Me.GroupBox10.Controls.Add(Me.Label53)
    Me.GroupBox10.Controls.Add(Me.Label51)
    Me.GroupBox10.Controls.Add(Me.txtSRSoul)
    Me.GroupBox10.Controls.Add(Me.txtSRSoulL)
    Me.GroupBox10.Controls.Add(Me.txtSRLife)
    Me.GroupBox10.Location = New System.Drawing.Point(8, 8)
    Me.GroupBox10.Name = "GroupBox10"
    Me.GroupBox10.Size = New System.Drawing.Size(160, 80)
    Me.GroupBox10.TabIndex = 16
    Me.GroupBox10.TabStop = False
    Me.GroupBox10.Text = "Jewel Rates"
    '
    'GroupBox11
    '
    Me.GroupBox11.Controls.Add(Me.Label56)
    Me.GroupBox11.Controls.Add(Me.Label57)
    Me.GroupBox11.Controls.Add(Me.txtCMWing1)
    Me.GroupBox11.Controls.Add(Me.txtCMWing2)
    Me.GroupBox11.Controls.Add(Me.txtCM11)
    Me.GroupBox11.Controls.Add(Me.Label55)
    Me.GroupBox11.Controls.Add(Me.txtCM10)
    Me.GroupBox11.Controls.Add(Me.Label54)
    Me.GroupBox11.Location = New System.Drawing.Point(12, 100)
    Me.GroupBox11.Name = "GroupBox11"
    Me.GroupBox11.Size = New System.Drawing.Size(180, 108)
    Me.GroupBox11.TabIndex = 17
    Me.GroupBox11.TabStop = False
    Me.GroupBox11.Text = "Chaos Machine"
    '
    'Label54
    '
    Me.Label54.Location = New System.Drawing.Point(44, 16)
    Me.Label54.Name = "Label54"
    Me.Label54.Size = New System.Drawing.Size(88, 16)
    Me.Label54.TabIndex = 19
    Me.Label54.Text = "Create +10 Item"
    '
    'Label55
    '
    Me.Label55.Location = New System.Drawing.Point(44, 36)
    Me.Label55.Name = "Label55"
    Me.Label55.Size = New System.Drawing.Size(88, 16)
    Me.Label55.TabIndex = 17
    Me.Label55.Text = "Create +11 Item"
    '
    'txtCM10
    '
    Me.txtCM10.Location = New System.Drawing.Point(136, 12)
    Me.txtCM10.MaxLength = 8
    Me.txtCM10.Name = "txtCM10"
    Me.txtCM10.Size = New System.Drawing.Size(28, 20)
    Me.txtCM10.TabIndex = 16
    Me.txtCM10.Text = "TextBox1"
    '
    'txtCM11
    '
    Me.txtCM11.Location = New System.Drawing.Point(136, 32)
    Me.txtCM11.MaxLength = 8
    Me.txtCM11.Name = "txtCM11"
    Me.txtCM11.Size = New System.Drawing.Size(28, 20)
    Me.txtCM11.TabIndex = 18
    Me.txtCM11.Text = "TextBox1"
    '
    'Label56
    '
    Me.Label56.Location = New System.Drawing.Point(16, 56)
    Me.Label56.Name = "Label56"
    Me.Label56.Size = New System.Drawing.Size(120, 16)
    Me.Label56.TabIndex = 23
    Me.Label56.Text = "Upgrade Type 1 Wings"
    '
    'Label57
    '
    Me.Label57.Location = New System.Drawing.Point(16, 76)
    Me.Label57.Name = "Label57"
    Me.Label57.Size = New System.Drawing.Size(120, 16)
    Me.Label57.TabIndex = 21
    Me.Label57.Text = "Upgrade Type 2 Wings"
    '
    'txtCMWing1
    '
    Me.txtCMWing1.Location = New System.Drawing.Point(136, 52)
    Me.txtCMWing1.MaxLength = 8
    Me.txtCMWing1.Name = "txtCMWing1"
    Me.txtCMWing1.Size = New System.Drawing.Size(28, 20)
    Me.txtCMWing1.TabIndex = 20
    Me.txtCMWing1.Text = "TextBox1"
    '
    'txtCMWing2
    '
    Me.txtCMWing2.Location = New System.Drawing.Point(136, 72)
    Me.txtCMWing2.MaxLength = 8
    Me.txtCMWing2.Name = "txtCMWing2"
    Me.txtCMWing2.Size = New System.Drawing.Size(28, 20)
    Me.txtCMWing2.TabIndex = 22
    Me.txtCMWing2.Text = "TextBox1"
    '
    'GSEdit
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(446, 268)
    Me.Controls.Add(Me.btnReLoad)
    Me.Controls.Add(Me.btnSave)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.txtGSVersion)
    Me.Controls.Add(Me.TabControl1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "GSEdit"
    Me.Text = Global.FenraTo.Globals.Appname & " - GameServer Edit"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox7.ResumeLayout(False)
    Me.TabControl1.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.GroupBox9.ResumeLayout(False)
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage4.ResumeLayout(False)
    Me.TabPage5.ResumeLayout(False)
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox8.ResumeLayout(False)
    Me.TabPage6.ResumeLayout(False)
    Me.GroupBox10.ResumeLayout(False)
    Me.GroupBox11.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
End Class
