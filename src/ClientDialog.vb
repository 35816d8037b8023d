Option Strict Off

''' <summary>
''' Editor form for Dialog.bmd, 1024-byte records of a message, Subevents, ten events, ten
''' conditions and ten subtexts. Set filepath and filename before Show, because Load reads the file
''' from them.
''' </summary>
Public Class ClientDialog
    ''' <summary>
    ''' Load joins these by plain concatenation, so filepath must already end with its separator.
    ''' SaveTable takes them as two separate arguments instead.
    ''' </summary>
    Friend filename As String, filepath As String
    ''' <summary>
    ''' Stays Nothing when the parse fails, and Closing tests that to skip the save prompt.
    ''' Otherwise it is the array handed to Bind.
    ''' </summary>
    Friend records() As CDialog
    ''' <summary>
    ''' Created with the form, so it exists even when Load exits early. Save encodes its Records and
    ''' Closing reads its HasUpdates; neither reads the records field directly.
    ''' </summary>
    Dim m_Cdialogfile As New CDialogFileGridData

    ''' <summary>
    ''' Order matters here: the title and the parse both need filename and filepath, and Bind must
    ''' not run on a failed parse.
    ''' </summary>
    Private Sub ClientDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title shows only the file name; the folder in filepath is left out.
        Me.Text = Appname & " - " & filename
        ' The 1024 here is the record size also passed to SaveTable in btnSave_Click, so the two
        ' must change together.
        records = BMDFuntions.ParseDialogBMD(ReadTable(filepath & filename, 1024))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        ' Each string names a CDialogFileRow property below, in the order the class declares them:
        ' ID, Message, Subevents, then Event1 to Event10, Cond1 to Cond10 and subtext1 to
        ' subtext10, 33 columns in all. Renaming a property means changing its string here too.
        m_Cdialogfile.Bind(DataGrid1, records, "ID", "Message", "Subevents", "Event1", "Event2", "Event3",
            "Event4", "Event5", "Event6", "Event7", "Event8", "Event9", "Event10", "Cond1", "Cond2",
            "Cond3", "Cond4", "Cond5", "Cond6", "Cond7", "Cond8", "Cond9", "Cond10", "subtext1",
            "subtext2", "subtext3", "subtext4", "subtext5", "subtext6", "subtext7", "subtext8",
            "subtext9", "subtext10")
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one Load triggers after a failed parse, which is why the
    ''' handler checks records first.
    ''' </summary>
    Private Sub ClientDialog_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' AndAlso short-circuits, so PromptToSave is asked only when the file loaded and the grid
        ' has edits. When it returns True, the click handler is called directly to save. The close
        ' is not cancelled either way.
        If records IsNot Nothing AndAlso m_Cdialogfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Also called from Closing, which passes its CancelEventArgs on as the EventArgs.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Cleared before writing so that a later close does not prompt again for the same edits.
        m_Cdialogfile.HasUpdates = False
        ' The grid data's Records are encoded, not the records field. The last argument is False
        ' here, as in Credit and Gate. Filter and Item, whose files the summaries give 4 checksum
        ' bytes, pass True.
        SaveTable(filepath, filename, BMDFuntions.EncodeDialogBMD(m_Cdialogfile.Records), 1024, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientDialog.
''' </summary>
Public Class CDialogFileGridData
    Inherits TableGridData(Of CDialog, CDialogFileRow)
End Class

