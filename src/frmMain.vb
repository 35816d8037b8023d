' Serves as the main window of an editor launcher. On load it reads install paths and flags from
' the registry into shared values, and each menu click then opens a separate editor window aimed
' at one data file. Server text files sit under ServerPath and SDATA; the per-language item, skill
' and quest tables add SLANG and a three-letter language folder. Client .bmd files sit under
' ClientPath and CDATA, mostly with CLOCAL as well, and ClientTestVersion equal to 1 swaps in the
' name with "test" before the extension. Handlers build their paths at click time, so they rely on
' frmMain_Load having run CheckBaseReg first.
Option Strict Off
Option Explicit On
Public Class frmMain
	
	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		'Add any initialization after the InitializeComponent() call
		
	End Sub
	
	''' <summary>
	''' Registry handle reused by CheckBaseReg, first for the SOFTWARE key and then for the VeldaRen
	''' key. Each key is closed before the field is reassigned or the method returns.
	''' </summary>
	Private regkey As Microsoft.Win32.RegistryKey
	
	''' <summary>
	''' Shows the settings dialog modally. Dispose is called by hand because a form shown with
	''' ShowDialog is only hidden, not disposed, when it closes.
	''' </summary>
	Private Sub Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config.Click
		Dim frmConfigdlg As New frmConfig
		
		frmConfigdlg.ShowDialog()
		frmConfigdlg.Dispose()
	End Sub
	
	''' <summary>
	''' Handles Resize with an empty body, so resizing the main window runs no code here.
	''' </summary>
	Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		
	End Sub
	
	''' <summary>
	''' Opens message.wtf from the server data folder. Each click builds a new modeless ServerWTF,
	''' so several copies can be open at once. filename and filepath are set before Show, so they
	''' are already in place when that form's Load event runs.
	''' </summary>
	Private Sub menuWTFSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSM.Click
		Dim Smessagen As String = "message.wtf"
		Dim SmessageWtf As New ServerWTF
		
		SmessageWtf.filename = Smessagen
		
		' The trailing backslash means filepath always ends in a separator. With ServerPath =
		' "D:\Srv" the result is "D:\Srv\" & SDATA & "\".
		SmessageWtf.filepath = ServerPath & "\" & SDATA & "\"
		
		SmessageWtf.Show()
	End Sub
	
	''' <summary>
	''' Uses the same message.wtf name as the server entry, but looks directly under ClientPath with
	''' no data subfolder.
	''' </summary>
	Private Sub menuWTFSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSC.Click
		Dim Cmessagen As String = "message.wtf"
		Dim CmessageWtf As New ServerWTF
		
		CmessageWtf.filename = Cmessagen
		
		CmessageWtf.filepath = ClientPath & "\"
		
		CmessageWtf.Show()
	End Sub
	
	''' <summary>
	''' The language variants from here to menuWTFSMJ_Click differ from menuWTFSM_Click only in the
	''' file name suffix (_chs, _kor, _eng, _tai, _jap). All of them read from the same server data
	''' folder and use the same ServerWTF form.
	''' </summary>
	Private Sub menuWTFSMC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSMC.Click
		Dim Cmessagen As String = "message_chs.wtf"
		Dim CmessageWtf As New ServerWTF
		
		CmessageWtf.filename = Cmessagen
		
		CmessageWtf.filepath = ServerPath & "\" & SDATA & "\"
		
		CmessageWtf.Show()
	End Sub
	
	Private Sub menuWTFSMK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSMK.Click
		Dim Kmessagen As String = "message_kor.wtf"
		Dim KmessageWtf As New ServerWTF
		
		KmessageWtf.filename = Kmessagen
		
		KmessageWtf.filepath = ServerPath & "\" & SDATA & "\"
		
		KmessageWtf.Show()
	End Sub
	
	Private Sub menuWTFSME_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSME.Click
		Dim Emessagen As String = "message_eng.wtf"
		Dim EmessageWtf As New ServerWTF
		
		EmessageWtf.filename = Emessagen
		
		EmessageWtf.filepath = ServerPath & "\" & SDATA & "\"
		
		EmessageWtf.Show()
	End Sub
	
	Private Sub menuWTFSMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSMT.Click
		Dim Tmessagen As String = "message_tai.wtf"
		Dim TmessageWtf As New ServerWTF
		
		TmessageWtf.filename = Tmessagen
		
		TmessageWtf.filepath = ServerPath & "\" & SDATA & "\"
		
		TmessageWtf.Show()
	End Sub
	
	Private Sub menuWTFSMJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWTFSMJ.Click
		Dim Jmessagen As String = "message_jap.wtf"
		Dim JmessageWtf As New ServerWTF
		
		JmessageWtf.filename = Jmessagen
		
		JmessageWtf.filepath = ServerPath & "\" & SDATA & "\"
		
		JmessageWtf.Show()
	End Sub
	
	''' <summary>
	''' Per-language item table. The language code appears both in the file name, item(kor).txt, and
	''' as the last folder, so both must change together when a language is added.
	''' </summary>
	Private Sub menuTXTSIK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSIK.Click
		Dim Kitemn As String = "item(kor).txt"
		' The Korean table opens in ServerItem, whereas the chs, eng, tai and jap handlers below
		' use ServerMItem.
		Dim KitemTxt As New ServerItem
		
		KitemTxt.filename = Kitemn
		
		' With ServerPath "D:\Srv" this yields "D:\Srv\" & SDATA & "\" & SLANG & "\kor\". The
		' literal "\kor" supplies its own leading separator, so SLANG must not end with one.
		KitemTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\kor" & "\"
		
		KitemTxt.Show()
	End Sub
	
	Private Sub menuTXTSIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSIC.Click
		Dim Citemn As String = "item(chs).txt"
		Dim CitemTxt As New ServerMItem
		
		CitemTxt.filename = Citemn
		
		CitemTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\chs" & "\"
		
		CitemTxt.Show()
	End Sub
	
	Private Sub menuTXTSIE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSIE.Click
		Dim Eitemn As String = "item(eng).txt"
		Dim EitemTxt As New ServerMItem
		
		EitemTxt.filename = Eitemn
		
		EitemTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\eng" & "\"
		
		EitemTxt.Show()
	End Sub
	
	Private Sub menuTXTSIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSIT.Click
		Dim Titemn As String = "item(tai).txt"
		Dim TitemTxt As New ServerMItem
		
		TitemTxt.filename = Titemn
		
		TitemTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\tai" & "\"
		
		TitemTxt.Show()
	End Sub
	
	Private Sub menuTXTSIJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSIJ.Click
		Dim Jitemn As String = "item(jap).txt"
		Dim JitemTxt As New ServerMItem
		
		JitemTxt.filename = Jitemn
		
		JitemTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\jap" & "\"
		
		JitemTxt.Show()
	End Sub
	
	''' <summary>
	''' Skill tables follow the item pattern. Korean opens in ServerSkill and the other four
	''' languages open in ServerMSkill, each in SLANG's matching language folder.
	''' </summary>
	Private Sub menuTXTSSK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSSK.Click
		Dim Kskilln As String = "skill(kor).txt"
		Dim KskillTxt As New ServerSkill
		
		KskillTxt.filename = Kskilln
		
		KskillTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\kor" & "\"
		
		KskillTxt.Show()
	End Sub
	
	Private Sub menuTXTSSC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSSC.Click
		Dim Cskilln As String = "skill(chs).txt"
		Dim CskillTxt As New ServerMSkill
		
		CskillTxt.filename = Cskilln
		
		CskillTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\chs" & "\"
		
		CskillTxt.Show()
	End Sub
	
	Private Sub menuTXTSSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSSE.Click
		Dim Eskilln As String = "skill(eng).txt"
		Dim EskillTxt As New ServerMSkill
		
		EskillTxt.filename = Eskilln
		
		EskillTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\eng" & "\"
		
		EskillTxt.Show()
	End Sub
	
	Private Sub menuTXTSST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSST.Click
		Dim Tskilln As String = "skill(tai).txt"
		Dim TskillTxt As New ServerMSkill
		
		TskillTxt.filename = Tskilln
		
		TskillTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\tai" & "\"
		
		TskillTxt.Show()
	End Sub
	
	Private Sub menuTXTSSJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSSJ.Click
		Dim Jskilln As String = "skill(jap).txt"
		Dim JskillTxt As New ServerMSkill
		
		JskillTxt.filename = Jskilln
		
		JskillTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\jap" & "\"
		
		JskillTxt.Show()
	End Sub
	
	''' <summary>
	''' Client text resource. ClientTestVersion, loaded from the registry value ClientTest, selects
	''' Text.bmd when it is 0 (the default) and Texttest.bmd when it is 1. Any other number keeps
	''' the normal name.
	''' </summary>
	Private Sub menuBTEXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBTEXT.Click
		Dim Textn As String = "Text.bmd"
		If ClientTestVersion = 1 Then Textn = "Texttest.bmd"
		
		Dim TextBmd As New ClientText
		
		
		TextBmd.filename = Textn
		
		TextBmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		TextBmd.Show()
		
	End Sub
	
	''' <summary>
	''' Same name switch and folder as the text file, opened in ClientSlide.
	''' </summary>
	Private Sub menuBSLIDE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBSLIDE.Click
		Dim Sliden As String = "Slide.bmd"
		If ClientTestVersion = 1 Then Sliden = "Slidetest.bmd"
		
		Dim Slidebmd As New ClientSlide
		
		
		Slidebmd.filename = Sliden
		
		Slidebmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Slidebmd.Show()
	End Sub
	
	''' <summary>
	''' Same test-name switch as the other .bmd handlers, opened in ClientSkill from the localized
	''' client folder.
	''' </summary>
	Private Sub MenuCSkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCSkill.Click
		Dim Skilln As String = "Skill.bmd"
		If ClientTestVersion = 1 Then Skilln = "Skilltest.bmd"
		
		Dim Skillbmd As New ClientSkill
		
		
		Skillbmd.filename = Skilln
		
		Skillbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Skillbmd.Show()
	End Sub
	
	Private Sub menuCGATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCGATE.Click
		Dim GateN As String = "Gate.bmd"
		If ClientTestVersion = 1 Then GateN = "Gatetest.bmd"
		
		Dim Gatebmd As New ClientGate
		
		
		Gatebmd.filename = GateN
		
		' Unlike the other .bmd handlers, the gate file is looked up directly in CDATA, without
		' the CLOCAL folder.
		Gatebmd.filepath = ClientPath & "\" & CDATA & "\"
		
		Gatebmd.Show()
	End Sub
	
	''' <summary>
	''' The test variant here is Movereqtest.bmd; the suffix always goes before the extension, never
	''' after it.
	''' </summary>
	Private Sub menuMOVER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMOVER.Click
		Dim Moven As String = "Movereq.bmd"
		If ClientTestVersion = 1 Then Moven = "Movereqtest.bmd"
		
		Dim Movebmd As New ClientMover
		
		Movebmd.filename = Moven
		
		Movebmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Movebmd.Show()
	End Sub
	
	Private Sub menuCDIALOG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCDIALOG.Click
		Dim Dialogn As String = "Dialog.bmd"
		If ClientTestVersion = 1 Then Dialogn = "Dialogtest.bmd"
		
		Dim Dialogbmd As New ClientDialog
		
		
		Dialogbmd.filename = Dialogn
		
		Dialogbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Dialogbmd.Show()
	End Sub
	
	Private Sub menuCFILTER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCFILTER.Click
		Dim Filtern As String = "Filter.bmd"
		If ClientTestVersion = 1 Then Filtern = "Filtertest.bmd"
		
		Dim Filterbmd As New ClientFilter
		
		Filterbmd.filename = Filtern
		
		Filterbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Filterbmd.Show()
	End Sub
	
	''' <summary>
	''' FilterName.bmd opens in the same ClientFilter form as Filter.bmd; only the file name
	''' differs.
	''' </summary>
	Private Sub menuCFILTERNAME_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCFILTERNAME.Click
		Dim FilterNn As String = "FilterName.bmd"
		If ClientTestVersion = 1 Then FilterNn = "FilterNametest.bmd"
		
		Dim FilterNbmd As New ClientFilter
		
		FilterNbmd.filename = FilterNn
		
		FilterNbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		FilterNbmd.Show()
	End Sub
	
	Private Sub menuCITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCITEM.Click
		Dim ItemN As String = "Item.bmd"
		If ClientTestVersion = 1 Then ItemN = "Itemtest.bmd"
		
		Dim Itembmd As New ClientItem
		
		Itembmd.filename = ItemN
		
		Itembmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Itembmd.Show()
	End Sub
	
	''' <summary>
	''' Modal like the settings dialog, and disposed by hand for the same reason.
	''' </summary>
	Private Sub menuABOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuABOUT.Click
		Dim AboutForm As New About
		AboutForm.ShowDialog()
		AboutForm.Dispose()
	End Sub
	
	''' <summary>
	''' The Shop, EventBag and two MyGSFunDLL editors get no file name or path from this handler.
	''' Each click simply opens a new modeless instance.
	''' </summary>
	Private Sub menuSSHOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSSHOP.Click
		Dim Shop As New Shop
		Shop.Show()
	End Sub
	
	Private Sub menuEVENTBAG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEVENTBAG.Click
		Dim EventItemBag As New EventBag
		EventItemBag.Show()
	End Sub
	
	Private Sub menuMYGSFCMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMYGSFCMD.Click
		Dim CmdEditor As New MyGSFunDLLCmd
		CmdEditor.Show()
	End Sub
	
	Private Sub menuMYGSFWRP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMYGSFWRP.Click
		Dim WarpEditor As New MyGSFunDllWarp
		WarpEditor.Show()
	End Sub
	
	''' <summary>
	''' Makes sure HKLM\SOFTWARE\VeldaRen exists, then loads the shared settings from it. It first
	''' scans the subkey names of SOFTWARE for an exact match and creates the key only when none
	''' matched. It then reopens the key read-only to fetch each value.
	''' </summary>
	Private Sub CheckBaseReg()
		Dim RegKeyOut As Boolean
		
		regkey = Microsoft.Win32.Registry.LocalMachine
		' The key is opened for reading, which needs no rights to change HKLM; only creating a
		' missing subkey below does.
		regkey = regkey.OpenSubKey("SOFTWARE")
		Dim value() As String
		value = regkey.GetSubKeyNames()
		Dim x As Integer
		' UBound of an empty array is -1, so when SOFTWARE has no subkeys the loop body never runs
		' and RegKeyOut stays False.
		Dim ct As Integer = UBound(value)
		
		For x = 0 To ct
			' The loop keeps going after a match. RegKeyOut only ever changes from False to True.
			If value(x) = "VeldaRen" Then
				RegKeyOut = True
			End If
		Next x
		
		If RegKeyOut = False Then
			' CreateSubKey needs write access to HKLM and throws if the process lacks it. The
			' returned key is closed at once because only the key's existence matters at this
			' point.
			Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\VeldaRen").Close()
		End If
		
		' Closes the SOFTWARE handle before regkey is pointed at the VeldaRen key.
		regkey.Close()
		
		regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\VeldaRen")
		' The second GetValue argument is returned when the value is missing. On a freshly created
		' key, UserLang therefore becomes "kor", and ClientTest, GSKey and MKey become 0.
		ServerPath = CType(regkey.GetValue("Serverpath", ""), String)
		ClientPath = CType(regkey.GetValue("Clientpath", ""), String)
		UserLang = CType(regkey.GetValue("UserLang", "kor"), String)
		' With Option Strict Off, CType converts whatever is stored, such as a string "1", to
		' Integer. A stored value that cannot be converted raises an exception and stops the load.
		ClientTestVersion = CType(regkey.GetValue("ClientTest", 0), Integer)
		GSKey = CType(regkey.GetValue("GSKey", 0), Integer)
		MKey = CType(regkey.GetValue("MKey", 0), Integer)
		regkey.Close()
	End Sub
	
	''' <summary>
	''' Sets the title first, then loads the registry settings. Load finishes before the window
	''' appears, so the paths and flags are filled before any menu can be clicked.
	''' </summary>
	Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Text = Appname
		Call CheckBaseReg()
	End Sub
	
	''' <summary>
	''' monster.txt lives directly in the server data folder, with no language level.
	''' </summary>
	Private Sub menuSMON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSMON.Click
		Dim Monn As String = "monster.txt"
		Dim MonTxt As New ServerMonster
		
		MonTxt.filename = Monn
		
		MonTxt.filepath = ServerPath & "\" & SDATA & "\"
		
		MonTxt.Show()
	End Sub
	
	''' <summary>
	''' Only filepath is set here; ServerMSB gets no filename from this handler.
	''' </summary>
	Private Sub menuMSBMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuMSBMap.Click
		Dim MSBTxt As New ServerMSB
		
		MSBTxt.filepath = ServerPath & "\" & SDATA & "\"
		
		MSBTxt.Show()
	End Sub
	
	''' <summary>
	''' ClientSerial, GSEdit and ClientQuest are opened with nothing passed from this form.
	''' </summary>
	Private Sub menuCMAIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCMAIN.Click
		Dim ClientSerialForm As New ClientSerial
		ClientSerialForm.Show()
	End Sub
	
	Private Sub menuGSEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGSEdit.Click
		Dim GSEditor As New GSEdit
		GSEditor.Show()
	End Sub
	
	Private Sub menuCQUEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCQUEST.Click
		Dim QuestEditor As New ClientQuest
		QuestEditor.Show()
	End Sub
	
	''' <summary>
	''' Quest tables use one ServerQuest form for all five languages. The folder literal already
	''' includes its trailing backslash, so the path has the same shape as the item and skill paths.
	''' </summary>
	Private Sub menuTXTSQK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSQK.Click
		Dim Kquestn As String = "Quest(kor).txt"
		Dim KquestTxt As New ServerQuest
		
		KquestTxt.filename = Kquestn
		
		KquestTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\kor\"
		
		KquestTxt.Show()
	End Sub
	
	Private Sub menuTXTSQC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSQC.Click
		Dim Cquestn As String = "Quest(chs).txt"
		Dim CquestTxt As New ServerQuest
		
		CquestTxt.filename = Cquestn
		
		CquestTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\chs\"
		
		CquestTxt.Show()
	End Sub
	
	Private Sub menuTXTSQE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSQE.Click
		Dim Equestn As String = "Quest(eng).txt"
		Dim EquestTxt As New ServerQuest
		
		EquestTxt.filename = Equestn
		
		EquestTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\eng\"
		
		EquestTxt.Show()
	End Sub
	
	Private Sub menuTXTSQT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSQT.Click
		Dim Tquestn As String = "Quest(tai).txt"
		Dim TquestTxt As New ServerQuest
		
		TquestTxt.filename = Tquestn
		
		TquestTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\tai\"
		
		TquestTxt.Show()
	End Sub
	
	Private Sub menuTXTSQJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTXTSQJ.Click
		Dim Jquestn As String = "Quest(jap).txt"
		Dim JquestTxt As New ServerQuest
		
		JquestTxt.filename = Jquestn
		
		JquestTxt.filepath = ServerPath & "\" & SDATA & "\" & SLANG & "\jap\"
		
		JquestTxt.Show()
	End Sub
	
	Private Sub menuSGate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSGate.Click
		Dim Gaten As String = "gate.txt"
		Dim GateTxt As New ServerGate
		
		' Path is assigned before the name here, the reverse of the other handlers. The order has
		' no effect because both are set before Show.
		GateTxt.filepath = ServerPath & "\" & SDATA & "\"
		GateTxt.filename = Gaten
		
		GateTxt.Show()
	End Sub
	
	''' <summary>
	''' Clicking a link in RichTextBox1 passes its text to Process.Start, which opens it with the
	''' system's default handler for that kind of target.
	''' </summary>
	Private Sub RichTextBox1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
		System.Diagnostics.Process.Start(e.LinkText)
	End Sub
	
	
	''' <summary>
	''' Credits file, using the same test-name switch and localized client folder as the other .bmd
	''' entries.
	''' </summary>
	Private Sub menuCCREDIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCCREDIT.Click
		Dim Creditn As String = "Credit.bmd"
		If ClientTestVersion = 1 Then Creditn = "Credittest.bmd"
		
		Dim Creditbmd As New ClientCredit
		
		Creditbmd.filename = Creditn
		
		Creditbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		Creditbmd.Show()
	End Sub
	
	''' <summary>
	''' MonsterSkill.bmd becomes MonsterSkilltest.bmd when ClientTestVersion is 1.
	''' </summary>
	Private Sub menuCMOBSKILL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCMOBSKILL.Click
		Dim MobSkilln As String = "MonsterSkill.bmd"
		If ClientTestVersion = 1 Then MobSkilln = "MonsterSkilltest.bmd"
		
		Dim MobSkillbmd As New ClientMobSkill
		
		MobSkillbmd.filename = MobSkilln
		
		MobSkillbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		MobSkillbmd.Show()
	End Sub
	
	''' <summary>
	''' Set type and set option files open in separate forms, ClientItemType and ClientItemOption.
	''' Both read from the localized client folder.
	''' </summary>
	Private Sub menuCITEMTYPE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCITEMTYPE.Click
		Dim ItemSTn As String = "ItemSetType.bmd"
		If ClientTestVersion = 1 Then ItemSTn = "ItemSetTypetest.bmd"
		
		Dim ItemSTbmd As New ClientItemType
		
		ItemSTbmd.filename = ItemSTn
		
		ItemSTbmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		ItemSTbmd.Show()
	End Sub
	
	''' <summary>
	''' Last of the .bmd entries, and it follows the same pattern. When adding another one, keep the
	''' name switch on ClientTestVersion and the trailing backslash on filepath.
	''' </summary>
	Private Sub menuCITEMOPTION_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCITEMOPTION.Click
		Dim ItemSOn As String = "ItemSetOption.bmd"
		If ClientTestVersion = 1 Then ItemSOn = "ItemSetOptiontest.bmd"
		
		Dim ItemSObmd As New ClientItemOption
		
		ItemSObmd.filename = ItemSOn
		
		ItemSObmd.filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
		
		ItemSObmd.Show()
	End Sub
End Class
