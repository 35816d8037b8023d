' Loads a server item text file into an editable grid and writes the edited records back to the
' same file. On load, the file is read and parsed into SRItemData, and each record is wrapped in
' an SItemFileRow inside an SItemFileGridData list that is bound to DataGrid1. A committed row
' edit sets the list's HasUpdates flag. The Save button, or closing the form when HasUpdates is
' set, runs DataUnload to copy rows back into SRItemData by index, then encodes and writes the
' file. A click toggles a boolean cell only if CurrentCellChanged fired since the previous click.
#Region " Imports "
Imports System.ComponentModel
Imports System.Windows.Forms
#End Region

Public Class ServerItem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The list bound to the grid, holding one row per SRItemData element in the same order;
    ''' DataUnload depends on row i matching record i.
    ''' </summary>
    Private m_SItemfile As IBindingList
    ''' <summary>
    ''' Combined with filepath by plain concatenation for reading and saving, and also shown in the
    ''' title bar; it must be set before the form loads.
    ''' </summary>
    Friend filename As String
    ''' <summary>
    ''' Prefixed directly to filename with no separator added, so it needs its own trailing
    ''' separator.
    ''' </summary>
    Friend filepath As String
    ''' <summary>
    ''' Parsed records from the file. Grid edits live in the row objects and reach this array only
    ''' when DataUnload runs before encoding.
    ''' </summary>
    Friend SRItemData() As Globals.Sitem
    ''' <summary>
    ''' Set by CurrentCellChanged, then read and cleared by every grid click.
    ''' </summary>
    Private afterCurrentCellChanged As Boolean

    ''' <summary>
    ''' Reads and parses the file, fills the bound list, and builds the column styles while showing
    ''' a wait cursor.
    ''' </summary>
    Private Sub ServerItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' make cursor a waiting gif
        Dim savecursor As Object
        savecursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Me.Text = Globals.Appname + " - " + filename
        'load the file
        Dim fileTXT As String = filepath + filename
        ' The file lines are passed to the parser unchanged.
        Dim fileString() As String = CommonFunctions.ReadTXTFile(fileTXT) 'load as is
        SRItemData = TXTFunctions.ParseServerItem(fileString)
        ' build grid
        m_SItemfile = New SItemFileGridData
        Dim recno As Integer = 0
        ' An array with no elements has UBound -1, so the loop adds no rows.
        For recno = 0 To UBound(SRItemData)
            ' Add goes through SItemFileGridData.InsertItem, which attaches the row's Parent
            ' before storing it.
            m_SItemfile.Add(New SItemFileRow(SRItemData(recno)))
        Next
        DataGrid1.DataSource = m_SItemfile

        ' Build the table styles
        ' ItemFile
        Dim tableStyle As New DataGridTableStyle
        With tableStyle
            ' For a bound list, the DataGrid applies a table style whose MappingName equals the
            ' list's type name, so this string must match the class name.
            .MappingName = "SItemFileGridData"
            Dim col As DataGridColumnStyle
            col = New DataGridTextBoxColumn
            With col
                ' Each column MappingName must match an SItemFileRow property name, or the column
                ' will not bind.
                .MappingName = "Category"
                .HeaderText = "Category"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "ItemID"
                .HeaderText = "Item ID"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Cols"
                .HeaderText = "Cols"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Rows"
                .HeaderText = "Rows"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)

            ' The three bool columns land at zero-based positions 4, 5 and 6 (HasSerial,
            ' HasExcellent, CanDrop); DataGrid1_Click hard-codes these indexes, so reordering
            ' columns here breaks toggling.
            col = New DataGridBoolColumn
            With col
                .MappingName = "HasSerial"
                .HeaderText = "Serial #"
                .Width = 30
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridBoolColumn
            With col
                .MappingName = "HasExcellent"
                .HeaderText = "Excellent"
                .Width = 30
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridBoolColumn
            With col
                .MappingName = "CanDrop"
                .HeaderText = "Drops"
                .Width = 30
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Name"
                .HeaderText = "Item Name"
                .Width = 75
                ' A missing name shows as a blank rather than "N/A".
                .NullText = " "
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "DropLevel"
                .HeaderText = "DropLevel"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "DamMin"
                .HeaderText = "Min Dmg"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "DamMax"
                .HeaderText = "Max Dmg"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Speed"
                .HeaderText = "Speed"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Dur"
                .HeaderText = "Durability"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "MDur"
                .HeaderText = "M Durability"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Strength"
                .HeaderText = "Strength"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "Agility"
                .HeaderText = "Agility"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "DWSM"
                .HeaderText = "DW/SM"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "DKBK"
                .HeaderText = "DK/BK"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "EME"
                .HeaderText = "FE/ME"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            col = New DataGridTextBoxColumn
            With col
                .MappingName = "MG"
                .HeaderText = "MG"
                .Width = 30
                .NullText = "N/A"
            End With
            .GridColumnStyles.Add(col)
            DataGrid1.TableStyles.Add(tableStyle)
        End With

        'End the waiting cursor.
        Cursor.Current = savecursor
    End Sub

    ''' <summary>
    ''' Keeps the grid 75 pixels shorter than the form as the form is resized.
    ''' </summary>
    Private Sub ServerItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'resize the grid
        DataGrid1.Height = Me.Height - 75
    End Sub
    ''' <summary>
    ''' Offers to save only when a committed edit has set HasUpdates. If the user declines, the
    ''' changes are dropped and the close still proceeds.
    ''' </summary>
    Private Sub ServerItem_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        'checks for changes and saves related stuff
        If Me.DataGrid1.DataSource.HasUpdates Then
            Dim savecursor As Object
            savecursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            ' SRItemData is refreshed from the grid before the prompt, so the encoder sees the
            ' edited values.
            DataUnload()

            ' prompt to save
            If CommonFunctions.PromptToSave() = True Then
                Dim fileTXT As String = filepath + filename
                Dim newstring() As String = TXTFunctions.EncodeServerItem(SRItemData, "")
                Cursor.Current = savecursor
                ' The confirmation appears only when WriteTXTFile reports success.
                If CommonFunctions.WriteTXTFile(fileTXT, newstring) Then
                    ' cruel but effective
                    MsgBox("File Saved")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Copies every row's properties back into the record at the same index. This works only
    ''' because the list allows no adds or removes, so row count and order match SRItemData.
    ''' </summary>
    Private Sub DataUnload()
        Dim rowCount As Integer
        rowCount = m_SItemfile.Count
        Dim recno As Integer
        For recno = 0 To (rowCount - 1)
            ' m_SItemfile is an IBindingList, so the indexer returns Object and these member
            ' accesses are late-bound; CType then converts the result to the record's field type.
            SRItemData(recno).Category = CType(m_SItemfile(recno).Category, Integer)
            SRItemData(recno).ItemID = CType(m_SItemfile(recno).ItemID, Integer)
            SRItemData(recno).Cols = CType(m_SItemfile(recno).Cols, Integer)
            SRItemData(recno).Rows = CType(m_SItemfile(recno).Rows, Integer)
            SRItemData(recno).HasSerial = CType(m_SItemfile(recno).HasSerial, Boolean)
            SRItemData(recno).HasExcellent = CType(m_SItemfile(recno).HasExcellent, Boolean)
            SRItemData(recno).CanDrop = CType(m_SItemfile(recno).CanDrop, Boolean)
            SRItemData(recno).Name = CType(m_SItemfile(recno).Name, String)
            SRItemData(recno).DropLevel = CType(m_SItemfile(recno).DropLevel, Integer)
            SRItemData(recno).DamMin = CType(m_SItemfile(recno).DamMin, Integer)
            SRItemData(recno).DamMax = CType(m_SItemfile(recno).DamMax, Integer)
            SRItemData(recno).Speed = CType(m_SItemfile(recno).Speed, Integer)
            SRItemData(recno).Dur = CType(m_SItemfile(recno).Dur, Integer)
            SRItemData(recno).MDur = CType(m_SItemfile(recno).MDur, Integer)
            SRItemData(recno).Strength = CType(m_SItemfile(recno).Strength, Integer)
            SRItemData(recno).Agility = CType(m_SItemfile(recno).Agility, Integer)
            SRItemData(recno).DWSM = CType(m_SItemfile(recno).DWSM, Integer)
            SRItemData(recno).DKBK = CType(m_SItemfile(recno).DKBK, Integer)
            SRItemData(recno).EME = CType(m_SItemfile(recno).EME, Integer)
            SRItemData(recno).MG = CType(m_SItemfile(recno).MG, Integer)
        Next
    End Sub

    ''' <summary>
    ''' Toggles a boolean cell on a single click, using a hit test at the current mouse position to
    ''' find the clicked cell.
    ''' </summary>
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click

        ' The index of the bool columns. This is harder coded than I would like, but...
        Dim second As Integer = 4 ' Second Column
        Dim third As Integer = 5 ' Third Column
        Dim forth As Integer = 6 ' forth Column

        ' Currency Manager. Ensures that i do not go past the end of the grid.
        Dim cm As BindingManagerBase

        ' Coordinates of the mouse click
        Dim pt As System.Drawing.Point
        ' Testinfo from a hittest
        Dim info As DataGrid.HitTestInfo

        ' Get the coordinates of the grid
        pt = Me.DataGrid1.PointToClient(Control.MousePosition)
        ' Get the info from the mouse click
        info = Me.DataGrid1.HitTest(pt)

        ' Get the Binding context for the datgrid
        cm = Me.BindingContext(Me.DataGrid1.DataSource, Me.DataGrid1.DataMember)
        ' The toggle happens only if CurrentCellChanged fired since the last click. A click that
        ' does not move the current cell leaves the flag False, and this handler changes nothing.
        If afterCurrentCellChanged Then
            ' Is the active cell inside the bounds of the grid?
            ' Is the current column one of the bool columns?
            If ((info.Row < cm.Count) AndAlso _
                (info.Type = DataGrid.HitTestType.Cell) AndAlso _
                ((info.Column = second) Or (info.Column = third) Or (info.Column = forth))) Then
                ' If all that is the case, then transform the row in the datasource table. The
                ' binding will take care of the rest.
                DataGrid1(info.Row, info.Column) = Not CType(DataGrid1(info.Row, info.Column), Boolean)
            End If
        End If
        ' Cleared on every click, whether or not a toggle happened.
        afterCurrentCellChanged = False
    End Sub

    ''' <summary>
    ''' Records that the current cell moved so the next click may toggle a bool cell.
    ''' </summary>
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        Me.afterCurrentCellChanged = True
    End Sub

    ''' <summary>
    ''' Always copies, encodes and writes the file, even when no edits were made.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' set to no changes anymore
        DataGrid1.DataSource.HasUpdates = False
        ' set the cursor
        Dim savecursor As Object
        savecursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        DataUnload()
        Dim fileTXT As String = filepath + filename
        Dim newstring() As String = TXTFunctions.EncodeServerItem(SRItemData, "")
        Cursor.Current = savecursor
        If CommonFunctions.WriteTXTFile(fileTXT, newstring) Then
            ' cruel but effective
            MsgBox("File Saved")
        End If

    End Sub
End Class

''' <summary>
''' One grid row wrapping a single Sitem record. Each property reads and writes the matching record
''' field under the name the column styles map to. IEditableObject lets the grid start, cancel or
''' commit an edit, and a commit marks the parent list as updated.
''' </summary>
Public Class SItemFileRow
    Implements IEditableObject
    ''' <summary>
    ''' Set by SItemFileGridData.InsertItem when the row is added. EndEdit writes to this list, so
    ''' the row must be in a list before an edit is committed.
    ''' </summary>
    Public Parent As SItemFileGridData
    ''' <summary>
    ''' The record the properties read and write; the parsed record is passed in by the constructor.
    ''' </summary>
    Private m_MyData As Globals.Sitem
    ''' <summary>
    ''' Holds m_MyData as it was at BeginEdit, for CancelEdit to restore.
    ''' </summary>
    Private m_BackupData As Globals.Sitem
    ''' <summary>
    ''' True between BeginEdit and EndEdit or CancelEdit.
    ''' </summary>
    Private m_Editing As Boolean

    ''' <summary>
    ''' Like every property below, this passes straight through to the field of the same name in
    ''' m_MyData.
    ''' </summary>
    Public Property Category() As Integer
        Get
            Return m_MyData.Category
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Category = Value
        End Set
    End Property
    Public Property ItemID() As Integer
        Get
            Return m_MyData.ItemID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ItemID = Value
        End Set
    End Property
    Public Property Cols() As Integer
        Get
            Return m_MyData.Cols
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Cols = Value
        End Set
    End Property
    Public Property Rows() As Integer
        Get
            Return m_MyData.Rows
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Rows = Value
        End Set
    End Property
    Public Property HasSerial() As Boolean
        Get
            Return m_MyData.HasSerial
        End Get
        Set(ByVal Value As Boolean)
            m_MyData.HasSerial = Value
        End Set
    End Property
    Public Property HasExcellent() As Boolean
        Get
            Return m_MyData.HasExcellent
        End Get
        Set(ByVal Value As Boolean)
            m_MyData.HasExcellent = Value
        End Set
    End Property
    Public Property CanDrop() As Boolean
        Get
            Return m_MyData.CanDrop
        End Get
        Set(ByVal Value As Boolean)
            m_MyData.CanDrop = Value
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
    Public Property DropLevel() As Integer
        Get
            Return m_MyData.DropLevel
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DropLevel = Value
        End Set
    End Property
    Public Property DamMin() As Integer
        Get
            Return m_MyData.DamMin
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DamMin = Value
        End Set
    End Property
    Public Property DamMax() As Integer
        Get
            Return m_MyData.DamMax
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DamMax = Value
        End Set
    End Property
    Public Property Speed() As Integer
        Get
            Return m_MyData.Speed
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Speed = Value
        End Set
    End Property
    Public Property Dur() As Integer
        Get
            Return m_MyData.Dur
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Dur = Value
        End Set
    End Property
    Public Property MDur() As Integer
        Get
            Return m_MyData.MDur
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MDur = Value
        End Set
    End Property
    Public Property Strength() As Integer
        Get
            Return m_MyData.Strength
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Strength = Value
        End Set
    End Property
    Public Property Agility() As Integer
        Get
            Return m_MyData.Agility
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Agility = Value
        End Set
    End Property
    Public Property DWSM() As Integer
        Get
            Return m_MyData.DWSM
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DWSM = Value
        End Set
    End Property
    Public Property DKBK() As Integer
        Get
            Return m_MyData.DKBK
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DKBK = Value
        End Set
    End Property
    Public Property EME() As Integer
        Get
            Return m_MyData.EME
        End Get
        Set(ByVal Value As Integer)
            m_MyData.EME = Value
        End Set
    End Property
    Public Property MG() As Integer
        Get
            Return m_MyData.MG
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MG = Value
        End Set
    End Property
    'constructor
    Public Sub New(ByVal record As Globals.Sitem)
        m_MyData = record
    End Sub

    ''' <summary>
    ''' Starts with zero category, ID and size, and with no Parent until the row is added to a list.
    ''' </summary>
    Public Sub New()
        m_MyData.Category = 0
        m_MyData.ItemID = 0
        m_MyData.Cols = 0
        m_MyData.Rows = 0
    End Sub
    ' BeginEdit()
    ' Sets a temporary backer for the data so we can restore it in case
    ' the user presses ESC.
    Public Sub BeginEdit() Implements IEditableObject.BeginEdit
        ' Repeated BeginEdit calls during one edit keep the backup from the first call, so
        ' cancelling returns to the state before the whole edit.
        If Not m_Editing Then
            m_BackupData = m_MyData
            m_Editing = True
        End If
    End Sub
    ' CancelEdit()
    ' Sets the edited data back to the original.
    Public Sub CancelEdit() Implements IEditableObject.CancelEdit
        ' Does nothing outside an edit, so a stray cancel cannot overwrite current data with an
        ' old backup.
        If m_Editing Then
            m_MyData = m_BackupData
            m_Editing = False
        End If
    End Sub
    ' EndEdit()
    ' The editing ended properly; update the parent List
    Public Sub EndEdit() Implements IEditableObject.EndEdit
        ' Only a real edit in progress marks the list as changed; a bare EndEdit leaves HasUpdates
        ' alone.
        If m_Editing Then
            Parent.HasUpdates = True
        End If
        ' Reset unconditionally so the next BeginEdit takes a fresh backup.
        m_Editing = False
    End Sub
    ' Read by parent list.
    Friend Property Parents() As SItemFileGridData
        Get
            Return Me.Parent
        End Get
        Set(ByVal Value As SItemFileGridData)
            Me.Parent = Value
        End Set
    End Property
    ' OnRowChanged()
    ' Tell our parent list to update itself.
    Private Sub OnRowChanged()
        ' Notifies the list only when no edit is in progress and the row is attached, so refreshes
        ' happen outside edits.
        If (Not m_Editing) And (Not Parent Is Nothing) Then
            Parent.SItemFileRowChanged(Me)
        End If
    End Sub


End Class

''' <summary>
''' The grid's list of SItemFileRow. HasUpdates turns True when a row edit is committed; the form
''' sets it False on save.
''' </summary>
Public Class SItemFileGridData
    Inherits BindingList(Of SItemFileRow)
    ''' <summary>
    ''' Read and cleared late-bound by the form through DataGrid1.DataSource.
    ''' </summary>
    Public HasUpdates As Boolean

    ' No rows added or removed from the grid: DataUnload copies row i back to record i.
    Public Sub New()
        ' The grid then shows no append row and allows no deletes, which keeps rows aligned with
        ' SRItemData by index.
        AllowNew = False
        AllowRemove = False
    End Sub

    ''' <summary>
    ''' BindingList routes Add and Insert through this override, so every stored row has Parent set
    ''' to this list.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SItemFileRow)
        item.Parent = Me
        MyBase.InsertItem(index, item)
    End Sub

    ' Tells the grid that the row's values changed.
    Friend Sub SItemFileRowChanged(ByVal row As SItemFileRow)
        ' IndexOf finds the row by reference, and ResetItem raises an item-changed notification so
        ' the grid redraws that row.
        ResetItem(IndexOf(row))
    End Sub
End Class
