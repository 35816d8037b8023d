''' <summary>
''' Lets a user view and edit the quests of one server quest text file, held in memory as the SQ
''' array. Load reads the file named by filepath and filename, parses it into SQ and fills QuestList
''' with one row per quest. Picking a row sets selectedquest and fills the general, param and
''' requirement fields, and two spinners choose which param or requirement is shown. Each edit
''' handler writes its field back into SQ at selectedquest and the current spinner index, updates
''' the matching list column where there is one, and sets hasupdates. btnSave and the Closing
''' handler encode SQ and write it back over the same file.
''' </summary>
Public Class ServerQuest
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub
#End Region


    ''' <summary>
    ''' Edit handlers set this, and showing a quest puts it back as it was. Only the Closing
    ''' handler reads it to ask.
    ''' </summary>
    Private hasupdates As Boolean = False
    ''' <summary>
    ''' Holds the quests, indexed by quest number. The 200 bound only sizes the array until Load
    ''' replaces it with whatever ParseServerQuest returns, and that upper bound then decides how
    ''' many rows the list gets.
    ''' </summary>
    Dim SQ(200) As Globals.SQuest
    ''' <summary>
    ''' Scratch reference shared by LoadQuestData, which builds each new row in it, and the
    ''' selection handler, which points it at the chosen row.
    ''' </summary>
    Dim ListItem As ListViewItem

    ''' <summary>
    ''' Index into SQ of the quest on screen; every edit handler writes through it, and it starts at
    ''' 0 before any row is picked.
    ''' </summary>
    Dim selectedquest As Integer = 0
    ''' <summary>
    ''' The caller must set both before the form loads. They are joined by plain concatenation, so
    ''' filepath has to end with its own directory separator.
    ''' </summary>
    Friend filename As String
    Friend filepath As String

    Private Sub ServerQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim arrinput() As String
        ' The wait cursor covers the read, the parse and the list fill, which all run on the UI
        ' thread before Load returns.
        Cursor.Current = Cursors.WaitCursor

        Me.Text = Globals.Appname & " - " & Me.filename
        arrinput = CommonFunctions.ReadTXTFile(Me.filepath & Me.filename)
        ' The parsed array replaces the initial 201-slot SQ outright, so its bounds, not the
        ' declaration, govern every later index.
        SQ = TXTFunctions.ParseServerQuest(arrinput)


        'populate list with quest stuff
        LoadQuestData()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' e.Cancel is never touched, so the form closes whether the user declines, the write fails or
    ''' it succeeds; only a successful write is reported.
    ''' </summary>
    Private Sub ServerQuest_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim arrinput() As String
        If hasupdates = True Then
            ' A True answer from PromptToSave leads to the write; any other answer lets the form
            ' close with the edits held in SQ unwritten.
            If CommonFunctions.PromptToSave() = True Then
                arrinput = TXTFunctions.EncodeServerQuest(SQ)
                If CommonFunctions.WriteTXTFile(Me.filepath & Me.filename, arrinput) Then
                    MsgBox(Me.filename & " Saved")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mono validates every field when the form closes (.NET only the active one), so this leaves
    ''' out the fields with nothing behind them: all of them when no quest is selected, and the
    ''' disabled params or requires of a quest that has none.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        ' The param and requirement Validated handlers do not check the selection and would write
        ' into SQ(selectedquest), so returning True here skips validation entirely.
        If QuestList.SelectedItems.Count = 0 Then Return True
        ' ValidationConstraints.Enabled limits validation to enabled controls, so the fields that
        ' LoadParam and LoadReq disabled raise no Validated event and store nothing.
        Return ValidateChildren(ValidationConstraints.Enabled)
    End Function

    Private Sub LoadQuestData()
        ' Builds one row per SQ element, from 0 to UBound. Subitem columns 1 to 5 hold type,
        ' params, requires, npc and name, and both the edit handlers and the selection handler
        ' address them by those numbers.
        For i As Integer = 0 To UBound(SQ)
            ListItem = New ListViewItem
            ' The row text is the array index itself, so the selection handler can map any row
            ' back to SQ by parsing it, whatever order the list shows.
            ListItem.Text = (i).ToString
            ListItem.SubItems.Add(SQ(i).type)
            ListItem.SubItems.Add(SQ(i).params)
            ListItem.SubItems.Add(SQ(i).requires)
            ListItem.SubItems.Add(SQ(i).npc)
            ListItem.SubItems.Add(SQ(i).name)
            QuestList.Items.Add(ListItem)
        Next
    End Sub

    ''' <summary>
    ''' Shows param idx of the selected quest, or disables every param field when the quest has
    ''' none. ParamNum.Maximum holds the param count minus one, so a count of 0 gives -1 and takes
    ''' the disabled branch; callers must set Maximum first.
    ''' </summary>
    Private Sub LoadParam(ByVal idx As Integer)
        If Me.ParamNum.Maximum < 0 Then
            'disable all params
            Me.ParamUnk1.Enabled = False
            Me.ParamItemType.Enabled = False
            Me.ParamItemNumber.Enabled = False
            Me.ParamItemOption.Enabled = False
            Me.ParamCompType.Enabled = False
            Me.ParamCompNumber.Enabled = False
            Me.ParamCompOption.Enabled = False
            Me.ParamMobMin.Enabled = False
            Me.ParamMobMax.Enabled = False
            Me.ParamDropProb.Enabled = False
            Me.ParamReqNum.Enabled = False
            Me.ParamIM.Enabled = False
            Me.ParamDM.Enabled = False
            Me.ParamEM.Enabled = False
            Me.ParamCM.Enabled = False
            Me.ParamDW.Enabled = False
            Me.ParamSM.Enabled = False
            Me.ParamDK.Enabled = False
            Me.ParamBK.Enabled = False
            Me.ParamFE.Enabled = False
            Me.ParamME.Enabled = False
            Me.ParamMG.Enabled = False
            Exit Sub
        End If
        ' Setting a NumericUpDown Maximum below its Minimum pulls Minimum down with it, so a quest
        ' with no params leaves Minimum at -1; this restores 0 for a quest that has params.
        Me.ParamNum.Minimum = 0
        ' After that drop, ParamNum.Value can still be -1 when the call comes from ValueChanged,
        ' so idx is raised to the first param.
        If idx < 0 Then idx = 0

        'enable all params
        Me.ParamUnk1.Enabled = True
        Me.ParamItemType.Enabled = True
        Me.ParamItemNumber.Enabled = True
        Me.ParamItemOption.Enabled = True
        Me.ParamCompType.Enabled = True
        Me.ParamCompNumber.Enabled = True
        Me.ParamCompOption.Enabled = True
        Me.ParamMobMin.Enabled = True
        Me.ParamMobMax.Enabled = True
        Me.ParamDropProb.Enabled = True
        Me.ParamReqNum.Enabled = True
        Me.ParamIM.Enabled = True
        Me.ParamDM.Enabled = True
        Me.ParamEM.Enabled = True
        Me.ParamCM.Enabled = True
        Me.ParamDW.Enabled = True
        Me.ParamSM.Enabled = True
        Me.ParamDK.Enabled = True
        Me.ParamBK.Enabled = True
        Me.ParamFE.Enabled = True
        Me.ParamME.Enabled = True
        Me.ParamMG.Enabled = True


        ' The spinner moves before any field is filled because the check box handlers fired below
        ' write into param(ParamNum.Value). If the value changes, ValueChanged runs LoadParam
        ' again with the same idx, and that inner call does not recurse because the value already
        ' matches.
        Me.ParamNum.Value = idx
        Me.ParamUnk1.Text = SQ(Me.selectedquest).param(idx).unk1.ToString
        Me.ParamItemType.Text = SQ(Me.selectedquest).param(idx).itemtype
        Me.ParamItemNumber.Text = SQ(Me.selectedquest).param(idx).itemnumber
        Me.ParamItemOption.Text = SQ(Me.selectedquest).param(idx).itemmod
        Me.ParamCompType.Text = SQ(Me.selectedquest).param(idx).comptype
        Me.ParamCompNumber.Text = SQ(Me.selectedquest).param(idx).compnumber
        Me.ParamCompOption.Text = SQ(Me.selectedquest).param(idx).compmod
        Me.ParamMobMin.Text = SQ(Me.selectedquest).param(idx).mobmin
        Me.ParamMobMax.Text = SQ(Me.selectedquest).param(idx).mobmax
        Me.ParamDropProb.Text = SQ(Me.selectedquest).param(idx).dropprob
        Me.ParamReqNum.Text = SQ(Me.selectedquest).param(idx).reqnumber
        Me.ParamIM.Text = SQ(Me.selectedquest).param(idx).startmsg
        Me.ParamDM.Text = SQ(Me.selectedquest).param(idx).duringmsg
        Me.ParamEM.Text = SQ(Me.selectedquest).param(idx).endmsg
        Me.ParamCM.Text = SQ(Me.selectedquest).param(idx).completemsg

        ' Setting Checked fires the CheckedChanged handlers, which write the same code back into
        ' SQ and set hasupdates. Each pair is a three-state code; for example, dwsm 2 clears DW
        ' and checks SM.
        Select Case SQ(Me.selectedquest).param(idx).dwsm
            Case 0
                Me.ParamDW.Checked = False
                Me.ParamSM.Checked = False
            Case 1
                Me.ParamDW.Checked = True
                Me.ParamSM.Checked = False
            Case 2
                Me.ParamDW.Checked = False
                Me.ParamSM.Checked = True
        End Select
        Select Case SQ(Me.selectedquest).param(idx).dkbk
            Case 0
                Me.ParamDK.Checked = False
                Me.ParamBK.Checked = False
            Case 1
                Me.ParamDK.Checked = True
                Me.ParamBK.Checked = False
            Case 2
                Me.ParamDK.Checked = False
                Me.ParamBK.Checked = True
        End Select
        Select Case SQ(Me.selectedquest).param(idx).eme
            Case 0
                Me.ParamFE.Checked = False
                Me.ParamME.Checked = False
            Case 1
                Me.ParamFE.Checked = True
                Me.ParamME.Checked = False
            Case 2
                Me.ParamFE.Checked = False
                Me.ParamME.Checked = True
        End Select
        Select Case SQ(Me.selectedquest).param(idx).mg
            Case 0
                Me.ParamMG.Checked = False
            Case 1
                Me.ParamMG.Checked = True
        End Select

    End Sub
    ''' <summary>
    ''' Counterpart of LoadParam for requirements. ReqNum.Maximum is the requirement count minus
    ''' one, -1 disables the fields, and the Minimum reset and index clamp undo the drop to -1 in
    ''' the same way.
    ''' </summary>
    Private Sub LoadReq(ByVal index As Integer)
        If Me.ReqNum.Maximum < 0 Then
            'disable all Reqs
            Me.ReqCond.Enabled = False
            Me.ReqMinLvl.Enabled = False
            Me.ReqMaxLvl.Enabled = False
            Me.ReqCType.Enabled = False
            Me.ReqZen.Enabled = False
            Me.ReqMsg.Enabled = False
            Exit Sub
        End If
        Me.ReqNum.Minimum = 0
        If index < 0 Then index = 0


        'enable all req
        Me.ReqCond.Enabled = True
        Me.ReqMinLvl.Enabled = True
        Me.ReqMaxLvl.Enabled = True
        Me.ReqCType.Enabled = True
        Me.ReqZen.Enabled = True
        Me.ReqMsg.Enabled = True

        ' If this changes the value, ValueChanged calls LoadReq again with the same index. Later
        ' edits are stored through ReqNum.Value, so it must match the requirement shown.
        Me.ReqNum.Value = index
        Me.ReqCond.Text = SQ(Me.selectedquest).require(index).reqnum
        Me.ReqCType.Text = SQ(Me.selectedquest).require(index).chartype
        Me.ReqMinLvl.Text = SQ(Me.selectedquest).require(index).minlvl
        Me.ReqMaxLvl.Text = SQ(Me.selectedquest).require(index).maxlvl
        Me.ReqZen.Text = SQ(Me.selectedquest).require(index).zen
        Me.ReqMsg.Text = SQ(Me.selectedquest).require(index).msgnum
    End Sub
    ''' <summary>
    ''' Fills the general fields of selectedquest. Setting the QName, QNPC and QType text raises
    ''' TextChanged, which copies the text into the list row and SQ and sets hasupdates. QNumParam
    ''' and QNumReq only act on Validated, so setting their values here writes nothing.
    ''' </summary>
    Private Sub LoadGen()
        Me.QNum.Text = Me.selectedquest
        Me.QNumParam.Value = SQ(Me.selectedquest).params
        Me.QNumReq.Value = SQ(Me.selectedquest).requires
        Me.QNPC.Text = SQ(Me.selectedquest).npc
        Me.QName.Text = SQ(Me.selectedquest).name
        Me.QType.Text = SQ(Me.selectedquest).type
    End Sub


    'Selection
    Private Sub QuestList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuestList.SelectedIndexChanged
        ' Clearing the selection also raises this event; with no row there is nothing to show, so
        ' the fields keep the last quest.
        If Me.QuestList.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ListItem = Me.QuestList.SelectedItems.Item(0)

        ' selectedquest is set before the spinner maxima change, because lowering a Maximum below
        ' the current Value clamps it and raises ValueChanged, whose LoadReq or LoadParam reads
        ' SQ(selectedquest). The maxima come from the list columns: requires 3 gives ReqNum 0 to
        ' 2, and params 0 gives -1, which disables the param fields.
        selectedquest = CType(ListItem.Text, Int32)
        'Update # of reqs we currently have
        Me.ReqNum.Maximum = CDbl(ListItem.SubItems.Item(3).Text) - 1

        'update the params
        Me.ParamNum.Maximum = CDbl(ListItem.SubItems.Item(2).Text) - 1


        'load data
        ' Showing the quest fires the edit handlers, so the flag is put back afterwards and viewing
        ' is not counted as a change.
        Dim savedupdates As Boolean = hasupdates
        ' LoadGen fills the general fields; LoadParam(0) and LoadReq(0) then show the first param
        ' and requirement, or disable those groups when their maximum is -1.
        LoadGen()
        LoadParam(0)
        LoadReq(0)
        hasupdates = savedupdates

    End Sub

    'Quests
    Private Sub ReqNum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqNum.ValueChanged
        ' The Decimal spinner value narrows to the Integer index by implicit conversion; stepping
        ' the spinner pages through the requirements.
        LoadReq(Me.ReqNum.Value)
    End Sub
    Private Sub ParamNum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamNum.ValueChanged
        LoadParam(Me.ParamNum.Value)
    End Sub
    Private Sub QName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QName.TextChanged
        ' The general handlers check for a selected row because they also write into that row's
        ' subitems.
        If Me.QuestList.SelectedItems.Count = 0 Then Exit Sub

        ' Column 5 of the row is the name, kept in step with SQ so the list shows the edit at
        ' once.
        Me.QuestList.SelectedItems(0).SubItems(5).Text = Me.QName.Text
        SQ(Me.selectedquest).name = Me.QName.Text
        hasupdates = True
    End Sub

    Private Sub QNPC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QNPC.TextChanged
        If Me.QuestList.SelectedItems.Count = 0 Then Exit Sub
        Me.QuestList.SelectedItems(0).SubItems(4).Text = Me.QNPC.Text
        ' Val reads the leading number of the text, so "12ab" stores 12 and an empty box stores 0,
        ' while list column 4 keeps the raw text.
        SQ(Me.selectedquest).npc = Val(Me.QNPC.Text)
        hasupdates = True
    End Sub

    Private Sub QType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QType.TextChanged
        If Me.QuestList.SelectedItems.Count = 0 Then Exit Sub
        Me.QuestList.SelectedItems(0).SubItems(1).Text = Me.QType.Text
        ' Same conversion as the NPC field; column 1 holds the type.
        SQ(Me.selectedquest).type = Val(Me.QType.Text)
        hasupdates = True
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the count spinner, not on every change, so the count, list column 2,
    ''' the ParamNum range and the shown param update together once. A new count of 0 sets Maximum
    ''' to -1 and LoadParam(0) disables the param fields; a count of 4 allows 0 to 3 and shows param
    ''' 0.
    ''' </summary>
    Private Sub QNumParam_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles QNumParam.Validated
        If Me.QuestList.SelectedItems.Count = 0 Then Exit Sub
        Me.QuestList.SelectedItems(0).SubItems(2).Text = CType(Me.QNumParam.Value, String)
        SQ(Me.selectedquest).params = Me.QNumParam.Value
        Me.ParamNum.Maximum = Me.QNumParam.Value - 1
        LoadParam(0)
        hasupdates = True
    End Sub

    ''' <summary>
    ''' Same as for params, on column 3: a requirement count of 2 lets ReqNum run from 0 to 1, and
    ''' LoadReq(0) shows the first.
    ''' </summary>
    Private Sub QNumReq_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles QNumReq.Validated
        If Me.QuestList.SelectedItems.Count = 0 Then Exit Sub
        Me.QuestList.SelectedItems(0).SubItems(3).Text = CType(Me.QNumReq.Value, String)
        SQ(Me.selectedquest).requires = Me.QNumReq.Value
        Me.ReqNum.Maximum = Me.QNumReq.Value - 1
        LoadReq(0)
        hasupdates = True
    End Sub

    'Params
    Private Sub ParamDW_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamDW.CheckedChanged
        'DW/SM has 3 posible states
        'Checked = 1 and opposite is 2
        'Unchecked and Opposite is checked, Value = 2
        'Unchecked and opposite is unchecked, Value = 0
        If Me.ParamDW.Checked = True Then
            ' Checking DW stores 1 and clears SM. That fires the SM handler, which finds SM clear
            ' and DW checked, writes nothing and leaves the 1 in place.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dwsm = 1
            Me.ParamSM.Checked = False
        End If
        ' When DW is cleared while SM is checked, neither branch writes, and dwsm keeps the 2 that
        ' the SM handler stored.
        If Me.ParamDW.Checked = False And Me.ParamSM.Checked = False Then
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dwsm = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamSM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamSM.CheckedChanged
        'DW/SM has 3 posible states
        'Checked = 2 and opposite is 1
        'Unchecked and Opposite is checked, Value = 1
        'Unchecked and opposite is unchecked, Value = 0
        If Me.ParamSM.Checked = True Then
            ' Mirror of the DW handler: checking SM stores 2, and the DW handler raised by
            ' clearing DW leaves that 2 untouched.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dwsm = 2
            Me.ParamDW.Checked = False
        End If
        If Me.ParamDW.Checked = False And Me.ParamSM.Checked = False Then
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dwsm = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamDK_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamDK.CheckedChanged
        'BK/DK has 3 posible states
        'Checked = 1 and opposite is 2
        'Unchecked and Opposite is checked, Value = 2
        'Unchecked and opposite is unchecked, Value = 0
        If Me.ParamDK.Checked = True Then
            ' Same exclusive pairing on dkbk: checking DK stores 1, and the BK handler fired by
            ' clearing BK leaves the code unchanged.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dkbk = 1
            Me.ParamBK.Checked = False
        End If
        If Me.ParamDK.Checked = False And Me.ParamBK.Checked = False Then
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dkbk = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamBK_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamBK.CheckedChanged
        'BK/DK has 3 posible states
        'Checked = 2 and opposite is 1
        'Unchecked and Opposite is checked, Value = 1
        'Unchecked and opposite is unchecked, Value = 0
        If Me.ParamBK.Checked = True Then
            ' Checking BK stores 2; the DK handler raised next finds DK clear and BK checked, so
            ' it keeps 2.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dkbk = 2
            Me.ParamDK.Checked = False
        End If
        If Me.ParamDK.Checked = False And Me.ParamBK.Checked = False Then
            SQ(Me.selectedquest).param(Me.ParamNum.Value).dkbk = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamFE_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamFE.CheckedChanged
        'FE/ME has 3 posible states
        'Checked = 1 and opposite is 2
        'Unchecked and Opposite is checked, Value = 2
        'Unchecked and opposite is unchecked, Value = 0
        If Me.ParamFE.Checked = True Then
            ' eme follows the same scheme: 1 for FE, 2 for ME, and 0 when both are clear.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).eme = 1
            Me.ParamME.Checked = False
        End If
        If Me.ParamFE.Checked = False And Me.ParamME.Checked = False Then
            SQ(Me.selectedquest).param(Me.ParamNum.Value).eme = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamME_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamME.CheckedChanged
        'FE/ME has 3 posible states
        'Checked = 2 and opposite is 1
        'Unchecked and Opposite is checked, Value = 1
        'Unchecked and opposite is unchecked, Value = 0
        If Me.ParamME.Checked = True Then
            ' Checking ME stores 2, and clearing FE runs the FE handler without overwriting it.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).eme = 2
            Me.ParamFE.Checked = False
        End If
        If Me.ParamFE.Checked = False And Me.ParamME.Checked = False Then
            SQ(Me.selectedquest).param(Me.ParamNum.Value).eme = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamMG_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamMG.CheckedChanged
        'MG has 2 posible states
        'Checked = 1
        'Unchecked = 0
        If Me.ParamMG.Checked = True Then
            ' mg has no partner box and is written on every change, so it always matches the box.
            SQ(Me.selectedquest).param(Me.ParamNum.Value).mg = 1
        Else
            SQ(Me.selectedquest).param(Me.ParamNum.Value).mg = 0
        End If
        hasupdates = True
    End Sub

    Private Sub ParamCM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamCM.Validated
        ' Validated fires when focus leaves the box, so the text is stored once per edit into the
        ' param ParamNum shows, with Val turning text into its leading number or 0. The param
        ' boxes below follow the same pattern, each writing its own field.
        SQ(Me.selectedquest).param(Me.ParamNum.Value).completemsg = Val(Me.ParamCM.Text)
        hasupdates = True
    End Sub

    Private Sub ParamDM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamDM.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).duringmsg = Val(Me.ParamDM.Text)
        hasupdates = True
    End Sub

    Private Sub ParamEM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamEM.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).endmsg = Val(Me.ParamEM.Text)
        hasupdates = True
    End Sub

    Private Sub ParamIM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamIM.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).startmsg = Val(Me.ParamIM.Text)
        hasupdates = True
    End Sub

    Private Sub ParamItemNumber_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamItemNumber.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).itemnumber = Val(Me.ParamItemNumber.Text)
        hasupdates = True
    End Sub

    Private Sub ParamItemOption_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamItemOption.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).itemmod = Val(Me.ParamItemOption.Text)
        hasupdates = True
    End Sub

    Private Sub ParamItemType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamItemType.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).itemtype = Val(Me.ParamItemType.Text)
        hasupdates = True
    End Sub

    Private Sub ParamCompNumber_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamCompNumber.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).compnumber = Val(Me.ParamCompNumber.Text)
        hasupdates = True
    End Sub

    Private Sub ParamCompOption_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamCompOption.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).compmod = Val(Me.ParamCompOption.Text)
        hasupdates = True
    End Sub

    Private Sub ParamCompType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamCompType.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).comptype = Val(Me.ParamCompType.Text)
        hasupdates = True
    End Sub

    Private Sub ParamMobMin_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamMobMin.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).mobmin = Val(Me.ParamMobMin.Text)
        hasupdates = True
    End Sub

    Private Sub ParamMobMax_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamMobMax.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).mobmax = Val(Me.ParamMobMax.Text)
        hasupdates = True
    End Sub

    Private Sub ParamDropProb_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamDropProb.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).dropprob = Val(Me.ParamDropProb.Text)
        hasupdates = True
    End Sub

    Private Sub ParamReqNum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamReqNum.Validated
        SQ(Me.selectedquest).param(Me.ParamNum.Value).reqnumber = Val(Me.ParamReqNum.Text)
        hasupdates = True
    End Sub

    Private Sub ParamUnk1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParamUnk1.Validated
        ' unk1 is displayed with ToString in LoadParam but stored through Val like the other
        ' params.
        SQ(Me.selectedquest).param(Me.ParamNum.Value).unk1 = Val(Me.ParamUnk1.Text)
        hasupdates = True
    End Sub

    'Reqs
    Private Sub ReqCond_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqCond.Validated
        ' Requirement boxes store into require(ReqNum.Value), the entry LoadReq last showed;
        ' ReqCond edits the reqnum field.
        SQ(Me.selectedquest).require(Me.ReqNum.Value).reqnum = Val(Me.ReqCond.Text)
        hasupdates = True
    End Sub

    Private Sub ReqCType_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqCType.Validated
        SQ(Me.selectedquest).require(Me.ReqNum.Value).chartype = Val(Me.ReqCType.Text)
        hasupdates = True
    End Sub

    Private Sub ReqMaxLvl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqMaxLvl.Validated
        SQ(Me.selectedquest).require(Me.ReqNum.Value).maxlvl = Val(Me.ReqMaxLvl.Text)
        hasupdates = True
    End Sub

    Private Sub ReqMinLvl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqMinLvl.Validated
        SQ(Me.selectedquest).require(Me.ReqNum.Value).minlvl = Val(Me.ReqMinLvl.Text)
        hasupdates = True
    End Sub

    Private Sub ReqMsg_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqMsg.Validated
        SQ(Me.selectedquest).require(Me.ReqNum.Value).msgnum = Val(Me.ReqMsg.Text)
        hasupdates = True
    End Sub


    Private Sub ReqZen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReqZen.Validated
        SQ(Me.selectedquest).require(Me.ReqNum.Value).zen = Val(Me.ReqZen.Text)
        hasupdates = True
    End Sub


    ''' <summary>
    ''' Writes without asking, whether or not anything changed, encoding all of SQ into the file
    ''' read at Load.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim arrinput() As String
        arrinput = TXTFunctions.EncodeServerQuest(SQ)
        If CommonFunctions.WriteTXTFile(Me.filepath & Me.filename, arrinput) Then
            MsgBox(Me.filename & " Saved")
            ' The flag is cleared only after a successful write, so the Closing handler raised
            ' below does not offer to save again.
            hasupdates = False
        End If
        ' Close raises the Closing handler, which asks again if the write failed or if a field
        ' validated on closing (Mono validates them all) set the flag once more.
        Me.Close()
    End Sub


End Class
