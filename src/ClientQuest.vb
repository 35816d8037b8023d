Option Strict Off

''' <summary>
''' Editor form for Quest.bmd, 680-byte quests, each with 16 rewards and 16 requirements. The upper
''' grid lists the quests; the two lower grids show the rewards and requirements of the quest
''' selected there. frmMain gives it no file: Load opens Quest.bmd, or Questtest.bmd for a test
''' client, in ClientPath\CDATA\CLOCAL\ as the other client table handlers do.
''' </summary>
Public Class ClientQuest
    ''' <summary>
    ''' Load sets both fields itself, so any values a caller assigns before Show are overwritten.
    ''' </summary>
    Friend filename As String, filepath As String
    ''' <summary>
    ''' Stays Nothing after a failed parse; Closing then skips the save prompt.
    ''' </summary>
    Friend records() As CQuest
    ''' <summary>
    ''' Holds one row per quest; the two grid data objects below hold one quest's 16 rewards and 16
    ''' requirements.
    ''' </summary>
    Dim m_Cquestfile As New CQuestFileGridData
    Dim m_Crewardfile As New CQuestRewardGridData
    Dim m_Crequirefile As New CQuestRequireGridData
    ''' <summary>
    ''' The quest whose rewards and requirements the lower grids show.
    ''' </summary>
    Dim quest As Integer

    ''' <summary>
    ''' The order matters: the lower grids are bound to quest 0 first, matching the initial value of
    ''' quest, and the quest grid is bound last.
    ''' </summary>
    Private Sub ClientQuest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filename = "Quest.bmd"
        ' Only the value 1 selects the test file; any other value keeps Quest.bmd.
        If ClientTestVersion = 1 Then filename = "Questtest.bmd"
        ' The trailing backslash is needed because ReadTable receives filepath & filename joined
        ' with no separator.
        filepath = ClientPath & "\" & CDATA & "\" & CLOCAL & "\"
        Me.Text = Appname & " - " & filename
        ' The 680 given here must match the 680 passed to SaveTable on save.
        records = BMDFuntions.ParseQuestBMD(ReadTable(filepath & filename, 680))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        ' The lower grids show quest 0, where the field quest starts, before the quest grid is bound.
        m_Crewardfile.Bind(DataGrid2, records(0).param, "unk1", "unk2", "itemtype", "itemnum", "itemmod",
            "itemqty", "requirenum", "dwsm", "dkbk", "eme", "mg", "dl", "startmsg", "duringmsg",
            "endmsg", "completemsg")
        ' Bound to the requirement array of quest 0, just as the reward grid is bound to its param
        ' array.
        m_Crequirefile.Bind(DataGrid3, records(0).require, "unk1", "unk2", "unk3", "number", "chartype",
            "minlevel", "maxlevel", "unk4", "zen", "msgnum")
        ' The names are properties of CQuestFileRow.
        m_Cquestfile.Bind(DataGrid1, records, "params", "unk1", "requires", "unk2", "npc", "name", "unk3")
    End Sub

    ''' <summary>
    ''' On a move to another quest, the lower grids take its rewards and requirements.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        ' CurrentCellChanged also fires when only the column changes, so a move from row 0 column
        ' 1 to row 0 column 3 exits here, while a move to row 5 goes on to store quest 0 and then
        ' show quest 5.
        If DataGrid1.CurrentRowIndex = quest Then Exit Sub
        ' Must run before quest is reassigned, because KeepQuest writes into the arrays of
        ' m_Cquestfile(quest); after the assignment it would copy the old quest's rows into the
        ' new one.
        KeepQuest()
        quest = DataGrid1.CurrentRowIndex
        ' Fixed at indexes 0 to 15, so each lower grid must hold 16 rows and each quest's param
        ' and require arrays at least 16 items, or the indexing throws.
        For i As Integer = 0 To 15
            ' Swaps the record behind each existing row rather than rebinding, so the grids keep
            ' their 16 rows and their columns.
            m_Crewardfile(i).Record = m_Cquestfile(quest).Record.param(i)
            m_Crequirefile(i).Record = m_Cquestfile(quest).Record.require(i)
        Next
        ' Without these calls the grids would keep showing the previous quest's values.
        m_Crewardfile.ResetBindings()
        m_Crequirefile.ResetBindings()
    End Sub

    ''' <summary>
    ''' Copies the lower grids' rows back into the arrays of the quest they show, which the quest's
    ''' row shares with them.
    ''' </summary>
    Private Sub KeepQuest()
        ' CopyTo writes the rows from index 0 onward and throws if the target array is shorter
        ' than Records.
        m_Crewardfile.Records.CopyTo(m_Cquestfile(quest).Record.param, 0)
        m_Crequirefile.Records.CopyTo(m_Cquestfile(quest).Record.require, 0)
    End Sub

    Private Sub ClientQuest_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Or evaluates all three flags, and any one of them set is enough to ask about saving.
        If records IsNot Nothing AndAlso (m_Cquestfile.HasUpdates Or m_Crewardfile.HasUpdates Or m_Crequirefile.HasUpdates) AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' All three flags are cleared, so a later close does not ask again about edits made in any
        ' of the grids.
        m_Cquestfile.HasUpdates = False : m_Crewardfile.HasUpdates = False : m_Crequirefile.HasUpdates = False
        ' Brings the shown quest's latest reward and requirement edits into its arrays before
        ' encoding; without it, those edits could be left out of the file.
        KeepQuest()
        ' Only the quest grid's Records are encoded, so rewards and requirements reach the file
        ' only through each quest's param and require arrays.
        SaveTable(filepath, filename, BMDFuntions.EncodeQuestBMD(m_Cquestfile.Records), 680, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientQuest: the quests, and the rewards and requirements of one quest.
''' </summary>
Public Class CQuestFileGridData
    Inherits TableGridData(Of CQuest, CQuestFileRow)
