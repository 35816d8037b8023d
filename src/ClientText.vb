Option Strict Off

''' <summary>
''' Editor form for Text.bmd, 300-byte records of one text each. Set filepath and filename before
''' Show, because Load reads the file from them.
''' </summary>
Public Class ClientText
    Friend filename As String, filepath As String
    Friend records() As CText
    Dim m_Ctextfile As New CTextFileGridData

    Private Sub ClientText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        records = BMDFuntions.ParseTextBMD(ReadTable(filepath & filename, 300))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        m_Ctextfile.Bind(DataGrid1, records, "ID", "Name")
    End Sub

    Private Sub ClientText_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records IsNot Nothing AndAlso m_Ctextfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Ctextfile.HasUpdates = False
        SaveTable(filepath, filename, BMDFuntions.EncodeTextBMD(m_Ctextfile.Records), 300, False)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientText.
''' </summary>
Public Class CTextFileGridData
    Inherits TableGridData(Of CText, CTextFileRow)
End Class

Public Class CTextFileRow
    Inherits TableRow(Of CText)
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_MyData.Name
        End Get
        Set(ByVal Value As String)
            m_MyData.Name = Value
        End Set
    End Property
End Class
