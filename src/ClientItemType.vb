Option Strict Off

''' <summary>
''' Editor form for ItemSetType.bmd, 4-byte flags and then the 4 checksum bytes. Set filepath and
''' filename before Show, because Load reads the file from them.
''' </summary>
Public Class ClientItemType
    Friend filename As String, filepath As String
    Friend records() As CIType
    Dim m_Citypefile As New CITypeFileGridData

    Private Sub ClientItemType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        records = BMDFuntions.ParseItemTypeBMD(ReadTable(filepath & filename, 4))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        m_Citypefile.Bind(DataGrid1, records, "ID", "Flag")
    End Sub

    Private Sub ClientItemType_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records IsNot Nothing AndAlso m_Citypefile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Citypefile.HasUpdates = False
        SaveTable(filepath, filename, BMDFuntions.EncodeItemTypeBMD(m_Citypefile.Records), 4, True)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientItemType.
''' </summary>
Public Class CITypeFileGridData
    Inherits TableGridData(Of CIType, CITypeFileRow)
End Class

Public Class CITypeFileRow
    Inherits TableRow(Of CIType)
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    Public Property Flag() As Integer
        Get
            Return m_MyData.Flag
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Flag = Value
        End Set
    End Property
End Class
