Option Strict Off
''' <summary>
''' This form loads an item option file, shows one grid row per option, and saves or exports the
''' rows.
''' </summary>
Public Class ClientItemOption

    ''' <summary>
    ''' Only the designer controls are built here. No file is read until the Load event fires, so
    ''' the fields below can still be assigned between New and Show.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Load binds this list of row wrappers to DataGrid1. Closing, btnSave and btnExport reach its
    ''' HasUpdates flag through DataGrid1.DataSource rather than through this field, so both must
    ''' refer to the same object.
    ''' </summary>
    Private m_Citemoptionfile As System.ComponentModel.IBindingList
    ''' <summary>
    ''' Load reads both fields, so the creator sets them before Show, as btnOpenAlternate_Click does.
    ''' </summary>
    Friend filename As String 'These need to be set when the form is created
    ''' <summary>
    ''' Holds one entry per parsed option, in file order. Grid row i wraps records(i), and both
    ''' DataUnload and the export loop rely on that index pairing.
    ''' </summary>
    Friend records() As Globals.CIOption
    ''' <summary>
    ''' Holds the directory part of the path. Load, Closing and btnSave each join it to filename,
    ''' while FixCRC receives the two parts separately.
    ''' </summary>
    Friend filepath As String
    Private afterCurrentCellChanged As Boolean
    ''' <summary>
    ''' Reads the file, decrypts it and parses it into records, wraps each record in a grid row and
    ''' binds the list. It then builds one column style per row property. Every later save or export
    ''' starts from the records filled here.
    ''' </summary>
    Private Sub ClientItemOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new column object is created for each grid column. Each one is added to the style
        ' before the variable is reassigned, so reusing the variable loses nothing.
        Dim c As DataGridTextBoxColumn

        ' The previous cursor is restored once loading finishes.
        Dim LastCursor As Object = Cursor.Current
        ' The steps below read and decode the whole file synchronously, and the wait cursor covers
        ' that time.
        Cursor.Current = Cursors.WaitCursor
        ' The title carries the file name alone, not the folder. Two windows opened on same-named
        ' files in different folders therefore show the same title.
        Me.Text = Globals.Appname & " - " & filename

        ' The path is plain string concatenation, so filepath must already end with a directory
        ' separator. For example, "C:\Data\" & "ItemOption.bmd" gives "C:\Data\ItemOption.bmd".
        Dim filepath As String = Me.filepath & Me.filename
        ' ReadLFile returns the raw, still-encrypted bytes. Nothing is decoded until DecryptSBMD
        ' runs.
        Dim b() As Byte = CommonFunctions.ReadLFile(filepath)
        ' The arguments 76, 0 and 2 are the same ones EncryptSBMD gets in Closing and in Save.
        ' Keep all three calls in step, or a saved file will not decode the same way when it is
        ' next opened.
        Dim p2() As Byte = BMDFuntions.DecryptSBMD(b, 76, 0, 2)
        ' ParseItemOptionBMD turns the decrypted bytes into an array of CIOption records. A
        ' Nothing result is the failure signal tested next.
        records = BMDFuntions.ParseItemOptionBMD(p2)
        ' A failed parse leaves records as Nothing and the form closes itself from Load. The Closing
        ' handler checks records first, so no save prompt appears for a file that never loaded.
        If records Is Nothing Then
            Me.Close()
            Me.Dispose()
            ' Without this Return, the loop below would call UBound on Nothing and throw, and it
            ' would try to bind a grid on a disposed form.
            Return
        End If
        ' The grid edits these row wrappers, not records. Changes reach records only through
        ' DataUnload.
        m_Citemoptionfile = New CIOptionFileGridData

        ' i is declared here, but the For statement sets it to 0 anyway.
        Dim i As Integer = 0
        ' UBound gives the last index, so an array of n records adds n rows. A zero-length array
        ' gives -1, and the grid stays empty.
        For i = 0 To UBound(records)
            ' Rows are added in array order. That order is what lets DataUnload match list
            ' position i with records(i).
            m_Citemoptionfile.Add(New CIOptionFileRow(records(i)))
        Next

        ' The list is bound first. The style built below is attached to the grid only at the end
        ' of Load, after all its columns exist.
        DataGrid1.DataSource = m_Citemoptionfile

        ' Collects 45 column styles, ID, name and 43 byte columns, shown left to right in the
        ' order they are added.
        Dim myDataGridTableStyle As New DataGridTableStyle
        ' DataGrid applies this style only when MappingName equals the bound list's type name. If
        ' they differ, the grid falls back to its default columns and these headers and widths are
        ' lost.
        myDataGridTableStyle.MappingName = "CIOptionFileGridData"

        ' Bind the TableStyle's GridColumnStyle type to data-bound columns
        c = New DataGridTextBoxColumn
        ' Each MappingName has to match a property name on the row objects exactly, or that column
        ' does not appear.
        c.MappingName = "ID"
        ' The Integer ID gets a 50-pixel column. NullText is the text drawn when a cell has no
        ' value.
        c.HeaderText = "Item ID"
        c.Width = 50
        c.NullText = "N/A"
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        ' The name column is the only wide one, at 200 pixels. The 43 byte columns that follow are
        ' 30 pixels each.
        c.MappingName = "name"
        c.HeaderText = "Name"
        c.Width = 200
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        ' The headers number the byte columns from 1, while the mapping names run a, b, c. So
        ' bytea is Byte1 and byteo is Byte15.
        c.MappingName = "bytea"
        c.HeaderText = "Byte1"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteb"
        c.HeaderText = "Byte2"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytec"
        c.HeaderText = "Byte3"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byted"
        c.HeaderText = "Byte4"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytee"
        c.HeaderText = "Byte5"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytef"
        c.HeaderText = "Byte6"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteg"
        c.HeaderText = "Byte7"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteh"
        c.HeaderText = "Byte8"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytei"
        c.HeaderText = "Byte9"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytej"
        c.HeaderText = "Byte10"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytek"
        c.HeaderText = "Byte11"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytel"
        c.HeaderText = "Byte12"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytem"
        c.HeaderText = "Byte13"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byten"
        c.HeaderText = "Byte14"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteo"
        c.HeaderText = "Byte15"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)

        'Second Row
        c = New DataGridTextBoxColumn
        ' Byte16 to Byte27 map to bytep through bytez and then byteAA. After z, the mapping names
        ' switch to doubled capitals.
        c.MappingName = "bytep"
        c.HeaderText = "Byte16"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteq"
        c.HeaderText = "Byte17"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byter"
        c.HeaderText = "Byte18"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytes"
        c.HeaderText = "Byte19"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytet"
        c.HeaderText = "Byte20"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteu"
        c.HeaderText = "Byte21"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytev"
        c.HeaderText = "Byte22"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytew"
        c.HeaderText = "Byte23"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytex"
        c.HeaderText = "Byte24"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytey"
        c.HeaderText = "Byte25"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytez"
        c.HeaderText = "Byte26"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteAA"
        c.HeaderText = "Byte27"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)

        'Third Row 
        c = New DataGridTextBoxColumn
        ' Byte28 to Byte43 map to byteBB through byteQQ, sixteen columns. In every byte column the
        ' header number is the column's position among the byte columns, counting bytea as 1.
        c.MappingName = "byteBB"
        c.HeaderText = "Byte28"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteCC"
        c.HeaderText = "Byte29"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteDD"
        c.HeaderText = "Byte30"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteEE"
        c.HeaderText = "Byte31"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteFF"
        c.HeaderText = "Byte32"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteGG"
        c.HeaderText = "Byte33"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteHH"
        c.HeaderText = "Byte34"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteII"
        c.HeaderText = "Byte35"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteJJ"
        c.HeaderText = "Byte36"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteKK"
        c.HeaderText = "Byte37"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteLL"
        c.HeaderText = "Byte38"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteMM"
        c.HeaderText = "Byte39"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteNN"
        c.HeaderText = "Byte40"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteOO"
        c.HeaderText = "Byte41"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "bytePP"
        c.HeaderText = "Byte42"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        c = New DataGridTextBoxColumn
        c.MappingName = "byteQQ"
        c.HeaderText = "Byte43"
        c.Width = 30
        c.NullText = " "
        myDataGridTableStyle.GridColumnStyles.Add(c)
        ' Attaching the finished style is the step that replaces the grid's default columns with
        ' the 45 defined above.
        DataGrid1.TableStyles.Add(myDataGridTableStyle)

        ' Puts back the cursor captured at the start of Load.
        Cursor.Current = LastCursor
    End Sub
    ''' <summary>
    ''' Keeps the grid height tied to the form height. For example, a 400-pixel-tall form gives a
    ''' 325-pixel grid.
    ''' </summary>
    Private Sub ClientItemOption_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Dock Top already sets the width. The 75 pixels leave room for the title bar, the borders
        ' and the bottom-anchored button row.
        DataGrid1.Height = Me.Height - 75
    End Sub

    ''' <summary>
    ''' Runs on every close, including the one Load triggers after a failed parse. Only when the
    ''' bound list reports updates does it copy edits back and ask the user. It then encodes,
    ''' encrypts, writes and calls FixCRC, in the same order as btnSave.
    ''' </summary>
    Private Sub ClientItemOption_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If records Is Nothing Then Return
        ' HasUpdates is reached by late binding (Option Strict Off). The grid's data source must
        ' expose it, or this throws at run time.
        If DataGrid1.DataSource.HasUpdates = True Then
            ' The cursor changes only inside this branch, so a close with no edits shows no wait
            ' cursor.
            Dim LastCursor As Object = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            ' Edits are copied into records before the prompt. Declining leaves them only in memory,
            ' and they are dropped when the form closes.
            DataUnload()
            ' Returning without setting e.Cancel lets the form close unsaved. There is no way here
            ' to cancel the close itself.
            If CommonFunctions.PromptToSave() = False Then Return
            ' Here + joins two Strings, so it gives the same path as & does in Load.
            Dim filepath As String = Me.filepath + Me.filename
            Dim filedata() As Byte
            ' Encoding reads records, not the grid list, which is why DataUnload had to run first.
            Dim b() As Byte = BMDFuntions.EncodeItemOptionBMD(records)
            filedata = BMDFuntions.EncryptSBMD(b, 76, 0, 2)
            Cursor.Current = LastCursor
            ' WriteLFile reports success as a Boolean. On False, nothing further runs and no
            ' message appears.
            If CommonFunctions.WriteLFile(filepath, filedata) Then
                ' FixCRC works on the file already on disk, so it must run after WriteLFile. The
                ' message appears only when both steps succeed.
                If CommonFunctions.FixCRC(Me.filepath, Me.filename) Then MsgBox("File Saved")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only ID and name are copied back into records. The byte values that get saved or exported
    ''' are always the ones parsed from the file, whatever was typed in those grid columns. The loop
    ''' indexes records by the list position, so the list must not hold more rows than records.
    ''' </summary>
    Private Sub DataUnload()
        ' Count is read once, before the loop, so the loop runs once for each row the list holds
        ' when DataUnload starts.
        Dim Count As Integer = m_Citemoptionfile.Count
        Dim i As Integer = 0

        For i = 0 To Count - 1
            ' m_Citemoptionfile(i) returns Object, so .ID and .Name bind late at run time. VB late
            ' binding ignores case, which is how Name reaches the row's name property.
            records(i).ID = m_Citemoptionfile(i).ID
            records(i).name = m_Citemoptionfile(i).Name
        Next

    End Sub

    ''' <summary>
    ''' Saves without asking. It copies grid edits into records, encodes and encrypts them, writes
    ''' the file, then calls FixCRC on the written file.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The previous cursor is kept here and restored once the bytes are ready, before the write
        ' starts.
        Dim tempcursor As Object = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        DataUnload()
        ' This is the same directory-plus-name join as in Load, so the save overwrites the file
        ' that was opened.
        Dim filepath As String = Me.filepath + Me.filename
        Dim filedata() As Byte
        Dim b() As Byte = BMDFuntions.EncodeItemOptionBMD(records)
        ' These are the same encode and encrypt steps that Closing uses, so both save paths
        ' produce identical files.
        filedata = BMDFuntions.EncryptSBMD(b, 76, 0, 2)
        Cursor.Current = tempcursor
        ' Both colon-joined statements on the FixCRC line belong to its single-line If. The
        ' message appears and the flag resets only when FixCRC also returns True.
        If CommonFunctions.WriteLFile(filepath, filedata) Then
            ' The flag is cleared only once the file is written, so Closing still offers to save
            ' after a failed write.
            If CommonFunctions.FixCRC(Me.filepath, Me.filename) Then MsgBox("File Saved") : DataGrid1.DataSource.HasUpdates = False
        End If
    End Sub


    ''' <summary>
    ''' Writes records as tab-separated text through a save dialog. Edits are copied back only when
    ''' the list reports updates; otherwise records are used as they stand.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' HasUpdates is late-bound here as well. It is not cleared after DataUnload, so a later
        ' close will still offer to save.
        If DataGrid1.DataSource.HasUpdates Then
            DataUnload()
        End If
        ' There is one output line per entry in records. Each line has 45 tab-separated fields: ID,
        ' name and 43 bytes. The last field has no trailing tab.
        Dim outputarray(UBound(records)) As String
        ' For example, with three records UBound is 2, outputarray has indexes 0 to 2, and the
        ' loop builds three lines.
        For i As Integer = 0 To UBound(outputarray)
            ' The ID prints as decimal text, and each Byte field prints as a number from 0 to 255.
            ' A line is the ID, a tab, the name, a tab, and then the 43 numbers.
            outputarray(i) = records(i).ID.ToString & vbTab
            ' Calling ToString on a Nothing name throws a NullReferenceException, so every record
            ' reaching export needs a name that is not Nothing.
            outputarray(i) += records(i).name.ToString & vbTab
            outputarray(i) += records(i).bytea.ToString & vbTab
            outputarray(i) += records(i).byteb.ToString & vbTab
            outputarray(i) += records(i).bytec.ToString & vbTab
            outputarray(i) += records(i).byted.ToString & vbTab
            outputarray(i) += records(i).bytee.ToString & vbTab
            outputarray(i) += records(i).bytef.ToString & vbTab
            outputarray(i) += records(i).byteg.ToString & vbTab
            outputarray(i) += records(i).byteh.ToString & vbTab
            outputarray(i) += records(i).bytei.ToString & vbTab
            outputarray(i) += records(i).bytej.ToString & vbTab
            outputarray(i) += records(i).bytek.ToString & vbTab
            outputarray(i) += records(i).bytel.ToString & vbTab
            outputarray(i) += records(i).bytem.ToString & vbTab
            outputarray(i) += records(i).byten.ToString & vbTab
            outputarray(i) += records(i).byteo.ToString & vbTab

            'Second Row
            outputarray(i) += records(i).bytep.ToString & vbTab
            outputarray(i) += records(i).byteq.ToString & vbTab
            outputarray(i) += records(i).byter.ToString & vbTab
            outputarray(i) += records(i).bytes.ToString & vbTab
            outputarray(i) += records(i).bytet.ToString & vbTab
            outputarray(i) += records(i).byteu.ToString & vbTab
            outputarray(i) += records(i).bytev.ToString & vbTab
            outputarray(i) += records(i).bytew.ToString & vbTab
            outputarray(i) += records(i).bytex.ToString & vbTab
            outputarray(i) += records(i).bytey.ToString & vbTab
            outputarray(i) += records(i).bytez.ToString & vbTab
            outputarray(i) += records(i).byteAA.ToString & vbTab

            'Third Row
            outputarray(i) += records(i).byteBB.ToString & vbTab
            outputarray(i) += records(i).byteCC.ToString & vbTab
            outputarray(i) += records(i).byteDD.ToString & vbTab
            outputarray(i) += records(i).byteEE.ToString & vbTab
            outputarray(i) += records(i).byteFF.ToString & vbTab
            outputarray(i) += records(i).byteGG.ToString & vbTab
            outputarray(i) += records(i).byteHH.ToString & vbTab
            outputarray(i) += records(i).byteII.ToString & vbTab
            outputarray(i) += records(i).byteJJ.ToString & vbTab
            outputarray(i) += records(i).byteKK.ToString & vbTab
            outputarray(i) += records(i).byteLL.ToString & vbTab
            outputarray(i) += records(i).byteMM.ToString & vbTab
            outputarray(i) += records(i).byteNN.ToString & vbTab
            outputarray(i) += records(i).byteOO.ToString & vbTab
            outputarray(i) += records(i).bytePP.ToString & vbTab
            ' This is field 45, the last on the line.
            outputarray(i) += records(i).byteQQ.ToString
        Next

        ' The dialog starts in the source file's folder with the source name filled in.
        ExportSave.FileName = filename
        ' This method declares no local filepath, so this reads the field, which is the source
        ' file's directory.
        ExportSave.InitialDirectory = filepath
        ' Cancelling the dialog writes nothing, though the text lines have already been built.
        If ExportSave.ShowDialog = DialogResult.OK Then
            ' ExportSave.FileName now holds the path the user picked, which may differ from the
            ' source name set above.
            CommonFunctions.WriteTXTFile(ExportSave.FileName, outputarray)
            ' vbLf & vbCr place the chosen path on its own line below the message text.
            MsgBox("File Exported To" & vbLf & vbCr & ExportSave.FileName)
        End If
    End Sub


    ''' <summary>
    ''' This opens a separate editor window with its own data. Two windows saving the same file
    ''' overwrite each other, and the last save wins.
    ''' </summary>
    Private Sub btnOpenAlternate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenAlternate.Click
        ' FileData carries the Name and Path of the chosen file, and these become the new window's
        ' filename and filepath.
        Dim File As Globals.FileData
        ' The chooser starts in this window's directory and filters the list to .bmd files.
        File = CommonFunctions.ChooseFile(filepath, "ItemOption BMD File (*.bmd) | *.bmd", "bmd")
        ' A Nothing path means the user cancelled the chooser.
        If File.Path Is Nothing Then Return
        ' A fresh instance reads and parses the chosen file itself. It shares nothing with this
        ' window's records or grid list.
        Dim frmalternate As New ClientItemOption
        ' Both fields are set before Show, because Show raises Load, which reads them.
        frmalternate.filename = File.Name
        frmalternate.filepath = File.Path
        ' Show is modeless, so this handler returns at once and both windows stay usable.
        frmalternate.Show()
    End Sub
