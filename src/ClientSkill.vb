' Opens one skill BMD file for editing in a DataGrid and writes it back. Load reads the raw bytes,
' picks a 52- or 60-byte record layout from the file length, decrypts and parses the bytes into
' records, and binds one CSkillFileRow per record to the grid. Grid edits stay in the bound list
' until DataUnload copies them back into records by position. Saving, closing with pending updates
' and exporting all call DataUnload first. Saving then encodes and encrypts records with the
' layout values chosen at load, writes the file and calls FixCRC.
Option Strict Off
Option Explicit On

''' <summary>
''' Each instance edits one file. btnOpenAlternate creates further instances, and every instance
''' keeps its own records, layout fields and grid list.
''' </summary>
Public Class ClientSkill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed as IBindingList, so Item returns Object. Reads such as m_Cskillfile.Item(i).ID and
    ''' DataGrid1.DataSource.HasUpdates compile only because Option Strict is Off, and their members
    ''' are resolved at run time.
    ''' </summary>
    Dim m_Cskillfile As System.ComponentModel.IBindingList
    ''' <summary>
    ''' Must be set before Show, because Load reads both. The full path is filepath followed
    ''' directly by filename, so filepath needs its own trailing separator.
    ''' </summary>
    Friend filename As String, filepath As String
    ''' <summary>
    ''' Parsed records, or Nothing after a failed parse, which Closing checks to skip saving. Index
    ''' i matches grid row i.
    ''' </summary>
    Friend records() As CSkill
    Dim afterCurrentCellChanged As Boolean
    ''' <summary>
    ''' Layout flag chosen in Load: 2 with 52-byte records, 0 with 60-byte records. The same value
    ''' goes to DecryptSBMD, EncodeSkillBMD and EncryptSBMD, and a value of 0 also adds the unka to
    ''' unkh columns.
    ''' </summary>
    Dim fsjmp As Integer
    ''' <summary>
    ''' Starts at 52 and is switched to 60 in Load when the length test fails. It is kept so
    ''' EncryptSBMD gets the same record length on save.
    ''' </summary>
    Dim reclen As Integer = 52

