Option Strict Off
Imports System.ComponentModel

''' <summary>
''' What the client table editors share: reading and saving a table file record by record, the
''' layout of their window, and the grid list and row classes that their own list and row classes
''' inherit.
''' </summary>
Public Module ClientTables

    ''' <summary>
    ''' The start index that DecryptSBMD and EncryptSBMD add at each record boundary so that the
    ''' mask restarts at index 0 with every record: 52 gives 2, 60 gives 0, 76 gives 2, 80 gives 1.
    ''' </summary>
    Public Function RecordJump(ByVal recordsize As Integer) As Integer
        Return (3 - recordsize Mod 3) Mod 3
    End Function

    ''' <summary>
    ''' The file at path, decrypted record by record.
    ''' </summary>
    Public Function ReadTable(ByVal path As String, ByVal recordsize As Integer) As Array
        Return BMDFuntions.DecryptSBMD(ReadLFile(path), recordsize, 0, RecordJump(recordsize))
    End Function

    ''' <summary>
    ''' Encrypts data record by record and writes it to filepath &amp; filename, the old file kept
    ''' as .bak. With crc the data ends in the 4 trailing bytes, and FixCRC then fills them with
    ''' the file's checksum.
    ''' </summary>
    Public Sub SaveTable(ByVal filepath As String, ByVal filename As String, ByVal data As Array, ByVal recordsize As Integer, ByVal crc As Boolean)
        Dim d() As Byte = BMDFuntions.EncryptSBMD(data, recordsize, 0, RecordJump(recordsize))
        If WriteLFile(filepath & filename, d) Then
            If Not crc OrElse FixCRC(filepath, filename) Then MsgBox("File Saved")
        End If
    End Sub

    ''' <summary>
    ''' A client table editor's window: the grid fills it above a Save button.
    ''' </summary>
    Public Sub LayOutTable(ByVal form As Form, ByVal grid As DataGrid, ByVal save As Button)
        CType(grid, ISupportInitialize).BeginInit()
        form.SuspendLayout()
        grid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grid.CaptionVisible = False
        grid.Location = New Point(0, 0)
        grid.Size = New Size(400, 250)
        grid.Name = "DataGrid1"
        save.Anchor = AnchorStyles.Bottom
        save.Location = New Point(152, 260)
        save.Size = New Size(96, 24)
        save.Name = "btnSave"
        save.Text = "Save"
        form.ClientSize = New Size(400, 294)
        form.Controls.Add(save)
        form.Controls.Add(grid)
        CType(grid, ISupportInitialize).EndInit()
        form.ResumeLayout(False)
    End Sub
End Module

''' <summary>
''' The bindable list of a client table's rows that a DataGrid shows, R being the row class over
''' the record structure T. The list sets each added row's Parent, HasUpdates turns True when a row
''' edit is committed, and the forms set it False on save.
''' </summary>
Public Class ClientTableGridData(Of T, R As {ClientTableRow(Of T), New})
    Inherits BindingList(Of R)
    Public HasUpdates As Boolean

    ''' <summary>
    ''' No new rows from the grid: the forms copy row i back to record i.
    ''' </summary>
    Public Sub New()
        AllowNew = False
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As R)
        item.Parent = Me
        MyBase.InsertItem(index, item)
    End Sub

    ''' <summary>
    ''' Adds a row per record and shows them in grid, with a text column per named field (a row
    ''' property). The table style's MappingName is this list's type name, which the grid matches.
    ''' </summary>
    Public Sub Bind(ByVal grid As DataGrid, ByVal records As Array, ByVal ParamArray fields() As String)
        For Each record As T In records
            Dim row As New R
            row.Record = record
            Add(row)
        Next
        Dim style As New DataGridTableStyle
        style.MappingName = Me.GetType().Name
        For Each field As String In fields
            Dim c As New DataGridTextBoxColumn
            c.MappingName = field
            c.HeaderText = field
            c.NullText = " "
            style.GridColumnStyles.Add(c)
        Next
        grid.DataSource = Me
        grid.TableStyles.Add(style)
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
''' A grid row over one record of a client table, as SItemFileRow is for a server item: the
''' inheriting row class gives a property per field, the grid edits the record through them, and
''' an edit cancelled with Escape restores the record.
''' </summary>
Public Class ClientTableRow(Of T)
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
