' Loads a monster text file into an editable grid and writes it back when the user saves. On load,
' the file at filepath & filename is read and parsed into the SRMonData array. Each record is
' wrapped in an SmonFileRow inside an SmonFileGridData list, and the grid shows it through one
' table style whose columns map to the row properties. A committed grid edit sets the list's
' HasUpdates flag through the row's Parent. Saving, from the button or from the prompt at closing,
' first runs DataUnload to copy each row back into SRMonData by position, then encodes the array
' and writes it to the same path.
Option Explicit On 
Imports System.IO
Public Class ServerMonster

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Parsed records, filled once at load; element x is the record behind grid row x, and
    ''' DataUnload relies on that positional match when writing edits back.
    ''' </summary>
    Friend SRMonData() As Smon

    ''' <summary>
    ''' Both must be set before the form loads; Load and both save paths read them.
    ''' </summary>
    Friend filename As String
    ''' <summary>
    ''' Joined to filename with no separator added, so it needs its own trailing separator: "data\"
    ''' &amp; "m.txt" gives "data\m.txt", but "data" gives "datam.txt".
    ''' </summary>
    Friend filepath As String
    ''' <summary>
    ''' Runs in this order: read and parse the file, build the bound list, then add the table style.
    ''' The wait cursor stays on throughout and is put back at the end.
    ''' </summary>
    Private Sub ServerMonster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oldCursor As Object

        oldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Appname is defined outside this file; only the file name, not the path, goes into the
        ' title.
        Me.Text = Appname & " - " & filename

        Dim path As String
        Dim RawTEXTData() As String
        path = filepath & filename

        RawTEXTData = CommonFunctions.ReadTXTFile(path)

        ' The parse result replaces SRMonData wholesale, so any earlier contents of the field are
        ' discarded.
        SRMonData = TXTFunctions.ParseServerMonster(RawTEXTData)
        ' A fresh list starts with HasUpdates False, and the Add calls below leave it False
        ' because only SmonFileRow.EndEdit sets it.
        m_Smonfile = New SmonFileGridData
        Dim x As Integer
        x = 0
        ' Rows are added in array order, so row x wraps SRMonData(x); an empty array has UBound -1
        ' and produces no rows.
        For x = 0 To UBound(SRMonData)
            m_Smonfile.Add(New SmonFileRow(SRMonData(x)))
        Next
        ' DataSource is this same SmonFileGridData object, which is why the closing and save
        ' handlers can read and reset HasUpdates through DataGrid1.DataSource.
        DataGrid1.DataSource = m_Smonfile

        Dim CommonTableStyle As New DataGridTableStyle
        Dim ColumnStyle As DataGridTextBoxColumn

        ' For a grid bound to a list, a table style is used only when its MappingName equals the
        ' list's type name, so renaming SmonFileGridData would silently drop every column setting
        ' below.
        CommonTableStyle.MappingName = "SmonFileGridData"

        'Column - Index
        ColumnStyle = New DataGridTextBoxColumn
        ' Each column's MappingName must spell an SmonFileRow property name exactly for the column
        ' to bind; the HeaderText is free text shown to the user.
        ColumnStyle.MappingName = "Index"
        ColumnStyle.HeaderText = "Number"
        ' Widths are in pixels; every column except Name uses 30.
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)


        'Column - Rate
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "Rate"
        ColumnStyle.HeaderText = "Rate"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - Name
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "Name"
        ColumnStyle.HeaderText = "Name"
        ColumnStyle.Width = 100
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - Level
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "Level"
        ColumnStyle.HeaderText = "Level"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - HP
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "HP"
        ColumnStyle.HeaderText = "HP"
        ColumnStyle.Width = 30
        ' HP, MP and Defense leave NullText at its default; the bound properties are Integer and
        ' never return Nothing, so the setting has no visible effect here.
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - MP
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "MP"
        ColumnStyle.HeaderText = "MP"
        ColumnStyle.Width = 30
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)


        'Column - DamMin
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DamMin"
        ColumnStyle.HeaderText = "Min Dmg"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DamMax
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DamMax"
        ColumnStyle.HeaderText = "Max Dmg"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - Defense
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "Defense"
        ColumnStyle.HeaderText = "Defense"
        ColumnStyle.Width = 30
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - MDefense
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "MDefense"
        ColumnStyle.HeaderText = "Magic Defense"
        ColumnStyle.Width = 30
        ' MDefense shows a blank rather than "N/A" for a null cell, unlike the other columns.
        ColumnStyle.NullText = " "
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - AttackRate
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "AttackRate"
        ColumnStyle.HeaderText = "Attack Rate"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DefenseRate
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DefenseRate"
        ColumnStyle.HeaderText = "Defense Rate"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - MoveRange
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "MoveRange"
        ColumnStyle.HeaderText = "Move Range"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - AttackType
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "AttackType"
        ColumnStyle.HeaderText = "Attack Type"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - AttackRange
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "AttackRange"
        ColumnStyle.HeaderText = "Attack Range"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - ViewRange
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "ViewRange"
        ColumnStyle.HeaderText = "View Range"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - MoveSpeed
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "MoveSpeed"
        ColumnStyle.HeaderText = "Move Speed"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - AttackSpeed
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "AttackSpeed"
        ColumnStyle.HeaderText = "Attack Speed"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - RegenTime
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "RegenTime"
        ColumnStyle.HeaderText = "Regen Time"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - Attrib
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "Attrib"
        ColumnStyle.HeaderText = "Attribute"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - ItemRate
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "ItemRate"
        ColumnStyle.HeaderText = "Item Rate"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - Money
        ColumnStyle = New DataGridTextBoxColumn
        ' The mapping is MoneyRate, matching the row property, even though the grid header reads
        ' "Zen Rate".
        ColumnStyle.MappingName = "MoneyRate"
        ColumnStyle.HeaderText = "Zen Rate"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - MaxItemLevel
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "MaxItemLevel"
        ColumnStyle.HeaderText = "Max Item"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DWind
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DWind"
        ColumnStyle.HeaderText = "Resist Wind"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DPoi 
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DPoi"
        ColumnStyle.HeaderText = "Resist Poison"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DIce 
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DIce"
        ColumnStyle.HeaderText = "Resist Ice"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DLight
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DLight"
        ColumnStyle.HeaderText = "Resist Lightning"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)

        'Column - DFire
        ColumnStyle = New DataGridTextBoxColumn
        ColumnStyle.MappingName = "DFire"
        ColumnStyle.HeaderText = "Resist Fire"
        ColumnStyle.Width = 30
        ColumnStyle.NullText = "N/A"
        CommonTableStyle.GridColumnStyles.Add(ColumnStyle)


        ' The style takes effect once it is added to TableStyles, after the DataSource above is
        ' already set.
        DataGrid1.TableStyles.Add(CommonTableStyle)

        System.Windows.Forms.Cursor.Current = oldCursor
    End Sub

    Private Sub ServerMonster_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the grid a fixed 75 pixels shorter than the form: a 500-pixel form gives a
        ' 425-pixel grid. Only the height follows the form.
        DataGrid1.Height = Me.Height - 75
    End Sub

    Private Sub ServerMonster_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim RawTEXTData() As String
        Dim oldCursor As Object
        ' HasUpdates is read late-bound on the DataSource; it is True only if some row edit was
        ' committed since the load or the last successful save.
        If DataGrid1.DataSource.HasUpdates Then
            oldCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' DataUnload runs before the prompt, so SRMonData already holds the edits whether or
            ' not the user chooses to save; the form closes in either case because e.Cancel is
            ' never set.
            DataUnload()

            If CommonFunctions.PromptToSave() Then
                Dim path As String
                path = filepath & filename

                ' Encodes the whole array, not just the changed rows, so the written file always
                ' reflects every record.
                RawTEXTData = TXTFunctions.EncodeServerMonster(SRMonData, "")
                System.Windows.Forms.Cursor.Current = oldCursor
                ' The confirmation appears only when WriteTXTFile reports success.
                If CommonFunctions.WriteTXTFile(path, RawTEXTData) Then MsgBox("File Saved")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes every grid row back into the record at the same index, one property per field. The
    ''' loop is bounded by m_Smonfile.Count, so it depends on the list never holding more rows than
    ''' SRMonData has elements. It must run before EncodeServerMonster, which reads only SRMonData.
    ''' </summary>
    Private Sub DataUnload()
        Dim x As Integer

        ' Row x maps to SRMonData(x) purely by position; there is no lookup by Index or Name.
        For x = 0 To m_Smonfile.Count - 1
            SRMonData(x).Index = m_Smonfile(x).Index
            SRMonData(x).Rate = m_Smonfile(x).Rate
            SRMonData(x).Name = m_Smonfile(x).Name
            SRMonData(x).Level = m_Smonfile(x).Level
            SRMonData(x).HP = m_Smonfile(x).HP
            SRMonData(x).MP = m_Smonfile(x).MP
            SRMonData(x).DamMin = m_Smonfile(x).DamMin
            SRMonData(x).DamMax = m_Smonfile(x).DamMax
            SRMonData(x).Defense = m_Smonfile(x).Defense
            SRMonData(x).MDefense = m_Smonfile(x).MDefense
            SRMonData(x).AttackRate = m_Smonfile(x).AttackRate
            SRMonData(x).DefenseRate = m_Smonfile(x).DefenseRate
            SRMonData(x).MoveRange = m_Smonfile(x).MoveRange
            SRMonData(x).AttackType = m_Smonfile(x).AttackType
            SRMonData(x).AttackRange = m_Smonfile(x).AttackRange
            SRMonData(x).ViewRange = m_Smonfile(x).ViewRange
            SRMonData(x).MoveSpeed = m_Smonfile(x).MoveSpeed
            SRMonData(x).AttackSpeed = m_Smonfile(x).AttackSpeed
            SRMonData(x).RegenTime = m_Smonfile(x).RegenTime
            SRMonData(x).Attrib = m_Smonfile(x).Attrib
            SRMonData(x).ItemRate = m_Smonfile(x).ItemRate
            SRMonData(x).MoneyRate = m_Smonfile(x).MoneyRate
            SRMonData(x).MaxItemLevel = m_Smonfile(x).MaxItemLevel
            SRMonData(x).DWind = m_Smonfile(x).DWind
            SRMonData(x).DPoi = m_Smonfile(x).DPoi
            SRMonData(x).DIce = m_Smonfile(x).DIce
            SRMonData(x).DLight = m_Smonfile(x).DLight
            SRMonData(x).DFire = m_Smonfile(x).DFire
        Next

    End Sub

    ' Allows updating bool cells with a single click, rather than needing a double click
    Dim afterCurrentCellChanged As Boolean
    ''' <summary>
    ''' Toggles a Boolean cell on a single click, but only on the click that follows a current-cell
    ''' change, and only in columns 4 to 6.
    ''' </summary>
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        ' MousePosition is in screen coordinates, so it is converted to grid client coordinates
        ' before HitTest.
        Dim p As System.Drawing.Point = DataGrid1.PointToClient(System.Windows.Forms.Control.MousePosition)
        Dim hti As DataGrid.HitTestInfo = DataGrid1.HitTest(p)

        Const COLUMN_HP As Integer = 4
        Const COLUMN_MP As Integer = 5
        Const COLUMN_DAMMIN As Integer = 6

        ' bm.Count is the number of rows in the bound list; the hti.Row < bm.Count test below
        ' keeps the cell access in range.
        Dim bm As BindingManagerBase = BindingContext(DataGrid1.DataSource, DataGrid1.DataMember)

        ' Debug.WriteLine is compiled only into debug builds, so this trace has no effect in
        ' release.
        Debug.WriteLine(hti.Row.ToString & "(" & bm.Count & "), " & hti.Column.ToString & ", " & hti.Type.ToString)

        ' Each clause must hold in turn; AndAlso stops at the first False one, so DataGrid1.Item
        ' is read only for a real cell within range.
        If afterCurrentCellChanged AndAlso hti.Row < bm.Count AndAlso hti.Type = DataGrid.HitTestType.Cell AndAlso (hti.Column = COLUMN_HP Or hti.Column = COLUMN_MP Or hti.Column = COLUMN_DAMMIN) AndAlso TypeOf DataGrid1.Item(hti.Row, hti.Column) Is Boolean Then
            ' Only a Boolean cell is toggled; the monster grid's columns 4 to 6 (HP, MP, Min Dmg)
            ' hold numbers, so a click there just selects the cell.
            DataGrid1.Item(hti.Row, hti.Column) = Not CType(DataGrid1.Item(hti.Row, hti.Column), Boolean)
        End If

        ' Reset on every click, so a second click on the same cell cannot toggle again until the
        ' current cell changes.
        afterCurrentCellChanged = False
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        ' Sets the flag that the next DataGrid1_Click checks before toggling.
        afterCurrentCellChanged = True
    End Sub

    ''' <summary>
    ''' Holds the same SmonFileGridData object that the grid is bound to; DataUnload reads its rows
    ''' by index.
    ''' </summary>
    Private m_Smonfile As System.ComponentModel.IBindingList
    ''' <summary>
    ''' Follows the same steps as the save inside the closing handler, but without the prompt and
    ''' without checking HasUpdates, so it writes even when nothing has been edited.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim RawTEXTData() As String

        Dim oldCursor As Object
        oldCursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Run before encoding so that SRMonData carries the grid's current values.
        DataUnload()

        Dim path As String
        path = filepath & filename

        RawTEXTData = TXTFunctions.EncodeServerMonster(SRMonData, "")
        System.Windows.Forms.Cursor.Current = oldCursor
        ' Cleared once written, so closing afterwards does not ask again unless further edits set
        ' it, and a failed write still leaves the edits to the prompt.
        If CommonFunctions.WriteTXTFile(path, RawTEXTData) Then MsgBox("File Saved") : DataGrid1.DataSource.HasUpdates = False
    End Sub

End Class

''' <summary>
''' The grid's list of SmonFileRow. HasUpdates turns True when a row edit is committed; the form
''' sets it False on save.
''' </summary>
Public Class SmonFileGridData
    Inherits System.ComponentModel.BindingList(Of SmonFileRow)
    ''' <summary>
    ''' Set True by SmonFileRow.EndEdit and set False by the form after a successful save; loading
    ''' rows never changes it.
    ''' </summary>
    Public HasUpdates As Boolean

    ' No rows added or removed from the grid: DataUnload copies row x back to record x.
    Public Sub New()
        AllowNew = False
        AllowRemove = False
    End Sub

    ''' <summary>
    ''' BindingList routes Add through InsertItem, so every row added at load gets its Parent set
    ''' here before it is stored.
    ''' </summary>
    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SmonFileRow)
        ' Gives the row a link back to this list, which EndEdit uses to set HasUpdates.
        item.Parent = Me
        MyBase.InsertItem(index, item)
    End Sub
End Class

''' <summary>
''' Wraps one Smon for the grid, as SItemFileRow wraps an Sitem.
''' </summary>
Public Class SmonFileRow
    Implements System.ComponentModel.IEditableObject
    ''' <summary>
    ''' Set by SmonFileGridData.InsertItem; a row that was never added to that list has no Parent,
    ''' and EndEdit needs one whenever an edit is open.
    ''' </summary>
    Public Parent As SmonFileGridData
    ''' <summary>
    ''' The wrapped record. Every property below reads and writes the field of the same name on it.
    ''' </summary>
    Private m_MyData As Smon
    ''' <summary>
    ''' Snapshot taken by BeginEdit and put back by CancelEdit.
    ''' </summary>
    Private m_BackupData As Smon
    ''' <summary>
    ''' True between BeginEdit and the matching EndEdit or CancelEdit; it guards against a second
    ''' BeginEdit replacing the snapshot.
    ''' </summary>
    Private m_Editing As Boolean

    ''' <summary>
    ''' Like every property in this class, it forwards straight to m_MyData with no range check or
    ''' conversion, so the grid can store any Integer the user types.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return m_MyData.Index
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Index = Value
        End Set
    End Property
    Public Property Rate() As Integer
        Get
            Return m_MyData.Rate
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Rate = Value
        End Set
    End Property
    ''' <summary>
    ''' The only String property; the others are Integer.
    ''' </summary>
    Public Property Name() As String
        Get
            Return m_MyData.Name
        End Get
        Set(ByVal Value As String)
            m_MyData.Name = Value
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
    Public Property HP() As Integer
        Get
            Return m_MyData.HP
        End Get
        Set(ByVal Value As Integer)
            m_MyData.HP = Value
        End Set
    End Property
    Public Property MP() As Integer
        Get
            Return m_MyData.MP
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MP = Value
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
    Public Property Defense() As Integer
        Get
            Return m_MyData.Defense
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Defense = Value
        End Set
    End Property
    Public Property MDefense() As Integer
        Get
            Return m_MyData.MDefense
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MDefense = Value
        End Set
    End Property
    Public Property AttackRate() As Integer
        Get
            Return m_MyData.AttackRate
        End Get
        Set(ByVal Value As Integer)
            m_MyData.AttackRate = Value
        End Set
    End Property
    Public Property DefenseRate() As Integer
        Get
            Return m_MyData.DefenseRate
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DefenseRate = Value
        End Set
    End Property
    Public Property MoveRange() As Integer
        Get
            Return m_MyData.MoveRange
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MoveRange = Value
        End Set
    End Property
    Public Property AttackType() As Integer
        Get
            Return m_MyData.AttackType
        End Get
        Set(ByVal Value As Integer)
            m_MyData.AttackType = Value
        End Set
    End Property
    Public Property AttackRange() As Integer
        Get
            Return m_MyData.AttackRange
        End Get
        Set(ByVal Value As Integer)
            m_MyData.AttackRange = Value
        End Set
    End Property
    Public Property ViewRange() As Integer
        Get
            Return m_MyData.ViewRange
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ViewRange = Value
        End Set
    End Property
    Public Property MoveSpeed() As Integer
        Get
            Return m_MyData.MoveSpeed
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MoveSpeed = Value
        End Set
    End Property
    Public Property AttackSpeed() As Integer
        Get
            Return m_MyData.AttackSpeed
        End Get
        Set(ByVal Value As Integer)
            m_MyData.AttackSpeed = Value
        End Set
    End Property
    Public Property RegenTime() As Integer
        Get
            Return m_MyData.RegenTime
        End Get
        Set(ByVal Value As Integer)
            m_MyData.RegenTime = Value
        End Set
    End Property
    Public Property Attrib() As Integer
        Get
            Return m_MyData.Attrib
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Attrib = Value
        End Set
    End Property
    Public Property ItemRate() As Integer
        Get
            Return m_MyData.ItemRate
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ItemRate = Value
        End Set
    End Property
    Public Property MoneyRate() As Integer
        Get
            Return m_MyData.MoneyRate
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MoneyRate = Value
        End Set
    End Property
    Public Property MaxItemLevel() As Integer
        Get
            Return m_MyData.MaxItemLevel
        End Get
        Set(ByVal Value As Integer)
            m_MyData.MaxItemLevel = Value
        End Set
    End Property
    Public Property DWind() As Integer
        Get
            Return m_MyData.DWind
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DWind = Value
        End Set
    End Property
    Public Property DPoi() As Integer
        Get
            Return m_MyData.DPoi
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DPoi = Value
        End Set
    End Property
    Public Property DIce() As Integer
        Get
            Return m_MyData.DIce
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DIce = Value
        End Set
    End Property
    Public Property DLight() As Integer
        Get
            Return m_MyData.DLight
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DLight = Value
        End Set
    End Property
    Public Property DFire() As Integer
        Get
            Return m_MyData.DFire
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DFire = Value
        End Set
    End Property
    ''' <summary>
    ''' Takes one parsed record; DataUnload later reads the values back through these properties.
    ''' </summary>
    Public Sub New(ByVal record As Smon)
        m_MyData = record
    End Sub
    ''' <summary>
    ''' The grid calls this when a cell edit starts. Repeated calls during one edit keep the first
    ''' snapshot, so a later CancelEdit restores the values from before the edit began.
    ''' </summary>
    Public Sub BeginEdit() Implements System.ComponentModel.IEditableObject.BeginEdit
        If Not m_Editing Then
            m_BackupData = m_MyData
            m_Editing = True
        End If
    End Sub
    ''' <summary>
    ''' Restores the snapshot only if an edit is open; otherwise it does nothing.
    ''' </summary>
    Public Sub CancelEdit() Implements System.ComponentModel.IEditableObject.CancelEdit
        If m_Editing Then
            m_MyData = m_BackupData
            m_Editing = False
        End If
    End Sub
    ''' <summary>
    ''' Any committed edit marks the list as changed, even one that leaves every value as it was. An
    ''' EndEdit with no open edit leaves HasUpdates alone.
    ''' </summary>
    Public Sub EndEdit() Implements System.ComponentModel.IEditableObject.EndEdit
        If m_Editing Then
            Parent.HasUpdates = True
        End If
        ' Cleared unconditionally, so a stray EndEdit also leaves the row ready for a fresh
        ' BeginEdit snapshot.
        m_Editing = False
    End Sub
End Class
