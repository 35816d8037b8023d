Option Strict Off

''' <summary>
''' Editor form for Slide.bmd: an 8-byte header, then groups of a Level, a Slides count and 32
''' names of 256 bytes. Set filepath and filename before Show, because Load reads the file from
''' them.
''' </summary>
Public Class ClientSlide
    Friend filename As String, filepath As String
    Friend records() As CSlide
    Dim m_Cslidefile As New CSlideFileGridData

    Private Sub ClientSlide_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - " & filename
        ' The file has no single record size, so the mask runs on through the whole file.
        records = BMDFuntions.ParseSlideBMD(BMDFuntions.DecryptBMD(ReadLFile(filepath & filename)))
        ' A failed parse closes the form during Load; Closing then sees records Is Nothing.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub
        ' Row 0 holds the file's header, and the first row of each group (Type) its Level and Slides.
        m_Cslidefile.Bind(DataGrid1, records, "Header", "Type", "ID", "Level", "Slides", "Name")
    End Sub

    Private Sub ClientSlide_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records IsNot Nothing AndAlso m_Cslidefile.HasUpdates AndAlso PromptToSave() Then btnSave_Click(sender, e)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Cslidefile.HasUpdates = False
        If WriteLFile(filepath & filename, BMDFuntions.EncryptBMD(BMDFuntions.EncodeSlideBMD(m_Cslidefile.Records))) Then MsgBox("File Saved")
    End Sub
End Class

''' <summary>
''' The grid rows of ClientSlide.
''' </summary>
Public Class CSlideFileGridData
    Inherits TableGridData(Of CSlide, CSlideFileRow)
End Class

Public Class CSlideFileRow
    Inherits TableRow(Of CSlide)
    Public Property Header() As String
        Get
            Return m_MyData.Header
        End Get
        Set(ByVal Value As String)
            m_MyData.Header = Value
        End Set
    End Property
    Public Property Type() As Integer
        Get
            Return m_MyData.Type
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Type = Value
        End Set
    End Property
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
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
    Public Property Slides() As Integer
        Get
            Return m_MyData.Slides
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Slides = Value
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