''' <summary>
''' Every property here reads and writes the matching field of m_MyData, inherited from TableRow(Of
''' CDialog), with no checking or conversion.
''' </summary>
Public Class CDialogFileRow
    Inherits TableRow(Of CDialog)
    ''' <summary>
    ''' The ID setter changes only the record's field; nothing here keeps IDs unique or in sequence.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    ''' <summary>
    ''' Any string the grid sets is stored as is; no length limit for the 1024-byte record is
    ''' checked here.
    ''' </summary>
    Public Property Message() As String
        Get
            Return m_MyData.Message
        End Get
        Set(ByVal Value As String)
            m_MyData.Message = Value
        End Set
    End Property
    Public Property Subevents() As Integer
        Get
            Return m_MyData.Subevents
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Subevents = Value
        End Set
    End Property
    ''' <summary>
    ''' Event1 to Event10, and then Cond1 to Cond10, follow one pattern: each property maps to the
    ''' field of the same name.
    ''' </summary>
    Public Property Event1() As Integer
        Get
            Return m_MyData.Event1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event1 = Value
        End Set
    End Property
    Public Property Event2() As Integer
        Get
            Return m_MyData.Event2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event2 = Value
        End Set
    End Property
    Public Property Event3() As Integer
        Get
            Return m_MyData.Event3
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event3 = Value
        End Set
    End Property
    Public Property Event4() As Integer
        Get
            Return m_MyData.Event4
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event4 = Value
        End Set
    End Property
    Public Property Event5() As Integer
        Get
            Return m_MyData.Event5
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event5 = Value
        End Set
    End Property
    Public Property Event6() As Integer
        Get
            Return m_MyData.Event6
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event6 = Value
        End Set
    End Property
    Public Property Event7() As Integer
        Get
            Return m_MyData.Event7
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event7 = Value
        End Set
    End Property
    Public Property Event8() As Integer
        Get
            Return m_MyData.Event8
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event8 = Value
        End Set
    End Property
    Public Property Event9() As Integer
        Get
            Return m_MyData.Event9
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event9 = Value
        End Set
    End Property
    Public Property Event10() As Integer
        Get
            Return m_MyData.Event10
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Event10 = Value
        End Set
    End Property
    Public Property Cond1() As Integer
        Get
            Return m_MyData.Cond1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond1 = Value
        End Set
    End Property
    Public Property Cond2() As Integer
        Get
            Return m_MyData.Cond2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond2 = Value
        End Set
    End Property
    Public Property Cond3() As Integer
        Get
            Return m_MyData.Cond3
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond3 = Value
        End Set
    End Property
    Public Property Cond4() As Integer
        Get
            Return m_MyData.Cond4
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond4 = Value
        End Set
    End Property
    Public Property Cond5() As Integer
        Get
            Return m_MyData.Cond5
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond5 = Value
        End Set
    End Property
    Public Property Cond6() As Integer
        Get
            Return m_MyData.Cond6
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond6 = Value
        End Set
    End Property
    Public Property Cond7() As Integer
        Get
            Return m_MyData.Cond7
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond7 = Value
        End Set
    End Property
    Public Property Cond8() As Integer
        Get
            Return m_MyData.Cond8
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond8 = Value
        End Set
    End Property
    Public Property Cond9() As Integer
        Get
            Return m_MyData.Cond9
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond9 = Value
        End Set
    End Property
    Public Property Cond10() As Integer
        Get
            Return m_MyData.Cond10
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cond10 = Value
        End Set
    End Property
    ''' <summary>
    ''' The ten subtext properties, like Message, pass strings through unchecked.
    ''' </summary>
    Public Property subtext1() As String
        Get
            Return m_MyData.subtext1
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext1 = Value
        End Set
    End Property
    Public Property subtext2() As String
        Get
            Return m_MyData.subtext2
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext2 = Value
        End Set
    End Property
    Public Property subtext3() As String
        Get
            Return m_MyData.subtext3
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext3 = Value
        End Set
    End Property
    Public Property subtext4() As String
        Get
            Return m_MyData.subtext4
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext4 = Value
        End Set
    End Property
    Public Property subtext5() As String
        Get
            Return m_MyData.subtext5
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext5 = Value
        End Set
    End Property
    Public Property subtext6() As String
        Get
            Return m_MyData.subtext6
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext6 = Value
        End Set
    End Property
    Public Property subtext7() As String
        Get
            Return m_MyData.subtext7
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext7 = Value
        End Set
    End Property
    Public Property subtext8() As String
        Get
            Return m_MyData.subtext8
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext8 = Value
        End Set
    End Property
    Public Property subtext9() As String
        Get
            Return m_MyData.subtext9
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext9 = Value
        End Set
    End Property
    Public Property subtext10() As String
        Get
            Return m_MyData.subtext10
        End Get
        Set(ByVal Value As String)
            m_MyData.subtext10 = Value
        End Set
    End Property
End Class
