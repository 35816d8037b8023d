Option Strict Off

''' <summary>
''' Editor form for Credit.bmd, 33-byte records of an indent byte and a 32-byte line. Set filepath
''' and filename before Show, because Load reads the file from them.
''' </summary>
Public Class ClientCredit
    Friend filename As String, filepath As String
    Friend records() As CCredit
    Dim m_Ccreditfile As New CCreditFileGridData

    Private Sub ClientCredit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        records = BMDFuntions.ParseCreditBMD(ReadTable(filepath & filename, 33))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        m_Ccreditfile.Bind(DataGrid1, records, "ID", "Indent", "Text")
    End Sub

    Private Sub ClientCredit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records IsNot Nothing AndAlso m_Ccreditfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Ccreditfile.HasUpdates = False
        SaveTable(filepath, filename, BMDFuntions.EncodeCreditBMD(m_Ccreditfile.Records), 33, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientCredit.
''' </summary>
Public Class CCreditFileGridData
    Inherits TableGridData(Of CCredit, CCreditFileRow)
End Class

Public Class CCreditFileRow
    Inherits TableRow(Of CCredit)
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    Public Property Indent() As Integer
        Get
            Return m_MyData.Indent
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Indent = Value
        End Set
    End Property
    Public Property Text() As String
        Get
            Return m_MyData.Text
        End Get
        Set(ByVal Value As String)
            m_MyData.Text = Value
        End Set
    End Property
End Class