End Class

''' <summary>
''' Holds the 16 rewards of the quest currently shown, swapped by DataGrid1_CurrentCellChanged.
''' </summary>
Public Class CQuestRewardGridData
    Inherits TableGridData(Of CQuestParams, CQuestRewardRow)
End Class

''' <summary>
''' Holds the 16 requirements of the quest currently shown, swapped in the same way.
''' </summary>
Public Class CQuestRequireGridData
    Inherits TableGridData(Of CQuestRequires, CQuestRequireRow)
End Class

''' <summary>
''' Each property passes straight through to the field of the same name on m_MyData; its type sets
''' what a cell can hold, Byte 0 to 255 and Short -32768 to 32767.
''' </summary>
Public Class CQuestFileRow
    Inherits TableRow(Of CQuest)
    Public Property params() As Byte
        Get
            Return m_MyData.params
        End Get
        Set(ByVal Value As Byte)
            m_MyData.params = Value
        End Set
    End Property
    Public Property unk1() As Byte
        Get
            Return m_MyData.unk1
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk1 = Value
        End Set
    End Property
    Public Property requires() As Byte
        Get
            Return m_MyData.requires
        End Get
        Set(ByVal Value As Byte)
            m_MyData.requires = Value
        End Set
    End Property
    Public Property unk2() As Byte
        Get
            Return m_MyData.unk2
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk2 = Value
        End Set
    End Property
    Public Property npc() As Byte
        Get
            Return m_MyData.npc
        End Get
        Set(ByVal Value As Byte)
            m_MyData.npc = Value
        End Set
    End Property
    Public Property name() As String
        Get
            Return m_MyData.name
        End Get
        Set(ByVal Value As String)
            m_MyData.name = Value
        End Set
    End Property
    Public Property unk3() As Short
        Get
            Return m_MyData.unk3
        End Get
        Set(ByVal Value As Short)
            m_MyData.unk3 = Value
        End Set
    End Property
End Class

