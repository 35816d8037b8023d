<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ServerQuest
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.QuestList = New System.Windows.Forms.ListView
        Me.QuestNumber = New System.Windows.Forms.ColumnHeader
        Me.Type = New System.Windows.Forms.ColumnHeader
        Me.Paramters = New System.Windows.Forms.ColumnHeader
        Me.Requirements = New System.Windows.Forms.ColumnHeader
        Me.NPC = New System.Windows.Forms.ColumnHeader
        Me.QuestName = New System.Windows.Forms.ColumnHeader
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.QName = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.QNPC = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.QNumReq = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.QNumParam = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.QNum = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ParamMG = New System.Windows.Forms.CheckBox
        Me.ParamFE = New System.Windows.Forms.CheckBox
        Me.ParamDK = New System.Windows.Forms.CheckBox
        Me.ParamDW = New System.Windows.Forms.CheckBox
        Me.ParamME = New System.Windows.Forms.CheckBox
        Me.ParamBK = New System.Windows.Forms.CheckBox
        Me.ParamSM = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ParamCM = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ParamEM = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ParamDM = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ParamIM = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ParamReqNum = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ParamItemOption = New System.Windows.Forms.TextBox
        Me.ParamItemNumber = New System.Windows.Forms.TextBox
        Me.ParamItemType = New System.Windows.Forms.TextBox
        Me.ParamUnk1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ParamNum = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.ParamCompOption = New System.Windows.Forms.TextBox
        Me.ParamCompNumber = New System.Windows.Forms.TextBox
        Me.ParamCompType = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.ParamDropProb = New System.Windows.Forms.TextBox
        Me.ParamMobMax = New System.Windows.Forms.TextBox
        Me.ParamMobMin = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.ReqCond = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ReqMsg = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ReqMinLvl = New System.Windows.Forms.TextBox
        Me.ReqZen = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ReqMaxLvl = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ReqCType = New System.Windows.Forms.TextBox
        Me.ReqNum = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.QType = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.QNumReq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QNumParam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ParamNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ReqNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QuestList
        '
        Me.QuestList.AllowColumnReorder = True
        Me.QuestList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.QuestNumber, Me.Type, Me.Paramters, Me.Requirements, Me.NPC, Me.QuestName})
        Me.QuestList.Dock = System.Windows.Forms.DockStyle.Top
        Me.QuestList.FullRowSelect = True
        Me.QuestList.HideSelection = False
        Me.QuestList.Location = New System.Drawing.Point(0, 0)
        Me.QuestList.MultiSelect = False
        Me.QuestList.Name = "QuestList"
        Me.QuestList.Size = New System.Drawing.Size(584, 148)
        Me.QuestList.TabIndex = 0
        Me.QuestList.View = System.Windows.Forms.View.Details
        '
        'QuestNumber
        '
        Me.QuestNumber.Text = "Number"
        Me.QuestNumber.Width = 51
        '
        'Type
        '
        Me.Type.Text = "Type"
        Me.Type.Width = 73
        '
        'Paramters
        '
        Me.Paramters.Text = "# of Params"
        Me.Paramters.Width = 72
        '
        'Requirements
        '
        Me.Requirements.Text = "# of Req."
        '
        'NPC
        '
        Me.NPC.Text = "NPC"
        Me.NPC.Width = 35
        '
        'QuestName
        '
        Me.QuestName.Text = "Name"
        Me.QuestName.Width = 219
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 148)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(584, 180)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.QType)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.QName)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.QNPC)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.QNumReq)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.QNumParam)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.QNum)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(538, 172)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "General"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(196, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 16)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Quest Type"
        '
        'QName
        '
        Me.QName.Location = New System.Drawing.Point(212, 8)
        Me.QName.MaxLength = 33
        Me.QName.Name = "QName"
        Me.QName.Size = New System.Drawing.Size(208, 20)
        Me.QName.TabIndex = 9
        Me.QName.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(144, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(68, 16)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "Quest Name"
        '
        'QNPC
        '
        Me.QNPC.Location = New System.Drawing.Point(144, 80)
        Me.QNPC.Name = "QNPC"
        Me.QNPC.Size = New System.Drawing.Size(28, 20)
        Me.QNPC.TabIndex = 7
        Me.QNPC.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(68, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 16)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "NPC Number"
        '
        'QNumReq
        '
        Me.QNumReq.Location = New System.Drawing.Point(144, 60)
        Me.QNumReq.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.QNumReq.Name = "QNumReq"
        Me.QNumReq.Size = New System.Drawing.Size(36, 20)
        Me.QNumReq.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(12, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(132, 16)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Number of Requirements"
        '
        'QNumParam
        '
        Me.QNumParam.Location = New System.Drawing.Point(144, 36)
        Me.QNumParam.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.QNumParam.Name = "QNumParam"
        Me.QNumParam.Size = New System.Drawing.Size(36, 20)
        Me.QNumParam.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(28, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 16)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Number of Parameters"
        '
        'QNum
        '
        Me.QNum.Location = New System.Drawing.Point(92, 8)
        Me.QNum.Name = "QNum"
        Me.QNum.ReadOnly = True
        Me.QNum.Size = New System.Drawing.Size(28, 20)
        Me.QNum.TabIndex = 1
        Me.QNum.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(12, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Quest Number"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.ParamReqNum)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.ParamUnk1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ParamNum)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(538, 172)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Parameters"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ParamMG)
        Me.GroupBox2.Controls.Add(Me.ParamFE)
        Me.GroupBox2.Controls.Add(Me.ParamDK)
        Me.GroupBox2.Controls.Add(Me.ParamDW)
        Me.GroupBox2.Controls.Add(Me.ParamME)
        Me.GroupBox2.Controls.Add(Me.ParamBK)
        Me.GroupBox2.Controls.Add(Me.ParamSM)
        Me.GroupBox2.Location = New System.Drawing.Point(152, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(212, 100)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Character Types"
        '
        'ParamMG
        '
        Me.ParamMG.Location = New System.Drawing.Point(16, 76)
        Me.ParamMG.Name = "ParamMG"
        Me.ParamMG.Size = New System.Drawing.Size(104, 20)
        Me.ParamMG.TabIndex = 6
        Me.ParamMG.Text = "Magic Gladiator"
        '
        'ParamFE
        '
        Me.ParamFE.Location = New System.Drawing.Point(16, 56)
        Me.ParamFE.Name = "ParamFE"
        Me.ParamFE.Size = New System.Drawing.Size(92, 20)
        Me.ParamFE.TabIndex = 4
        Me.ParamFE.Text = "Fairy Elf"
        '
        'ParamDK
        '
        Me.ParamDK.Location = New System.Drawing.Point(16, 36)
        Me.ParamDK.Name = "ParamDK"
        Me.ParamDK.Size = New System.Drawing.Size(92, 20)
        Me.ParamDK.TabIndex = 2
        Me.ParamDK.Text = "Dark Knight"
        '
        'ParamDW
        '
        Me.ParamDW.Location = New System.Drawing.Point(16, 16)
        Me.ParamDW.Name = "ParamDW"
        Me.ParamDW.Size = New System.Drawing.Size(92, 20)
        Me.ParamDW.TabIndex = 0
        Me.ParamDW.Text = "Dark Wizard"
        '
        'ParamME
        '
        Me.ParamME.Location = New System.Drawing.Point(108, 56)
        Me.ParamME.Name = "ParamME"
        Me.ParamME.Size = New System.Drawing.Size(92, 20)
        Me.ParamME.TabIndex = 5
        Me.ParamME.Text = "Mage Elf"
        '
        'ParamBK
        '
        Me.ParamBK.Location = New System.Drawing.Point(108, 36)
        Me.ParamBK.Name = "ParamBK"
        Me.ParamBK.Size = New System.Drawing.Size(92, 20)
        Me.ParamBK.TabIndex = 3
        Me.ParamBK.Text = "Blade Knight"
        '
        'ParamSM
        '
        Me.ParamSM.Location = New System.Drawing.Point(108, 16)
        Me.ParamSM.Name = "ParamSM"
        Me.ParamSM.Size = New System.Drawing.Size(92, 20)
        Me.ParamSM.TabIndex = 1
        Me.ParamSM.Text = "Soul Master"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ParamCM)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.ParamEM)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.ParamDM)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.ParamIM)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Location = New System.Drawing.Point(376, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(152, 100)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Messages"
        '
        'ParamCM
        '
        Me.ParamCM.Location = New System.Drawing.Point(104, 72)
        Me.ParamCM.MaxLength = 3
        Me.ParamCM.Name = "ParamCM"
        Me.ParamCM.Size = New System.Drawing.Size(32, 20)
        Me.ParamCM.TabIndex = 7
        Me.ParamCM.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(4, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Completed Msg #"
        '
        'ParamEM
        '
        Me.ParamEM.Location = New System.Drawing.Point(104, 52)
        Me.ParamEM.MaxLength = 3
        Me.ParamEM.Name = "ParamEM"
        Me.ParamEM.Size = New System.Drawing.Size(32, 20)
        Me.ParamEM.TabIndex = 5
        Me.ParamEM.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(28, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Finish Msg #"
        '
        'ParamDM
        '
        Me.ParamDM.Location = New System.Drawing.Point(104, 32)
        Me.ParamDM.MaxLength = 3
        Me.ParamDM.Name = "ParamDM"
        Me.ParamDM.Size = New System.Drawing.Size(32, 20)
        Me.ParamDM.TabIndex = 3
        Me.ParamDM.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(28, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "During Msg #"
        '
        'ParamIM
        '
        Me.ParamIM.Location = New System.Drawing.Point(104, 12)
        Me.ParamIM.MaxLength = 3
        Me.ParamIM.Name = "ParamIM"
        Me.ParamIM.Size = New System.Drawing.Size(32, 20)
        Me.ParamIM.TabIndex = 1
        Me.ParamIM.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(36, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Initial Msg #"
        '
        'ParamReqNum
        '
        Me.ParamReqNum.Location = New System.Drawing.Point(116, 52)
        Me.ParamReqNum.MaxLength = 2
        Me.ParamReqNum.Name = "ParamReqNum"
        Me.ParamReqNum.Size = New System.Drawing.Size(24, 20)
        Me.ParamReqNum.TabIndex = 7
        Me.ParamReqNum.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Requirement Number"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ParamItemOption)
        Me.GroupBox1.Controls.Add(Me.ParamItemNumber)
        Me.GroupBox1.Controls.Add(Me.ParamItemType)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 60)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Item Data"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(24, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Type  Num   Opt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ParamItemOption
        '
        Me.ParamItemOption.Location = New System.Drawing.Point(88, 32)
        Me.ParamItemOption.MaxLength = 2
        Me.ParamItemOption.Name = "ParamItemOption"
        Me.ParamItemOption.Size = New System.Drawing.Size(24, 20)
        Me.ParamItemOption.TabIndex = 2
        Me.ParamItemOption.Text = ""
        '
        'ParamItemNumber
        '
        Me.ParamItemNumber.Location = New System.Drawing.Point(56, 32)
        Me.ParamItemNumber.MaxLength = 2
        Me.ParamItemNumber.Name = "ParamItemNumber"
        Me.ParamItemNumber.Size = New System.Drawing.Size(24, 20)
        Me.ParamItemNumber.TabIndex = 1
        Me.ParamItemNumber.Text = ""
        '
        'ParamItemType
        '
        Me.ParamItemType.Location = New System.Drawing.Point(24, 32)
        Me.ParamItemType.MaxLength = 2
        Me.ParamItemType.Name = "ParamItemType"
        Me.ParamItemType.Size = New System.Drawing.Size(24, 20)
        Me.ParamItemType.TabIndex = 0
        Me.ParamItemType.Text = ""
        '
        'ParamUnk1
        '
        Me.ParamUnk1.Location = New System.Drawing.Point(116, 28)
        Me.ParamUnk1.Name = "ParamUnk1"
        Me.ParamUnk1.Size = New System.Drawing.Size(16, 20)
        Me.ParamUnk1.TabIndex = 3
        Me.ParamUnk1.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(60, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Unknown"
        '
        'ParamNum
        '
        Me.ParamNum.Location = New System.Drawing.Point(104, 4)
        Me.ParamNum.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ParamNum.Name = "ParamNum"
        Me.ParamNum.Size = New System.Drawing.Size(40, 20)
        Me.ParamNum.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Parameter Number"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.ParamCompOption)
        Me.GroupBox5.Controls.Add(Me.ParamCompNumber)
        Me.GroupBox5.Controls.Add(Me.ParamCompType)
        Me.GroupBox5.Location = New System.Drawing.Point(152, 108)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(136, 60)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Compensation Data"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(24, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 20)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Type  Num   Opt"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ParamCompOption
        '
        Me.ParamCompOption.Location = New System.Drawing.Point(88, 32)
        Me.ParamCompOption.MaxLength = 2
        Me.ParamCompOption.Name = "ParamCompOption"
        Me.ParamCompOption.Size = New System.Drawing.Size(24, 20)
        Me.ParamCompOption.TabIndex = 2
        Me.ParamCompOption.Text = ""
        '
        'ParamCompNumber
        '
        Me.ParamCompNumber.Location = New System.Drawing.Point(56, 32)
        Me.ParamCompNumber.MaxLength = 2
        Me.ParamCompNumber.Name = "ParamCompNumber"
        Me.ParamCompNumber.Size = New System.Drawing.Size(24, 20)
        Me.ParamCompNumber.TabIndex = 1
        Me.ParamCompNumber.Text = ""
        '
        'ParamCompType
        '
        Me.ParamCompType.Location = New System.Drawing.Point(24, 32)
        Me.ParamCompType.MaxLength = 2
        Me.ParamCompType.Name = "ParamCompType"
        Me.ParamCompType.Size = New System.Drawing.Size(24, 20)
        Me.ParamCompType.TabIndex = 0
        Me.ParamCompType.Text = ""
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.ParamDropProb)
        Me.GroupBox6.Controls.Add(Me.ParamMobMax)
        Me.GroupBox6.Controls.Add(Me.ParamMobMin)
        Me.GroupBox6.Location = New System.Drawing.Point(300, 108)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(180, 60)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Monster Data"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(160, 20)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "MinLevel  MaxLevel  DropProb"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ParamDropProb
        '
        Me.ParamDropProb.Location = New System.Drawing.Point(124, 32)
        Me.ParamDropProb.MaxLength = 2
        Me.ParamDropProb.Name = "ParamDropProb"
        Me.ParamDropProb.Size = New System.Drawing.Size(24, 20)
        Me.ParamDropProb.TabIndex = 2
        Me.ParamDropProb.Text = ""
        '
        'ParamMobMax
        '
        Me.ParamMobMax.Location = New System.Drawing.Point(72, 32)
        Me.ParamMobMax.MaxLength = 2
        Me.ParamMobMax.Name = "ParamMobMax"
        Me.ParamMobMax.Size = New System.Drawing.Size(24, 20)
        Me.ParamMobMax.TabIndex = 1
        Me.ParamMobMax.Text = ""
        '
        'ParamMobMin
        '
        Me.ParamMobMin.Location = New System.Drawing.Point(24, 32)
        Me.ParamMobMin.MaxLength = 2
        Me.ParamMobMin.Name = "ParamMobMin"
        Me.ParamMobMin.Size = New System.Drawing.Size(24, 20)
        Me.ParamMobMin.TabIndex = 0
        Me.ParamMobMin.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.ReqCond)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.ReqMsg)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.ReqNum)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(538, 172)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Requirements"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(32, 36)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 16)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Requirement Number"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReqCond
        '
        Me.ReqCond.Location = New System.Drawing.Point(144, 36)
        Me.ReqCond.Name = "ReqCond"
        Me.ReqCond.Size = New System.Drawing.Size(32, 20)
        Me.ReqCond.TabIndex = 25
        Me.ReqCond.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 16)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Cond. Not Met Message"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReqMsg
        '
        Me.ReqMsg.Location = New System.Drawing.Point(144, 64)
        Me.ReqMsg.Name = "ReqMsg"
        Me.ReqMsg.Size = New System.Drawing.Size(32, 20)
        Me.ReqMsg.TabIndex = 23
        Me.ReqMsg.Text = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.ReqMinLvl)
        Me.GroupBox4.Controls.Add(Me.ReqZen)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.ReqMaxLvl)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.ReqCType)
        Me.GroupBox4.Location = New System.Drawing.Point(192, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 116)
        Me.GroupBox4.TabIndex = 21
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Conditions"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(24, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Minimum Level"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReqMinLvl
        '
        Me.ReqMinLvl.Location = New System.Drawing.Point(112, 40)
        Me.ReqMinLvl.Name = "ReqMinLvl"
        Me.ReqMinLvl.Size = New System.Drawing.Size(44, 20)
        Me.ReqMinLvl.TabIndex = 14
        Me.ReqMinLvl.Text = ""
        '
        'ReqZen
        '
        Me.ReqZen.Location = New System.Drawing.Point(112, 80)
        Me.ReqZen.Name = "ReqZen"
        Me.ReqZen.Size = New System.Drawing.Size(56, 20)
        Me.ReqZen.TabIndex = 20
        Me.ReqZen.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(24, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 16)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Zen Needed"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReqMaxLvl
        '
        Me.ReqMaxLvl.Location = New System.Drawing.Point(112, 60)
        Me.ReqMaxLvl.Name = "ReqMaxLvl"
        Me.ReqMaxLvl.Size = New System.Drawing.Size(44, 20)
        Me.ReqMaxLvl.TabIndex = 16
        Me.ReqMaxLvl.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(24, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Maximum Level"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(24, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Character Type"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReqCType
        '
        Me.ReqCType.Location = New System.Drawing.Point(112, 20)
        Me.ReqCType.Name = "ReqCType"
        Me.ReqCType.Size = New System.Drawing.Size(32, 20)
        Me.ReqCType.TabIndex = 12
        Me.ReqCType.Text = ""
        '
        'ReqNum
        '
        Me.ReqNum.Location = New System.Drawing.Point(140, 8)
        Me.ReqNum.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ReqNum.Name = "ReqNum"
        Me.ReqNum.Size = New System.Drawing.Size(40, 20)
        Me.ReqNum.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(28, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Requirement Index"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(224, 336)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(112, 24)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save Changes"
        '
        'QType
        '
        Me.QType.Location = New System.Drawing.Point(260, 32)
        Me.QType.MaxLength = 1
        Me.QType.Name = "QType"
        Me.QType.Size = New System.Drawing.Size(28, 20)
        Me.QType.TabIndex = 11
        Me.QType.Text = ""
        '
        'ServerQuest
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 366)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.QuestList)
        Me.Name = "ServerQuest"
        Me.Text = " - "
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.QNumReq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QNumParam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ParamNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.ReqNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReqMsg As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ReqZen As System.Windows.Forms.TextBox
    Friend WithEvents ReqMaxLvl As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ReqCond As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents QNumParam As System.Windows.Forms.NumericUpDown
    Friend WithEvents QNumReq As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ReqCType As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents QNPC As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents QName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents QNum As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents QuestList As System.Windows.Forms.ListView
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents QuestNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents Paramters As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Requirements As System.Windows.Forms.ColumnHeader
    Friend WithEvents NPC As System.Windows.Forms.ColumnHeader
    Friend WithEvents QuestName As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ParamNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents ParamUnk1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ParamItemType As System.Windows.Forms.TextBox
    Friend WithEvents ParamItemNumber As System.Windows.Forms.TextBox
    Friend WithEvents ParamItemOption As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ParamReqNum As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ParamDW As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ParamSM As System.Windows.Forms.CheckBox
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents ParamDK As System.Windows.Forms.CheckBox
    Friend WithEvents ParamCompOption As System.Windows.Forms.TextBox
    Friend WithEvents ParamBK As System.Windows.Forms.CheckBox
    Friend WithEvents ParamCompNumber As System.Windows.Forms.TextBox
    Friend WithEvents ParamFE As System.Windows.Forms.CheckBox
    Friend WithEvents ParamCompType As System.Windows.Forms.TextBox
    Friend WithEvents ReqNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents ParamME As System.Windows.Forms.CheckBox
    Friend WithEvents ParamDropProb As System.Windows.Forms.TextBox
    Friend WithEvents ParamMG As System.Windows.Forms.CheckBox
    Friend WithEvents ParamMobMax As System.Windows.Forms.TextBox
    Friend WithEvents ParamMobMin As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents QType As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ReqMinLvl As System.Windows.Forms.TextBox
    Friend WithEvents ParamIM As System.Windows.Forms.TextBox
    Friend WithEvents ParamDM As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ParamEM As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ParamCM As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
