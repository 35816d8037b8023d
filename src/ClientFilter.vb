Option Strict Off

''' <summary>
''' Editor form for Filter.bmd and FilterName.bmd, 20-byte words and then the 4 checksum bytes. Set
''' filepath and filename before Show, because Load reads the file from them.
''' </summary>
Public Class ClientFilter
    Friend filename As String, filepath As String
    Friend records() As CFilter
    Dim m_Cfilterfile As New CFilterFileGridData

    Private Sub ClientFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        records = BMDFuntions.ParseFilterBMD(ReadTable(filepath & filename, 20))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        m_Cfilterfile.Bind(DataGrid1, records, "ID", "Name")
    End Sub

    Private Sub ClientFilter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records IsNot Nothing AndAlso m_Cfilterfile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Cfilterfile.HasUpdates = False
        SaveTable(filepath, filename, BMDFuntions.EncodeFilterBMD(m_Cfilterfile.Records), 20, True)
    End Sub
End Class

''' <summary>
''' The grid rows of ClientFilter.
''' </summary>
Public Class CFilterFileGridData
    Inherits TableGridData(Of CFilter, CFilterFileRow)
End Class

Public Class CFilterFileRow
    Inherits TableRow(Of CFilter)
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
