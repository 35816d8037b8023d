#Region " Imports "
Imports System.ComponentModel
Imports System.Windows.Forms
#End Region

''' <summary>
''' Grid editor of a message .wtf file. Set filepath and filename before Show; Load reads
''' filepath + filename. The 28-character header is kept by ParseServerWTF in SWTFHeader and written
''' back by EncodeServerWTF.
''' </summary>
Public Class ServerWTF
    Inherits System.Windows.Forms.Form

    Private m_SWTFfile As SWTFGridData
    Friend filename As String
    Friend filepath As String
    Friend SWTFData() As Globals.SLWTF

    Private Sub ServerWTF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Globals.Appname + " - " + filename
        SWTFData = WTFFunctions.ParseServerWTF(CommonFunctions.ReadFile(filepath + filename))
        m_SWTFfile = New SWTFGridData
        ' Row i is SWTFData(i); SaveFile writes back by that same index.
        For recno As Integer = 0 To UBound(SWTFData)
            m_SWTFfile.Add(New SWTFRow With {.Record = SWTFData(recno)})
        Next
        DataGrid1.DataSource = m_SWTFfile
        Dim tableStyle As DataGridTableStyle = m_SWTFfile.TableStyle("Number", "Type", "Length", "Message")
        tableStyle.GridColumnStyles("Message").Width = 400
        DataGrid1.TableStyles.Add(tableStyle)
    End Sub

    ''' <summary>
    ''' The close is never cancelled, so the form closes whether or not the user saves.
    ''' </summary>
    Private Sub ServerWTF_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_SWTFfile.HasUpdates AndAlso CommonFunctions.PromptToSave() Then SaveFile()
    End Sub

    ''' <summary>
    ''' Copies the rows back into SWTFData. EncodeServerWTF writes each record's Length field, not
    ''' the length of its Message, so Length is set here from the edited Message.
    ''' </summary>
    Private Sub SaveFile()
        m_SWTFfile.HasUpdates = False
        For recno As Integer = 0 To m_SWTFfile.Count - 1
            SWTFData(recno) = m_SWTFfile(recno).Record
            SWTFData(recno).Length = Len(SWTFData(recno).Message)
        Next
        If CommonFunctions.WriteFile(filepath + filename, WTFFunctions.EncodeServerWTF(SWTFData)) Then
            MsgBox("File Saved")
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFile()
    End Sub
End Class

Public Class SWTFGridData
    Inherits TableGridData(Of Globals.SLWTF, SWTFRow)
End Class

Public Class SWTFRow
    Inherits TableRow(Of Globals.SLWTF)

    Public Property Number() As Integer
        Get
            Return m_MyData.Number
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Number = Value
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
    ' Set from Message on save.
    Public ReadOnly Property Length() As Integer
        Get
            Return m_MyData.Length
        End Get
    End Property
    Public Property Message() As String
        Get
            Return m_MyData.Message
        End Get
        Set(ByVal Value As String)
            m_MyData.Message = Value
        End Set
    End Property
End Class
