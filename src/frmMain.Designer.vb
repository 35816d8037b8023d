Option Strict Off
Option Explicit On
Partial Class frmMain
	Inherits System.Windows.Forms.Form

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
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents menuEDIT As System.Windows.Forms.MenuItem
	Friend WithEvents Config As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTF As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFServer As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSM As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSMK As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSMC As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSME As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSMT As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSMJ As System.Windows.Forms.MenuItem
	Friend WithEvents menuCMAIN As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFClient As System.Windows.Forms.MenuItem
	Friend WithEvents menuWTFSC As System.Windows.Forms.MenuItem
	Friend WithEvents MenuTXT As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTServer As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSItem As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSIK As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSIC As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSIE As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSIT As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSIJ As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSSkill As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSSK As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSSC As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSSE As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSST As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSSJ As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSQuest As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSQK As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSQC As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSQE As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSQT As System.Windows.Forms.MenuItem
	Friend WithEvents menuTXTSQJ As System.Windows.Forms.MenuItem
	Friend WithEvents menuSMON As System.Windows.Forms.MenuItem
	Friend WithEvents menuSGate As System.Windows.Forms.MenuItem
	Friend WithEvents menuBMD As System.Windows.Forms.MenuItem
	Friend WithEvents menuBTEXT As System.Windows.Forms.MenuItem
	Friend WithEvents menuBSLIDE As System.Windows.Forms.MenuItem
	Friend WithEvents MenuCSkill As System.Windows.Forms.MenuItem
	Friend WithEvents menuCGATE As System.Windows.Forms.MenuItem
	Friend WithEvents menuMOVER As System.Windows.Forms.MenuItem
	Friend WithEvents menuCDIALOG As System.Windows.Forms.MenuItem
	Friend WithEvents menuCFILTER As System.Windows.Forms.MenuItem
	Friend WithEvents menuCFILTERNAME As System.Windows.Forms.MenuItem
	Friend WithEvents menuCITEM As System.Windows.Forms.MenuItem
	Friend WithEvents menuCQUEST As System.Windows.Forms.MenuItem
	Friend WithEvents menuGSEdit As System.Windows.Forms.MenuItem
	Friend WithEvents menuCLIENT As System.Windows.Forms.MenuItem
	Friend WithEvents menuSERVER As System.Windows.Forms.MenuItem
	Friend WithEvents menuSSHOP As System.Windows.Forms.MenuItem
	Friend WithEvents menuEVENTBAG As System.Windows.Forms.MenuItem
	Friend WithEvents menuMYGSFUN As System.Windows.Forms.MenuItem
	Friend WithEvents menuMYGSFCMD As System.Windows.Forms.MenuItem
	Friend WithEvents menuMYGSFWRP As System.Windows.Forms.MenuItem
	Friend WithEvents menuABOUT As System.Windows.Forms.MenuItem
	Friend WithEvents menuMSB As System.Windows.Forms.MenuItem
	Friend WithEvents menuMSBMap As System.Windows.Forms.MenuItem
	Friend WithEvents menuCCREDIT As System.Windows.Forms.MenuItem
	Friend WithEvents menuCMOBSKILL As System.Windows.Forms.MenuItem
	Friend WithEvents menuCITEMTYPE As System.Windows.Forms.MenuItem
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
	Friend WithEvents menuCITEMOPTION As System.Windows.Forms.MenuItem
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuEDIT = New System.Windows.Forms.MenuItem
        Me.Config = New System.Windows.Forms.MenuItem
        Me.menuWTF = New System.Windows.Forms.MenuItem
        Me.menuWTFServer = New System.Windows.Forms.MenuItem
        Me.menuWTFSM = New System.Windows.Forms.MenuItem
        Me.menuWTFSMK = New System.Windows.Forms.MenuItem
        Me.menuWTFSMC = New System.Windows.Forms.MenuItem
        Me.menuWTFSME = New System.Windows.Forms.MenuItem
        Me.menuWTFSMT = New System.Windows.Forms.MenuItem
        Me.menuWTFSMJ = New System.Windows.Forms.MenuItem
        Me.menuWTFClient = New System.Windows.Forms.MenuItem
        Me.menuWTFSC = New System.Windows.Forms.MenuItem
        Me.MenuTXT = New System.Windows.Forms.MenuItem
        Me.menuTXTServer = New System.Windows.Forms.MenuItem
        Me.menuTXTSItem = New System.Windows.Forms.MenuItem
        Me.menuTXTSIK = New System.Windows.Forms.MenuItem
        Me.menuTXTSIC = New System.Windows.Forms.MenuItem
        Me.menuTXTSIE = New System.Windows.Forms.MenuItem
        Me.menuTXTSIT = New System.Windows.Forms.MenuItem
        Me.menuTXTSIJ = New System.Windows.Forms.MenuItem
        Me.menuTXTSSkill = New System.Windows.Forms.MenuItem
        Me.menuTXTSSK = New System.Windows.Forms.MenuItem
        Me.menuTXTSSC = New System.Windows.Forms.MenuItem
        Me.menuTXTSSE = New System.Windows.Forms.MenuItem
        Me.menuTXTSST = New System.Windows.Forms.MenuItem
        Me.menuTXTSSJ = New System.Windows.Forms.MenuItem
        Me.menuTXTSQuest = New System.Windows.Forms.MenuItem
        Me.menuTXTSQK = New System.Windows.Forms.MenuItem
        Me.menuTXTSQC = New System.Windows.Forms.MenuItem
        Me.menuTXTSQE = New System.Windows.Forms.MenuItem
        Me.menuTXTSQT = New System.Windows.Forms.MenuItem
        Me.menuTXTSQJ = New System.Windows.Forms.MenuItem
        Me.menuSMON = New System.Windows.Forms.MenuItem
        Me.menuSGate = New System.Windows.Forms.MenuItem
        Me.menuBMD = New System.Windows.Forms.MenuItem
        Me.menuBTEXT = New System.Windows.Forms.MenuItem
        Me.menuBSLIDE = New System.Windows.Forms.MenuItem
        Me.MenuCSkill = New System.Windows.Forms.MenuItem
        Me.menuCGATE = New System.Windows.Forms.MenuItem
        Me.menuMOVER = New System.Windows.Forms.MenuItem
        Me.menuCDIALOG = New System.Windows.Forms.MenuItem
        Me.menuCFILTER = New System.Windows.Forms.MenuItem
        Me.menuCFILTERNAME = New System.Windows.Forms.MenuItem
        Me.menuCITEM = New System.Windows.Forms.MenuItem
        Me.menuCQUEST = New System.Windows.Forms.MenuItem
        Me.menuCCREDIT = New System.Windows.Forms.MenuItem
        Me.menuCMOBSKILL = New System.Windows.Forms.MenuItem
        Me.menuCITEMTYPE = New System.Windows.Forms.MenuItem
        Me.menuSERVER = New System.Windows.Forms.MenuItem
        Me.menuSSHOP = New System.Windows.Forms.MenuItem
        Me.menuEVENTBAG = New System.Windows.Forms.MenuItem
        Me.menuMSB = New System.Windows.Forms.MenuItem
        Me.menuMSBMap = New System.Windows.Forms.MenuItem
        Me.menuMYGSFUN = New System.Windows.Forms.MenuItem
        Me.menuMYGSFCMD = New System.Windows.Forms.MenuItem
        Me.menuMYGSFWRP = New System.Windows.Forms.MenuItem
        Me.menuGSEdit = New System.Windows.Forms.MenuItem
        Me.menuCLIENT = New System.Windows.Forms.MenuItem
        Me.menuCMAIN = New System.Windows.Forms.MenuItem
        Me.menuABOUT = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.menuCITEMOPTION = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuEDIT, Me.menuWTF, Me.MenuTXT, Me.menuBMD, Me.menuSERVER, Me.menuCLIENT, Me.menuABOUT})
        '
        'menuEDIT
        '
        Me.menuEDIT.Index = 0
        Me.menuEDIT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Config})
        Me.menuEDIT.Text = "Edit"
        '
        'Config
        '
        Me.Config.Index = 0
        Me.Config.Text = "Preferences"
        '
        'menuWTF
        '
        Me.menuWTF.Index = 1
        Me.menuWTF.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuWTFServer, Me.menuWTFClient})
        Me.menuWTF.Text = "WTF"
        '
        'menuWTFServer
        '
        Me.menuWTFServer.Index = 0
        Me.menuWTFServer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuWTFSM, Me.menuWTFSMK, Me.menuWTFSMC, Me.menuWTFSME, Me.menuWTFSMT, Me.menuWTFSMJ})
        Me.menuWTFServer.Text = "Server"
        '
        'menuWTFSM
        '
        Me.menuWTFSM.Index = 0
        Me.menuWTFSM.Text = "Message"
        '
        'menuWTFSMK
        '
        Me.menuWTFSMK.Index = 1
        Me.menuWTFSMK.Text = "Message(kor)"
        '
        'menuWTFSMC
        '
        Me.menuWTFSMC.Index = 2
        Me.menuWTFSMC.Text = "Message(chs)"
        '
        'menuWTFSME
        '
        Me.menuWTFSME.Index = 3
        Me.menuWTFSME.Text = "Message(eng)"
        '
        'menuWTFSMT
        '
        Me.menuWTFSMT.Index = 4
        Me.menuWTFSMT.Text = "Message(tai)"
        '
        'menuWTFSMJ
        '
        Me.menuWTFSMJ.Index = 5
        Me.menuWTFSMJ.Text = "Message(jap)"
        '
        'menuWTFClient
        '
        Me.menuWTFClient.Index = 1
        Me.menuWTFClient.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuWTFSC})
        Me.menuWTFClient.Text = "Client"
        '
        'menuWTFSC
        '
        Me.menuWTFSC.Index = 0
        Me.menuWTFSC.Text = "Message"
        '
        'MenuTXT
        '
        Me.MenuTXT.Index = 2
        Me.MenuTXT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTXTServer})
        Me.MenuTXT.Text = "TXT"
        '
        'menuTXTServer
        '
        Me.menuTXTServer.Index = 0
        Me.menuTXTServer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTXTSItem, Me.menuTXTSSkill, Me.menuTXTSQuest, Me.menuSMON, Me.menuSGate})
        Me.menuTXTServer.Text = "Server"
        '
        'menuTXTSItem
        '
        Me.menuTXTSItem.Index = 0
        Me.menuTXTSItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTXTSIK, Me.menuTXTSIC, Me.menuTXTSIE, Me.menuTXTSIT, Me.menuTXTSIJ})
        Me.menuTXTSItem.Text = "Item"
        '
        'menuTXTSIK
        '
        Me.menuTXTSIK.Index = 0
        Me.menuTXTSIK.Text = "Item(kor)"
        '
        'menuTXTSIC
        '
        Me.menuTXTSIC.Index = 1
        Me.menuTXTSIC.Text = "Item(chs)"
        '
        'menuTXTSIE
        '
        Me.menuTXTSIE.Index = 2
        Me.menuTXTSIE.Text = "Item(eng)"
        '
        'menuTXTSIT
        '
        Me.menuTXTSIT.Index = 3
        Me.menuTXTSIT.Text = "Item(tai)"
        '
        'menuTXTSIJ
        '
        Me.menuTXTSIJ.Index = 4
        Me.menuTXTSIJ.Text = "Item(jap)"
        '
        'menuTXTSSkill
        '
        Me.menuTXTSSkill.Index = 1
        Me.menuTXTSSkill.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTXTSSK, Me.menuTXTSSC, Me.menuTXTSSE, Me.menuTXTSST, Me.menuTXTSSJ})
        Me.menuTXTSSkill.Text = "Skill"
        '
        'menuTXTSSK
        '
        Me.menuTXTSSK.Index = 0
        Me.menuTXTSSK.Text = "Skill(kor)"
        '
        'menuTXTSSC
        '
        Me.menuTXTSSC.Index = 1
        Me.menuTXTSSC.Text = "Skill(chs)"
        '
        'menuTXTSSE
        '
        Me.menuTXTSSE.Index = 2
        Me.menuTXTSSE.Text = "Skill(eng)"
        '
        'menuTXTSST
        '
        Me.menuTXTSST.Index = 3
        Me.menuTXTSST.Text = "Skill(tai)"
        '
        'menuTXTSSJ
        '
        Me.menuTXTSSJ.Index = 4
        Me.menuTXTSSJ.Text = "Skill(jap)"
        '
        'menuTXTSQuest
        '
        Me.menuTXTSQuest.Index = 2
        Me.menuTXTSQuest.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTXTSQK, Me.menuTXTSQC, Me.menuTXTSQE, Me.menuTXTSQT, Me.menuTXTSQJ})
        Me.menuTXTSQuest.Text = "Quest"
        '
        'menuTXTSQK
        '
        Me.menuTXTSQK.Index = 0
        Me.menuTXTSQK.Text = "Quest(kor)"
        '
        'menuTXTSQC
        '
        Me.menuTXTSQC.Index = 1
        Me.menuTXTSQC.Text = "Quest(chs)"
        '
        'menuTXTSQE
        '
        Me.menuTXTSQE.Index = 2
        Me.menuTXTSQE.Text = "Quest(eng)"
        '
        'menuTXTSQT
        '
        Me.menuTXTSQT.Index = 3
        Me.menuTXTSQT.Text = "Quest(tai)"
        '
        'menuTXTSQJ
        '
        Me.menuTXTSQJ.Index = 4
        Me.menuTXTSQJ.Text = "Quest(jap)"
        '
        'menuSMON
        '
        Me.menuSMON.Index = 3
        Me.menuSMON.Text = "Monster"
        '
        'menuSGate
        '
        Me.menuSGate.Index = 4
        Me.menuSGate.Text = "Gate"
        '
        'menuBMD
        '
        Me.menuBMD.Index = 3
        Me.menuBMD.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuBTEXT, Me.menuBSLIDE, Me.MenuCSkill, Me.menuCGATE, Me.menuMOVER, Me.menuCDIALOG, Me.menuCFILTER, Me.menuCFILTERNAME, Me.menuCITEM, Me.menuCQUEST, Me.menuCCREDIT, Me.menuCMOBSKILL, Me.menuCITEMTYPE, Me.menuCITEMOPTION})
        Me.menuBMD.Text = "BMD"
        '
        'menuBTEXT
        '
        Me.menuBTEXT.Index = 0
        Me.menuBTEXT.Text = "Text"
        '
        'menuBSLIDE
        '
        Me.menuBSLIDE.Index = 1
        Me.menuBSLIDE.Text = "Slide"
        '
        'MenuCSkill
        '
        Me.MenuCSkill.Index = 2
        Me.MenuCSkill.Text = "Skill"
        '
        'menuCGATE
        '
        Me.menuCGATE.Index = 3
        Me.menuCGATE.Text = "Gate"
        '
        'menuMOVER
        '
        Me.menuMOVER.Index = 4
        Me.menuMOVER.Text = "MoveReq"
        '
        'menuCDIALOG
        '
        Me.menuCDIALOG.Index = 5
        Me.menuCDIALOG.Text = "Dialog"
        '
        'menuCFILTER
        '
        Me.menuCFILTER.Index = 6
        Me.menuCFILTER.Text = "Filter"
        '
        'menuCFILTERNAME
        '
        Me.menuCFILTERNAME.Index = 7
        Me.menuCFILTERNAME.Text = "FilterName"
        '
        'menuCITEM
        '
        Me.menuCITEM.Index = 8
        Me.menuCITEM.Text = "Item"
        '
        'menuCQUEST
        '
        Me.menuCQUEST.Index = 9
        Me.menuCQUEST.Text = "Quest"
        '
        'menuCCREDIT
        '
        Me.menuCCREDIT.Index = 10
        Me.menuCCREDIT.Text = "Credit"
        '
        'menuCMOBSKILL
        '
        Me.menuCMOBSKILL.Index = 11
        Me.menuCMOBSKILL.Text = "MonsterSkill"
        '
        'menuCITEMTYPE
        '
        Me.menuCITEMTYPE.Index = 12
        Me.menuCITEMTYPE.Text = "ItemSetType"
        '
        'menuSERVER
        '
        Me.menuSERVER.Index = 4
        Me.menuSERVER.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuSSHOP, Me.menuEVENTBAG, Me.menuMSB, Me.menuMYGSFUN, Me.menuGSEdit})
        Me.menuSERVER.Text = "Server"
        '
        'menuSSHOP
        '
        Me.menuSSHOP.Index = 0
        Me.menuSSHOP.Text = "Shops"
        '
        'menuEVENTBAG
        '
        Me.menuEVENTBAG.Index = 1
        Me.menuEVENTBAG.Text = "EventItemBags"
        '
        'menuMSB
        '
        Me.menuMSB.Index = 2
        Me.menuMSB.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuMSBMap})
        Me.menuMSB.Text = "Monster Spawns"
        '
        'menuMSBMap
        '
        Me.menuMSBMap.Index = 0
        Me.menuMSBMap.Text = "Edit By Map"
        '
        'menuMYGSFUN
        '
        Me.menuMYGSFUN.Index = 3
        Me.menuMYGSFUN.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuMYGSFCMD, Me.menuMYGSFWRP})
        Me.menuMYGSFUN.Text = "MyGSFun.DLL"
        '
        'menuMYGSFCMD
        '
        Me.menuMYGSFCMD.Index = 0
        Me.menuMYGSFCMD.Text = "Commands"
        '
        'menuMYGSFWRP
        '
        Me.menuMYGSFWRP.Index = 1
        Me.menuMYGSFWRP.Text = "Warps"
        '
        'menuGSEdit
        '
        Me.menuGSEdit.Index = 4
        Me.menuGSEdit.Text = "GameServer"
        '
        'menuCLIENT
        '
        Me.menuCLIENT.Index = 5
        Me.menuCLIENT.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuCMAIN})
        Me.menuCLIENT.Text = "Client"
        '
        'menuCMAIN
        '
        Me.menuCMAIN.Index = 0
        Me.menuCMAIN.Text = "Main"
        '
        'menuABOUT
        '
        Me.menuABOUT.Index = 6
        Me.menuABOUT.Text = "About"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(184, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 176)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.RichTextBox1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 8)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(176, 160)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = "The Most Complete Editor" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Supports Clients From .96 to " & _
            "1.02D" & Global.Microsoft.VisualBasic.ChrW(10) & "Supoorts Servers From .96.1.02D" & Global.Microsoft.VisualBasic.ChrW(10) & "Supports CT D" & _
            "LL Editing" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Latest Version - " & Global.Microsoft.VisualBasic.ChrW(10) & "    http://edit" & _
            "or-downloads.example"
        '
        'menuCITEMOPTION
        '
        Me.menuCITEMOPTION.Index = 13
        Me.menuCITEMOPTION.Text = "ItemSetOption"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(304, 171)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.ResumeLayout(False)

    End Sub
End Class
