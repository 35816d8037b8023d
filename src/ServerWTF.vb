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
            m_SWTFfile.Add(New SWTFRow With {.Data = SWTFData(recno), .Parent = m_SWTFfile})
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
            SWTFData(recno) = m_SWTFfile(recno).Data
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

''' <summary>
''' The grid's list: rows are only edited, never added or removed, since each row is written back
''' over the record it was made from. HasUpdates is raised by a row's EndEdit.
''' </summary>
Public Class GridData(Of R)
    Inherits BindingList(Of R)
    Public HasUpdates As Boolean

    Public Sub New()
        AllowNew = False
        AllowRemove = False
    End Sub

    ''' <summary>
    ''' A text column per row property named, in a style whose MappingName is this list's type
    ''' name, the name the grid looks for.
    ''' </summary>
    Function TableStyle(ByVal ParamArray names() As String) As DataGridTableStyle
        Dim style As New DataGridTableStyle With {.MappingName = Me.GetType().Name}
        For Each name As String In names
            style.GridColumnStyles.Add(New DataGridTextBoxColumn With {.MappingName = name, .HeaderText = name, .Width = 60})
        Next
        Return style
    End Function
End Class

''' <summary>
''' Wraps one record for the grid. It implements IEditableObject so the grid can start, commit or
''' roll back an edit on a row.
''' </summary>
Public Class GridRow(Of T)
    Implements IEditableObject
    Public Parent As Object
    Friend Data As T
    Private m_BackupData As T
    Private m_Editing As Boolean

    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        If Not m_Editing Then
            m_BackupData = Data
            m_Editing = True
        End If
    End Sub

    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        If m_Editing Then
            Data = m_BackupData
            m_Editing = False
        End If
    End Sub

    Public Sub EndEdit() Implements IEditableObject.EndEdit
        If m_Editing Then
            Parent.HasUpdates = True
        End If
        m_Editing = False
    End Sub
End Class

Public Class SWTFGridData
    Inherits GridData(Of SWTFRow)
End Class

Public Class SWTFRow
    Inherits GridRow(Of Globals.SLWTF)

    Public Property Number() As Integer
        Get
            Return Data.Number
        End Get
        Set(ByVal Value As Integer)
            Data.Number = Value
        End Set
    End Property
    Public Property Type() As Integer
        Get
            Return Data.Type
        End Get
        Set(ByVal Value As Integer)
            Data.Type = Value
        End Set
    End Property
    ' Set from Message on save.
    Public ReadOnly Property Length() As Integer
        Get
            Return Data.Length
        End Get
    End Property
    Public Property Message() As String
        Get
            Return Data.Message
        End Get
        Set(ByVal Value As String)
            Data.Message = Value
        End Set
    End Property
End Class