End Class

''' <summary>
''' The grid rows of ClientItemOption, one a CIOption record; the property names are the grid's
''' column MappingNames.
''' </summary>
Public Class CIOptionFileGridData
    Inherits TableGridData(Of CIOption, CIOptionFileRow)
End Class

''' <summary>
''' Each grid row wraps one CIOption held in the base class's m_MyData. Each property reads or
''' writes the field of the same name. The property names are what the column MappingNames and
''' DataUnload's late-bound ID and Name calls refer to.
''' </summary>
Public Class CIOptionFileRow
    Inherits TableRow(Of CIOption)

    ''' <summary>
    ''' Leaves m_MyData as the base class initialises it. Load only uses the constructor below.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores the parsed record as this row's data, which the grid then reads and writes through
    ''' the properties below.
    ''' </summary>
    Public Sub New(ByVal record As CIOption)
        m_MyData = record
    End Sub

    ''' <summary>
    ''' Because this is an Integer, the grid accepts only whole numbers that fit in 32 bits.
    ''' DataUnload copies this value back into records.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return m_MyData.ID
        End Get
        Set(ByVal Value As Integer)
            m_MyData.ID = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds the name column's value. DataUnload copies it back into records, and export prints it
    ''' as the second field.
    ''' </summary>
    Public Property name() As String
        Get
            Return m_MyData.name
        End Get
        Set(ByVal Value As String)
            m_MyData.name = Value
        End Set
    End Property
    ''' <summary>
    ''' The Byte type limits values to 0 through 255. This property is shown as Byte1 and is the
    ''' first byte field of an export line.
    ''' </summary>
    Public Property bytea() As Byte
        Get
            Return m_MyData.bytea
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytea = Value
        End Set
    End Property
    Public Property byteb() As Byte
        Get
            Return m_MyData.byteb
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteb = Value
        End Set
    End Property
    Public Property bytec() As Byte
        Get
            Return m_MyData.bytec
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytec = Value
        End Set
    End Property
    Public Property byted() As Byte
        Get
            Return m_MyData.byted
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byted = Value
        End Set
    End Property
    Public Property bytee() As Byte
        Get
            Return m_MyData.bytee
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytee = Value
        End Set
    End Property
    Public Property bytef() As Byte
        Get
            Return m_MyData.bytef
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytef = Value
        End Set
    End Property
    Public Property byteg() As Byte
        Get
            Return m_MyData.byteg
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteg = Value
        End Set
    End Property
    Public Property byteh() As Byte
        Get
            Return m_MyData.byteh
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteh = Value
        End Set
    End Property
    Public Property bytei() As Byte
        Get
            Return m_MyData.bytei
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytei = Value
        End Set
    End Property
    Public Property bytej() As Byte
        Get
            Return m_MyData.bytej
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytej = Value
        End Set
    End Property
    Public Property bytek() As Byte
        Get
            Return m_MyData.bytek
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytek = Value
        End Set
    End Property
    Public Property bytel() As Byte
        Get
            Return m_MyData.bytel
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytel = Value
        End Set
    End Property
    Public Property bytem() As Byte
        Get
            Return m_MyData.bytem
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytem = Value
        End Set
    End Property
    Public Property byten() As Byte
        Get
            Return m_MyData.byten
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byten = Value
        End Set
    End Property
    Public Property byteo() As Byte
        Get
            Return m_MyData.byteo
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteo = Value
        End Set
    End Property
    ''' <summary>
    ''' This property is Byte16 in the grid, the first column of the second group.
    ''' </summary>
    Public Property bytep() As Byte
        Get
            Return m_MyData.bytep
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytep = Value
        End Set
    End Property
    Public Property byteq() As Byte
        Get
            Return m_MyData.byteq
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteq = Value
        End Set
    End Property
    Public Property byter() As Byte
        Get
            Return m_MyData.byter
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byter = Value
        End Set
    End Property
    Public Property bytes() As Byte
        Get
            Return m_MyData.bytes
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytes = Value
        End Set
    End Property
    Public Property bytet() As Byte
        Get
            Return m_MyData.bytet
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytet = Value
        End Set
    End Property
    Public Property byteu() As Byte
        Get
            Return m_MyData.byteu
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteu = Value
        End Set
    End Property
    Public Property bytev() As Byte
        Get
            Return m_MyData.bytev
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytev = Value
        End Set
    End Property
    Public Property bytew() As Byte
        Get
            Return m_MyData.bytew
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytew = Value
        End Set
    End Property
    Public Property bytex() As Byte
        Get
            Return m_MyData.bytex
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytex = Value
        End Set
    End Property
    Public Property bytey() As Byte
        Get
            Return m_MyData.bytey
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytey = Value
        End Set
    End Property
    Public Property bytez() As Byte
        Get
            Return m_MyData.bytez
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytez = Value
        End Set
    End Property
    ''' <summary>
    ''' byteAA follows bytez and is shown as Byte27, the last column of the second group.
    ''' </summary>
    Public Property byteAA() As Byte
        Get
            Return m_MyData.byteAA
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteAA = Value
        End Set
    End Property
    ''' <summary>
    ''' byteBB is Byte28, the first column of the third group.
    ''' </summary>
    Public Property byteBB() As Byte
        Get
            Return m_MyData.byteBB
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteBB = Value
        End Set
    End Property
    Public Property byteCC() As Byte
        Get
            Return m_MyData.byteCC
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteCC = Value
        End Set
    End Property
    Public Property byteDD() As Byte
        Get
            Return m_MyData.byteDD
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteDD = Value
        End Set
    End Property
    Public Property byteEE() As Byte
        Get
            Return m_MyData.byteEE
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteEE = Value
        End Set
    End Property
    Public Property byteFF() As Byte
        Get
            Return m_MyData.byteFF
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteFF = Value
        End Set
    End Property
    Public Property byteGG() As Byte
        Get
            Return m_MyData.byteGG
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteGG = Value
        End Set
    End Property
    Public Property byteHH() As Byte
        Get
            Return m_MyData.byteHH
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteHH = Value
        End Set
    End Property
    Public Property byteII() As Byte
        Get
            Return m_MyData.byteII
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteII = Value
        End Set
    End Property
    Public Property byteJJ() As Byte
        Get
            Return m_MyData.byteJJ
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteJJ = Value
        End Set
    End Property
    Public Property byteKK() As Byte
        Get
            Return m_MyData.byteKK
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteKK = Value
        End Set
    End Property
    Public Property byteLL() As Byte
        Get
            Return m_MyData.byteLL
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteLL = Value
        End Set
    End Property
    Public Property byteMM() As Byte
        Get
            Return m_MyData.byteMM
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteMM = Value
        End Set
    End Property
    Public Property byteNN() As Byte
        Get
            Return m_MyData.byteNN
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteNN = Value
        End Set
    End Property
    Public Property byteOO() As Byte
        Get
            Return m_MyData.byteOO
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteOO = Value
        End Set
    End Property
    Public Property bytePP() As Byte
        Get
            Return m_MyData.bytePP
        End Get
        Set(ByVal Value As Byte)
            m_MyData.bytePP = Value
        End Set
    End Property
    ''' <summary>
    ''' byteQQ is Byte43. It is the last grid column and the final field of each export line,
    ''' written with no trailing tab.
    ''' </summary>
    Public Property byteQQ() As Byte
        Get
            Return m_MyData.byteQQ
        End Get
        Set(ByVal Value As Byte)
            m_MyData.byteQQ = Value
        End Set
    End Property
End Class