''' <summary>
''' Rows of the reward grid; edits change the CQuestParams the row wraps, and KeepQuest copies them
''' back into the quest's param array.
''' </summary>
Public Class CQuestRewardRow
    Inherits TableRow(Of CQuestParams)
    Public Property unk1() As Byte
        Get
            Return m_MyData.unk1
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk1 = Value
        End Set
    End Property
    Public Property unk2() As Byte
        Get
            Return m_MyData.unk2
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk2 = Value
        End Set
    End Property
    Public Property itemtype() As Byte
        Get
            Return m_MyData.itemtype
        End Get
        Set(ByVal Value As Byte)
            m_MyData.itemtype = Value
        End Set
    End Property
    Public Property itemnum() As Byte
        Get
            Return m_MyData.itemnum
        End Get
        Set(ByVal Value As Byte)
            m_MyData.itemnum = Value
        End Set
    End Property
    Public Property itemmod() As Byte
        Get
            Return m_MyData.itemmod
        End Get
        Set(ByVal Value As Byte)
            m_MyData.itemmod = Value
        End Set
    End Property
    Public Property itemqty() As Byte
        Get
            Return m_MyData.itemqty
        End Get
        Set(ByVal Value As Byte)
            m_MyData.itemqty = Value
        End Set
    End Property
    Public Property requirenum() As Byte
        Get
            Return m_MyData.requirenum
        End Get
        Set(ByVal Value As Byte)
            m_MyData.requirenum = Value
        End Set
    End Property
    Public Property dwsm() As Byte
        Get
            Return m_MyData.dwsm
        End Get
        Set(ByVal Value As Byte)
            m_MyData.dwsm = Value
        End Set
    End Property
    Public Property dkbk() As Byte
        Get
            Return m_MyData.dkbk
        End Get
        Set(ByVal Value As Byte)
            m_MyData.dkbk = Value
        End Set
    End Property
    Public Property eme() As Byte
        Get
            Return m_MyData.eme
        End Get
        Set(ByVal Value As Byte)
            m_MyData.eme = Value
        End Set
    End Property
    Public Property mg() As Byte
        Get
            Return m_MyData.mg
        End Get
        Set(ByVal Value As Byte)
            m_MyData.mg = Value
        End Set
    End Property
    Public Property dl() As Byte
        Get
            Return m_MyData.dl
        End Get
        Set(ByVal Value As Byte)
            m_MyData.dl = Value
        End Set
    End Property
    Public Property startmsg() As Short
        Get
            Return m_MyData.startmsg
        End Get
        Set(ByVal Value As Short)
            m_MyData.startmsg = Value
        End Set
    End Property
    Public Property duringmsg() As Short
        Get
            Return m_MyData.duringmsg
        End Get
        Set(ByVal Value As Short)
            m_MyData.duringmsg = Value
        End Set
    End Property
    Public Property endmsg() As Short
        Get
            Return m_MyData.endmsg
        End Get
        Set(ByVal Value As Short)
            m_MyData.endmsg = Value
        End Set
    End Property
    Public Property completemsg() As Short
        Get
            Return m_MyData.completemsg
        End Get
        Set(ByVal Value As Short)
            m_MyData.completemsg = Value
        End Set
    End Property
End Class

''' <summary>
''' Rows of the requirement grid; edits change the wrapped CQuestRequires, and KeepQuest copies them
''' back into the quest's require array.
''' </summary>
Public Class CQuestRequireRow
    Inherits TableRow(Of CQuestRequires)
    Public Property unk1() As Byte
        Get
            Return m_MyData.unk1
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk1 = Value
        End Set
    End Property
    Public Property unk2() As Byte
        Get
            Return m_MyData.unk2
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk2 = Value
        End Set
    End Property
    Public Property unk3() As Byte
        Get
            Return m_MyData.unk3
        End Get
        Set(ByVal Value As Byte)
            m_MyData.unk3 = Value
        End Set
    End Property
    Public Property number() As Byte
        Get
            Return m_MyData.number
        End Get
        Set(ByVal Value As Byte)
            m_MyData.number = Value
        End Set
    End Property
    Public Property chartype() As Short
        Get
            Return m_MyData.chartype
        End Get
        Set(ByVal Value As Short)
            m_MyData.chartype = Value
        End Set
    End Property
    Public Property minlevel() As Short
        Get
            Return m_MyData.minlevel
        End Get
        Set(ByVal Value As Short)
            m_MyData.minlevel = Value
        End Set
    End Property
    Public Property maxlevel() As Short
        Get
            Return m_MyData.maxlevel
        End Get
        Set(ByVal Value As Short)
            m_MyData.maxlevel = Value
        End Set
    End Property
    Public Property unk4() As Integer
        Get
            Return m_MyData.unk4
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk4 = Value
        End Set
    End Property
    Public Property zen() As Integer
        Get
            Return m_MyData.zen
        End Get
        Set(ByVal Value As Integer)
            m_MyData.zen = Value
        End Set
    End Property
    Public Property msgnum() As Short
        Get
            Return m_MyData.msgnum
        End Get
        Set(ByVal Value As Short)
            m_MyData.msgnum = Value
        End Set
    End Property
End Class
