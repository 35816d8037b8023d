Option Strict Off

''' <summary>
''' Editor form for MonsterSkill.bmd, 28-byte records of a monster ID and six skills. Set filepath
''' and filename before Show, because Load reads the file from them.
''' </summary>
Public Class ClientMobSkill
    ''' <summary>
    ''' Load joins these as filepath &amp; filename, so filepath must end with its path separator,
    ''' while SaveTable is given the two parts separately.
    ''' </summary>
    Friend filename As String, filepath As String
    ''' <summary>
    ''' Stays Nothing when the parse fails, and Closing checks it so that a form closed during Load
    ''' never offers to save.
    ''' </summary>
    Friend records() As CMobSkill
    ''' <summary>
    ''' Its HasUpdates flag decides whether Closing asks to save, and its Records, not the records
    ''' field, are what btnSave_Click encodes.
    ''' </summary>
    Dim m_Cmobskillfile As New CMobSkillFileGridData

    Private Sub ClientMobSkill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        ' The 28 passed here must match the 28 that btnSave_Click passes to SaveTable, since both
        ' describe the same record size.
        records = BMDFuntions.ParseMobSkillBMD(ReadTable(filepath & filename, 28))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        ' Each name passed to Bind is a property of CMobSkillFileRow; a name with no matching
        ' property there would have no row member behind it.
        m_Cmobskillfile.Bind(DataGrid1, records, "ID", "ASkill", "BSkill", "CSkill", "DSkill", "ESkill", "FSkill")
    End Sub

    Private Sub ClientMobSkill_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' AndAlso stops at the first false test, so the user is asked only when a table was loaded
        ' and has edits, and the save runs only if PromptToSave returns True.
        If records IsNot Nothing AndAlso m_Cmobskillfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The flag is cleared before the write, so a later close does not ask again about these
        ' same edits.
        m_Cmobskillfile.HasUpdates = False
        ' Encodes the grid's current rows, so edits made in the grid reach the file.
        SaveTable(filepath, filename, BMDFuntions.EncodeMobSkillBMD(m_Cmobskillfile.Records), 28, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientMobSkill.
''' </summary>
Public Class CMobSkillFileGridData
    Inherits TableGridData(Of CMobSkill, CMobSkillFileRow)
End Class

''' <summary>
''' Each property reads and writes the field of the same name on m_MyData, with no check of the
''' value, so the grid edits the wrapped CMobSkill directly.
''' </summary>
Public Class CMobSkillFileRow
    Inherits TableRow(Of CMobSkill)
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    Public Property ASkill() As Integer
        Get
            Return m_MyData.ASkill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ASkill = Value
        End Set
    End Property
    Public Property BSkill() As Integer
        Get
            Return m_MyData.BSkill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.BSkill = Value
        End Set
    End Property
    Public Property CSkill() As Integer
        Get
            Return m_MyData.CSkill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.CSkill = Value
        End Set
    End Property
    Public Property DSkill() As Integer
        Get
            Return m_MyData.DSkill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DSkill = Value
        End Set
    End Property
    Public Property ESkill() As Integer
        Get
            Return m_MyData.ESkill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ESkill = Value
        End Set
    End Property
    Public Property FSkill() As Integer
        Get
            Return m_MyData.FSkill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.FSkill = Value
        End Set
    End Property
End Class
