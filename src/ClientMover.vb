Option Strict Off

''' <summary>
''' Editor form for Movereq.bmd, 80-byte records of a move's ID, two names, level, cost and gate.
''' Set filepath and filename before Show, because Load reads the file from them.
''' </summary>
Public Class ClientMover
    Friend filename As String, filepath As String
    Friend records() As CMover
    Dim m_Cmoverfile As New CMoverFileGridData

    Private Sub ClientMover_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        records = BMDFuntions.ParseMoverBMD(ReadTable(filepath & filename, 80))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        m_Cmoverfile.Bind(DataGrid1, records, "ID", "Sname", "Cname", "Level", "Cost", "Gate")
    End Sub

    Private Sub ClientMover_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records IsNot Nothing AndAlso m_Cmoverfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Cmoverfile.HasUpdates = False
        SaveTable(filepath, filename, BMDFuntions.EncodeMoverBMD(m_Cmoverfile.Records), 80, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientMover.
''' </summary>
Public Class CMoverFileGridData
    Inherits TableGridData(Of CMover, CMoverFileRow)
End Class

Public Class CMoverFileRow
    Inherits TableRow(Of CMover)
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    Public Property Sname() As String
        Get
            Return m_MyData.Sname
        End Get
        Set(ByVal Value As String)
            m_MyData.Sname = Value
        End Set
    End Property
    Public Property Cname() As String
        Get
            Return m_MyData.Cname
        End Get
        Set(ByVal Value As String)
            m_MyData.Cname = Value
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
    Public Property Cost() As Integer
        Get
            Return m_MyData.Cost
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cost = Value
        End Set
    End Property
    Public Property Gate() As Integer
        Get
            Return m_MyData.Gate
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Gate = Value
        End Set
    End Property
End Class
