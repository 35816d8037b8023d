Option Strict Off
Imports System.ComponentModel

''' <summary>
''' The bindable list of a table's rows that a DataGrid shows, R being the row class over
''' the record structure T. The list sets each added row's Parent, HasUpdates turns True when a row
''' edit is committed, and the forms set it False on save.
''' </summary>
Public Class TableGridData(Of T, R As {TableRow(Of T), New})
    Inherits BindingList(Of R)
    Public HasUpdates As Boolean

    ''' <summary>
    ''' No rows added or removed from the grid: the forms copy row i back to record i.
    ''' </summary>
    Public Sub New()
        AllowNew = False
        AllowRemove = False
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As R)
        item.Parent = Me
        MyBase.InsertItem(index, item)
    End Sub

    ''' <summary>
    ''' A text column per named field (a row property), in a table style whose MappingName is this
    ''' list's type name, which the grid matches.
    ''' </summary>
    Public Function TableStyle(ByVal ParamArray fields() As String) As DataGridTableStyle
        Dim style As New DataGridTableStyle
        style.MappingName = Me.GetType().Name
        For Each field As String In fields
            Dim c As New DataGridTextBoxColumn
            c.MappingName = field
            c.HeaderText = field
            c.NullText = " "
            style.GridColumnStyles.Add(c)
        Next
        Return style
    End Function

    ''' <summary>
    ''' Adds a row per record and shows them in grid with a column per named field.
    ''' </summary>
    Public Sub Bind(ByVal grid As DataGrid, ByVal records As Array, ByVal ParamArray fields() As String)
        For Each record As T In records
            Dim row As New R
            row.Record = record
            Add(row)
        Next
        grid.DataSource = Me
        grid.TableStyles.Add(TableStyle(fields))
    End Sub

    ''' <summary>
    ''' The records as edited, row i in record i, for the file's Encode function.
    ''' </summary>
    Public Function Records() As T()
        Dim data(Count - 1) As T
        For i As Integer = 0 To Count - 1
            data(i) = Item(i).Record
        Next
        Return data
    End Function
End Class

''' <summary>
''' A grid row over one record of a table, as SItemFileRow is for a server item: the
''' inheriting row class gives a property per field, the grid edits the record through them, and
''' an edit cancelled with Escape restores the record.
''' </summary>
Public Class TableRow(Of T)
    Implements IEditableObject
    Public Parent As Object
    Protected m_MyData As T
    Private m_BackupData As T
    Private m_Editing As Boolean

    Friend Property Record() As T
        Get
            Return m_MyData
        End Get
        Set(ByVal Value As T)
            m_MyData = Value
        End Set
    End Property

    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        If Not m_Editing Then
            m_BackupData = m_MyData
            m_Editing = True
        End If
    End Sub

    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        If m_Editing Then
            m_MyData = m_BackupData
            m_Editing = False
        End If
    End Sub

    Public Sub EndEdit() Implements IEditableObject.EndEdit
        If m_Editing Then Parent.HasUpdates = True
        m_Editing = False
    End Sub
End Class

''' <summary>
''' The window of a table editor.
''' </summary>
Public Module TableGrid

    ''' <summary>
    ''' The grid fills the form above a Save button, both following the form's size.
    ''' </summary>
    Public Sub LayOutTable(ByVal form As Form, ByVal grid As DataGrid, ByVal save As Button, Optional ByVal width As Integer = 400, Optional ByVal height As Integer = 294)
        CType(grid, ISupportInitialize).BeginInit()
        form.SuspendLayout()
        grid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grid.CaptionVisible = False
        grid.Location = New Point(0, 0)
        grid.Size = New Size(width, height - 44)
        grid.Name = "DataGrid1"
        save.Anchor = AnchorStyles.Bottom
        save.Location = New Point((width - 96) \ 2, height - 34)
        save.Size = New Size(96, 24)
        save.Name = "btnSave"
        save.Text = "Save"
        form.ClientSize = New Size(width, height)
        form.Controls.Add(save)
        form.Controls.Add(grid)
        CType(grid, ISupportInitialize).EndInit()
        form.ResumeLayout(False)
    End Sub
End Module