#Region "Event Handlers"
    ''' <summary>
    ''' Runs when the form loads. It reads, decrypts and parses the file, shows its CRC, fills the
    ''' grid and builds the column styles. When parsing gives Nothing, it closes the form and
    ''' returns early.
    ''' </summary>
    Private Sub ClientSkill_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temp As Object
        ' The current cursor is saved here so the end of Load can restore it.
        temp = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Display filename in window caption.
        Me.Text = FenraTo.Globals.Appname & " - " & filename

        'Create reader and open file.
        Dim path As String = filepath & filename
        Dim d() As Byte = ReadLFile(path)
        ' UBound is the length minus one, so this tests whether the length minus 4 divides by 52.
        ' A 524-byte file gives (523-3)/52 = 10, a whole number, so the 52 layout stays with fsjmp
        ' 2. A 604-byte file gives 600/52, about 11.54, so reclen becomes 60 and fsjmp 0.
        If ((UBound(d) - 3) / 52) <> Int((UBound(d) - 3) / 52) Then
            fsjmp = 0
            reclen = 60
        Else
            fsjmp = 2
        End If

        ' Decrypts with the layout just chosen. This result, not d, is what ParseSkillBMD reads.
        Dim id() As Byte = BMDFuntions.DecryptSBMD(d, reclen, 0, fsjmp)
        ' ReDim Preserve gives crcdata a new, shorter array, so d keeps its full length. crcdata
        ' holds every byte but the last four; a 524-byte file gives UBound 519, which is 520
        ' bytes.
        Dim crcdata As Byte() = d : ReDim Preserve crcdata(UBound(crcdata) - 4)
        Dim crc As New FenraTo.ValrerelCRC
        ' The value GetECRC computes over the trimmed bytes is only displayed. Nothing in this
        ' form compares it with anything.
        txtCRC.Text = crc.GetECRC(filepath, filename, crcdata)

        records = BMDFuntions.ParseSkillBMD(id)
        ' A failed parse closes the form during Load. The Closing handler then sees records Is
        ' Nothing and skips the save prompt.
        If records Is Nothing Then Me.Close() : Me.Dispose() : Exit Sub

        ' Grid rows are built from records in order, so row i matches records(i). DataUnload
        ' depends on that.
        m_Cskillfile = New CSkillFileGridData()

        Dim i As Integer

        ' One row per record, each wrapping records(i), so the list index equals the record index.
        For i = 0 To UBound(records)
            m_Cskillfile.Add(New CSkillFileRow(records(i)))
        Next

        ' Populate datagrid
        DataGrid1.DataSource = m_Cskillfile

        ' Each column MappingName below must name a CSkillFileRow property for the column to bind
        ' to it.
        Dim cstyle As New DataGridTableStyle
        ' The table style takes effect only when this name matches the list name the grid reports
        ' for m_Cskillfile, which is its class name.
        cstyle.MappingName = "CSkillFileGridData"
        Dim tcstyle As DataGridTextBoxColumn

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "ID"
        tcstyle.HeaderText = "ID"
        tcstyle.Width = 30
        tcstyle.NullText = "N/A"
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "Name"
        tcstyle.HeaderText = "Skill Name"
        tcstyle.Width = 75
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "DL"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        ' Header text does not follow the property name. Level is headed Min. Damage, and Damage
        ' below is headed Max. Damage, so edits in those columns land in Level and Damage.
        tcstyle.MappingName = "Level"
        tcstyle.HeaderText = "Min. Damage"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "Damage"
        tcstyle.HeaderText = "Max. Damage"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "Mana"
        tcstyle.HeaderText = "Mana Req."
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk1"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "AG"
        tcstyle.HeaderText = "AG Req."
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk2"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        ' Distance is shown under the header Range.
        tcstyle.MappingName = "Distance"
        tcstyle.HeaderText = "Range"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk3"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk4"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk6"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk5"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "DWSM"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "Magic"
        tcstyle.HeaderText = "Magic"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk7"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk8"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "unk9"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "Skill"
        tcstyle.HeaderText = "Skill"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "DKBK"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "EME"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        tcstyle = New DataGridTextBoxColumn
        tcstyle.MappingName = "MG"
        tcstyle.HeaderText = "???"
        tcstyle.Width = 30
        tcstyle.NullText = " "
        cstyle.GridColumnStyles.Add(tcstyle)

        ' Only the 60-byte layout shows the eight unka to unkh columns. In that layout the DW/SM,
        ' DK/BK, E/ME, MG and DL headers go on unkd to unkh, while DWSM, DKBK, EME, MG and DL stay
        ' headed ???.
        If fsjmp = 0 Then
            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unka"
            tcstyle.HeaderText = "???"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unkb"
            tcstyle.HeaderText = "???"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unkc"
            tcstyle.HeaderText = "???"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unkd"
            tcstyle.HeaderText = "DW/SM"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unke"
            tcstyle.HeaderText = "DK/BK"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unkf"
            tcstyle.HeaderText = "E/ME"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unkg"
            tcstyle.HeaderText = "MG"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)

            tcstyle = New DataGridTextBoxColumn
            tcstyle.MappingName = "unkh"
            tcstyle.HeaderText = "DL"
            tcstyle.Width = 30
            tcstyle.NullText = " "
            cstyle.GridColumnStyles.Add(tcstyle)
        End If

        DataGrid1.TableStyles.Add(cstyle)

        ' Restores the saved cursor. The early return after a failed parse does not reach this
        ' step.
        System.Windows.Forms.Cursor.Current = temp
    End Sub

    ''' <summary>
    ''' Only the height follows the window; the grid width is left as it is.
    ''' </summary>
    Private Sub ClientSkill_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Readjust datagrid's size to fit window.
        DataGrid1.Height = Me.Height - 75
    End Sub

    ''' <summary>
    ''' When the grid has pending updates, copies them into records, asks whether to save, and
    ''' writes the file the same way btnSave does. The close always goes ahead, because e.Cancel is
    ''' never set.
    ''' </summary>
    Private Sub ClientSkill_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records Is Nothing Then Exit Sub
        ' If data grid has been changed then check whether
        ' to save data to file.
        If DataGrid1.DataSource.HasUpdates Then
            Dim temp As Object
            temp = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Grid edits live in m_Cskillfile, but records is what gets encoded. This copy must
            ' happen before EncodeSkillBMD.
            DataUnload()
            ' If PromptToSave returns False, the grid edits are already in records but nothing is
            ' written.
            If PromptToSave() Then
                Dim path As String = filepath & filename
                ' Encodes and encrypts with the fsjmp and reclen from Load, so the saved file
                ' keeps the layout it was read with.
                Dim sd() As Byte = BMDFuntions.EncodeSkillBMD(records, fsjmp)
                Dim d() As Byte = BMDFuntions.EncryptSBMD(sd, reclen, 0, fsjmp)
                ' The cursor is restored before WriteLFile and any message box.
                System.Windows.Forms.Cursor.Current = temp
                If WriteLFile(path, d) Then
                    ' FixCRC gets only the folder and name, not the bytes, so it must run after
                    ' WriteLFile has put them on disk. The message appears only when both calls
                    ' return True.
                    If FixCRC(filepath, filename) Then
                        MsgBox("File Saved")
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Subs"
    ''' <summary>
    ''' Copies row i to records(i) by position. The grid must not hold more rows than records. The
    ''' unka to unkh fields are copied even in the 52 layout, where they are not shown.
    ''' </summary>
    Private Sub DataUnload()
        ' Copy data from data grid to array.
        Dim i As Integer
        ' The count comes from the grid list, and with zero rows nothing is copied. Each item
        ' comes back as Object, and its properties are read late-bound.
        Dim count As Integer = m_Cskillfile.Count

        For i = 0 To count - 1
            ' Adding a CSkill field means adding it here, to CSkillFileRow, to the column styles
            ' and to the export, or it will not round-trip through the grid.
            records(i).ID = m_Cskillfile.Item(i).ID
            records(i).Name = m_Cskillfile.Item(i).Name
            records(i).DL = m_Cskillfile.Item(i).DL
            records(i).Level = m_Cskillfile.Item(i).Level
            records(i).Damage = m_Cskillfile.Item(i).Damage
            records(i).Mana = m_Cskillfile.Item(i).Mana
            records(i).unk1 = m_Cskillfile.Item(i).unk1
            records(i).AG = m_Cskillfile.Item(i).AG
            records(i).unk2 = m_Cskillfile.Item(i).unk2
            records(i).Distance = m_Cskillfile.Item(i).Distance
            records(i).unk3 = m_Cskillfile.Item(i).unk3
            records(i).unk4 = m_Cskillfile.Item(i).unk4
            records(i).unk6 = m_Cskillfile.Item(i).unk6
            records(i).unk5 = m_Cskillfile.Item(i).unk5
            records(i).Skill = m_Cskillfile.Item(i).Skill
            records(i).Magic = m_Cskillfile.Item(i).Magic
            records(i).unk7 = m_Cskillfile.Item(i).unk7
            records(i).unk8 = m_Cskillfile.Item(i).unk8
            records(i).unk9 = m_Cskillfile.Item(i).unk9
            records(i).DWSM = m_Cskillfile.Item(i).DWSM
            records(i).DKBK = m_Cskillfile.Item(i).DKBK
            records(i).EME = m_Cskillfile.Item(i).EME
            records(i).MG = m_Cskillfile.Item(i).MG
            records(i).unka = m_Cskillfile.Item(i).unka
            records(i).unkb = m_Cskillfile.Item(i).unkb
            records(i).unkc = m_Cskillfile.Item(i).unkc
            records(i).unkd = m_Cskillfile.Item(i).unkd
            records(i).unke = m_Cskillfile.Item(i).unke
            records(i).unkf = m_Cskillfile.Item(i).unkf
            records(i).unkg = m_Cskillfile.Item(i).unkg
            records(i).unkh = m_Cskillfile.Item(i).unkh

        Next
    End Sub
#End Region

    ''' <summary>
    ''' Saves without a prompt and without checking HasUpdates, so it also rewrites an unchanged
    ''' file. The steps match the Closing path: copy rows back, encode, encrypt, write, then run
    ''' FixCRC.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim temp As Object
        temp = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        DataUnload()
        Dim path As String = filepath & filename
        Dim sd() As Byte = BMDFuntions.EncodeSkillBMD(records, fsjmp)
        Dim d() As Byte = BMDFuntions.EncryptSBMD(sd, reclen, 0, fsjmp)
        System.Windows.Forms.Cursor.Current = temp
        ' If WriteLFile or FixCRC returns False, the save ends with no message here and HasUpdates
        ' stays set.
        If WriteLFile(path, d) Then
            If FixCRC(filepath, filename) Then
                MsgBox("File Saved")
                ' Cleared only once the file is written, so that closing after this save does not
                ' prompt again, but does after a failed one.
                DataGrid1.DataSource.HasUpdates = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one tab-separated text line per record with 31 fields in a fixed order, the last
    ''' being unkh with no trailing tab. unka to unkh are written in both layouts.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Export reads from records, so pending grid edits are copied in first.
        If DataGrid1.DataSource.HasUpdates Then DataUnload()
        ' Sized from records, not from the grid, so the export always has one line per record.
        Dim s(UBound(records)) As String
        Dim i As Integer
        For i = 0 To UBound(s)
            ' This field order differs from the grid's column order: here Skill and Magic follow
            ' unk5, and DWSM comes after unk9. Anything reading the export must follow this order.
            s(i) = records(i).ID.ToString & vbTab
            s(i) &= records(i).Name.ToString & vbTab
            s(i) &= records(i).DL.ToString & vbTab
            s(i) &= records(i).Level.ToString & vbTab
            s(i) &= records(i).Damage.ToString & vbTab
            s(i) &= records(i).Mana.ToString & vbTab
            s(i) &= records(i).unk1.ToString & vbTab
            s(i) &= records(i).AG.ToString & vbTab
            s(i) &= records(i).unk2.ToString & vbTab
            s(i) &= records(i).Distance.ToString & vbTab
            s(i) &= records(i).unk3.ToString & vbTab
            s(i) &= records(i).unk4.ToString & vbTab
            s(i) &= records(i).unk6.ToString & vbTab
            s(i) &= records(i).unk5.ToString & vbTab
            s(i) &= records(i).Skill.ToString & vbTab
            s(i) &= records(i).Magic.ToString & vbTab
            s(i) &= records(i).unk7.ToString & vbTab
            s(i) &= records(i).unk8.ToString & vbTab
            s(i) &= records(i).unk9.ToString & vbTab
            s(i) &= records(i).DWSM.ToString & vbTab
            s(i) &= records(i).DKBK.ToString & vbTab
            s(i) &= records(i).EME.ToString & vbTab
            s(i) &= records(i).MG.ToString & vbTab
            s(i) &= records(i).unka.ToString & vbTab
            s(i) &= records(i).unkb.ToString & vbTab
            s(i) &= records(i).unkc.ToString & vbTab
            s(i) &= records(i).unkd.ToString & vbTab
            s(i) &= records(i).unke.ToString & vbTab
            s(i) &= records(i).unkf.ToString & vbTab
            s(i) &= records(i).unkg.ToString & vbTab
            s(i) &= records(i).unkh.ToString
        Next
        ' The dialog opens in the source folder with the source file name filled in. Text is
        ' written only when the user picks OK.
        ExportSave.FileName = filename
        ExportSave.InitialDirectory = filepath
        If ExportSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            WriteTXTFile(ExportSave.FileName, s)
            MsgBox("File Exported To" & vbLf & vbCr & ExportSave.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Opens another skill file in a new, separate ClientSkill window, leaving this form's records
    ''' and edits untouched. If ChooseFile returns a Nothing path, the method ends and no window
    ''' opens.
    ''' </summary>
    Private Sub btnOpenAlternate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenAlternate.Click
        Dim filedata As Globals.FileData
        filedata = ChooseFile(filepath, "Skill BMD File (*.bmd) | *.bmd", "bmd")
        If filedata.Path Is Nothing Then Exit Sub
        Dim f As New FenraTo.ClientSkill
        ' Both fields are set before Show, because the new form's Load reads them.
        f.filename = filedata.Name
        f.filepath = filedata.Path
        f.Show()
    End Sub

End Class

''' <summary>
''' The grid rows of ClientSkill, one a CSkill record; the property names are the grid's column
''' MappingNames, which DataUnload reads back.
''' </summary>
Public Class CSkillFileGridData
    Inherits TableGridData(Of CSkill, CSkillFileRow)
End Class

''' <summary>
''' One grid row over a CSkill held in m_MyData from TableRow; each property gets and sets the
''' record field of the same name. Property names must stay equal to the column MappingNames and to
''' the names DataUnload reads back.
''' </summary>
Public Class CSkillFileRow
    Inherits TableRow(Of CSkill)

    ''' <summary>
    ''' Does not assign m_MyData. Rows built in ClientSkill_Load use the constructor that takes a
    ''' record.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores the record passed in from records(i); every property reads and writes this m_MyData.
    ''' </summary>
    Public Sub New(ByVal record As CSkill)
        m_MyData = record
    End Sub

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
    ''' <summary>
    ''' Shown in the grid under the header Min. Damage.
    ''' </summary>
    Public Property Level() As Integer
        Get
            Return m_MyData.Level
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Level = Value
        End Set
    End Property
    ''' <summary>
    ''' Shown in the grid under the header Max. Damage.
    ''' </summary>
    Public Property Damage() As Integer
        Get
            Return m_MyData.Damage
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Damage = Value
        End Set
    End Property
    Public Property Mana() As Integer
        Get
            Return m_MyData.Mana
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Mana = Value
        End Set
    End Property
    Public Property AG() As Integer
        Get
            Return m_MyData.AG
        End Get
        Set(ByVal Value As Integer)
            m_MyData.AG = Value
        End Set
    End Property
    ''' <summary>
    ''' Shown in the grid under the header Range.
    ''' </summary>
    Public Property Distance() As Integer
        Get
            Return m_MyData.Distance
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Distance = Value
        End Set
    End Property
    Public Property unk1() As Integer
        Get
            Return m_MyData.unk1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk1 = Value
        End Set
    End Property
    Public Property unk2() As Integer
        Get
            Return m_MyData.unk2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk2 = Value
        End Set
    End Property
    Public Property unk3() As Integer
        Get
            Return m_MyData.unk3
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk3 = Value
        End Set
    End Property
    Public Property unk4() As Integer
        Get
            Return m_MyData.unk4
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk4 = Value
        End Set
    End Property
    Public Property Magic() As Integer
        Get
            Return m_MyData.Magic
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Magic = Value
        End Set
    End Property
    Public Property unk5() As Integer
        Get
            Return m_MyData.unk5
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk5 = Value
        End Set
    End Property
    ''' <summary>
    ''' Exported right after unk5, but shown near the end of the grid's columns.
    ''' </summary>
    Public Property Skill() As Integer
        Get
            Return m_MyData.Skill
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Skill = Value
        End Set
    End Property
    Public Property unk6() As Integer
        Get
            Return m_MyData.unk6
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk6 = Value
        End Set
    End Property
    Public Property unk7() As Integer
        Get
            Return m_MyData.unk7
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk7 = Value
        End Set
    End Property
    Public Property unk8() As Integer
        Get
            Return m_MyData.unk8
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk8 = Value
        End Set
    End Property
    Public Property unk9() As Integer
        Get
            Return m_MyData.unk9
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unk9 = Value
        End Set
    End Property
    ''' <summary>
    ''' Headed ??? in the grid; the DW/SM header belongs to unkd in the 60-byte layout.
    ''' </summary>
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
    ''' <summary>
    ''' Headed ??? in the grid; the DL header belongs to unkh in the 60-byte layout.
    ''' </summary>
    Public Property DL() As Integer
        Get
            Return m_MyData.DL
        End Get
        Set(ByVal Value As Integer)
            m_MyData.DL = Value
        End Set
    End Property
    ''' <summary>
    ''' unka to unkh get grid columns only in the 60-byte layout, but DataUnload copies them back
    ''' and the export writes them in both layouts.
    ''' </summary>
    Public Property unka() As Integer
        Get
            Return m_MyData.unka
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unka = Value
        End Set
    End Property
    Public Property unkb() As Integer
        Get
            Return m_MyData.unkb
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkb = Value
        End Set
    End Property
    Public Property unkc() As Integer
        Get
            Return m_MyData.unkc
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkc = Value
        End Set
    End Property
    ''' <summary>
    ''' Headed DW/SM in the grid, in the 60-byte layout only.
    ''' </summary>
    Public Property unkd() As Integer
        Get
            Return m_MyData.unkd
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkd = Value
        End Set
    End Property
    Public Property unke() As Integer
        Get
            Return m_MyData.unke
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unke = Value
        End Set
    End Property
    Public Property unkf() As Integer
        Get
            Return m_MyData.unkf
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkf = Value
        End Set
    End Property
    Public Property unkg() As Integer
        Get
            Return m_MyData.unkg
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkg = Value
        End Set
    End Property
    ''' <summary>
    ''' Headed DL in the grid, in the 60-byte layout only, and written as the last export field.
    ''' </summary>
    Public Property unkh() As Integer
        Get
            Return m_MyData.unkh
        End Get
        Set(ByVal Value As Integer)
            m_MyData.unkh = Value
        End Set
    End Property
End Class
