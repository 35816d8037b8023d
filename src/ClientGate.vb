Option Strict Off

''' <summary>
''' Editor form for Gate.bmd, 9-byte records of one byte a field. Set filepath and filename before
''' Show, because Load reads the file from them.
''' </summary>
Public Class ClientGate
    ''' <summary>
    ''' Load joins these by plain concatenation, so filepath needs its trailing separator.
    ''' </summary>
    Friend filename As String, filepath As String
    ''' <summary>
    ''' Nothing after a failed parse, which Closing tests before prompting.
    ''' </summary>
    Friend records() As CGate
    Dim m_Cgatefile As New CGateFileGridData

    Private Sub ClientGate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        ' The 9 is the record size also passed to SaveTable, so change both together.
        records = BMDFuntions.ParseGateBMD(ReadTable(filepath & filename, 9))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        ' Ten columns: ID and the nine CGateFileRow properties Flag to Level, named exactly as
        ' declared below.
        m_Cgatefile.Bind(DataGrid1, records, "ID", "Flag", "MapNum", "X1", "Y1", "X2", "Y2", "Target", "Dir", "Level")
    End Sub

    Private Sub ClientGate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Prompts only when the file loaded and the grid has edits. A True answer saves through
        ' the click handler, and the close goes ahead either way.
        If records IsNot Nothing AndAlso m_Cgatefile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Cleared first, so later closes do not prompt again for edits just saved.
        m_Cgatefile.HasUpdates = False
        ' False as the last argument, like Credit and Dialog. The grid data's Records are what
        ' gets encoded.
        SaveTable(filepath, filename, BMDFuntions.EncodeGateBMD(m_Cgatefile.Records), 9, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientGate.
''' </summary>
Public Class CGateFileGridData
    Inherits TableGridData(Of CGate, CGateFileRow)
End Class

''' <summary>
''' Each property maps straight onto the CGate field of the same name through m_MyData, with no
''' range check.
''' </summary>
Public Class CGateFileRow
    Inherits TableRow(Of CGate)
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    ''' <summary>
    ''' Values are Integer here, and nothing in this class limits them to the one byte each field
    ''' takes in the file.
    ''' </summary>
    Public Property Flag() As Integer
        Get
            Return m_MyData.Flag
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Flag = Value
        End Set
    End Property
    Public Property MapNum() As Integer
        Get
            Return m_MyData.MapNum
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MapNum = Value
        End Set
    End Property
    Public Property X1() As Integer
        Get
            Return m_MyData.X1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X1 = Value
        End Set
    End Property
    Public Property Y1() As Integer
        Get
            Return m_MyData.Y1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y1 = Value
        End Set
    End Property
    Public Property X2() As Integer
        Get
            Return m_MyData.X2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X2 = Value
        End Set
    End Property
    Public Property Y2() As Integer
        Get
            Return m_MyData.Y2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y2 = Value
        End Set
    End Property
    Public Property Target() As Integer
        Get
            Return m_MyData.Target
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Target = Value
        End Set
    End Property
    ''' <summary>
    ''' Dir and Target pass through like the rest; nothing here checks them against MapNum or other
    ''' gates.
    ''' </summary>
    Public Property Dir() As Integer
        Get
            Return m_MyData.Dir
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Dir = Value
        End Set
    End Property
    Public Property Level() As Integer
        Get
            Return m_MyData.Level
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Level = Value
        End Set
    End Property
End Class
