''' <summary>
''' The client table editors of the BMD menu, on table files made here: each shows its records and
''' saves an edit that shows again when the file is reopened.
''' </summary>
Public Class ClientTablesTests

    ''' <summary>
    ''' Writes fb as ClientPath/file in a new client folder, with the test-client box ticked for a
    ''' *test.bmd name, and returns its full path.
    ''' </summary>
    Friend Shared Function ClientFile(ByVal file As String, ByVal fb() As Byte) As String
        FenraTo.ClientPath = Dialogs.TempFolder()
        FenraTo.ClientTestVersion = If(file.EndsWith("test.bmd"), 1, 0)
        Dim path As String = IO.Path.Combine(FenraTo.ClientPath, file)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllBytes(path, fb)
        Return path
    End Function

    ''' <summary>
    ''' Two records of recordsize and a trailer; record 1 holds value at offset, as text or, when
    ''' it is a number, as that byte.
    ''' </summary>
    Friend Shared Function Table(ByVal recordsize As Integer, ByVal trailer As Integer, ByVal offset As Integer, ByVal value As String) As Byte()
        Dim fb(2 * recordsize + trailer - 1) As Byte
        If IsNumeric(value) Then fb(recordsize + offset) = CByte(value) Else System.Text.Encoding.ASCII.GetBytes(value).CopyTo(fb, recordsize + offset)
        Return fb
    End Function

    Private Shared Function Open(ByVal menu As String) As Form
        Return Dialogs.OpenFromMenu(Of Form)(Function(main) main.GetType().GetProperty(menu, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main))
    End Function

    Private Shared Function Column(ByVal editor As Form, ByVal field As String, Optional ByVal grid As String = "DataGrid1") As Integer
        Dim styles = CType(editor.Controls(grid), DataGrid).TableStyles(0).GridColumnStyles
        Return styles.IndexOf(styles(field))
    End Function

    Friend Shared Function Cell(ByVal editor As Form, ByVal row As Integer, ByVal field As String, Optional ByVal grid As String = "DataGrid1") As String
        Return CType(editor.Controls(grid), DataGrid)(row, Column(editor, field, grid)).ToString()
    End Function

    ''' <summary>
    ''' Types value into a cell and moves to the first row, which commits the edit.
    ''' </summary>
    Friend Shared Sub Edit(ByVal editor As Form, ByVal row As Integer, ByVal field As String, ByVal value As String, Optional ByVal name As String = "DataGrid1")
        Dim grid As DataGrid = editor.Controls(name)
        grid.CurrentCell = New DataGridCell(row, Column(editor, field, name))
        CType(grid.TableStyles(0).GridColumnStyles(field), DataGridTextBoxColumn).TextBox.Text = value
        grid.CurrentCell = New DataGridCell(0, 0)
    End Sub

    ''' <summary>
    ''' Answers the next file dialog by typing path as its file name and confirming.
    ''' </summary>
    Private Shared Sub Choose(ByVal answers As Dialogs, ByVal path As String)
        answers.OtherDialog =
            Sub(d)
                d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" Or b.Text = "Open").PerformClick()
            End Sub
    End Sub

    ''' <summary>
    ''' The last 4 bytes of the file at path are the checksum of the rest, keyed by its name.
    ''' </summary>
    Private Shared Sub AssertChecksum(ByVal path As String)
        Dim fb() As Byte = IO.File.ReadAllBytes(path)
        Dim rest() As Byte = fb.Take(fb.Length - 4).ToArray()
        Assert.Equal(New FenraTo.ValrerelCRC().GetECRCArray(IO.Path.GetFileName(path), rest), fb.Skip(rest.Length).ToArray())
    End Sub

    <Theory>
    <InlineData("menuBTEXT", "Data/Local/Text.bmd", 300, 0, 0, "Name", "Second", "Edited")>
    <InlineData("menuCCREDIT", "Data/Local/Credit.bmd", 33, 0, 1, "Text", "Line two", "Edited")>
    <InlineData("menuCGATE", "Data/Gate.bmd", 9, 0, 1, "MapNum", "7", "9")>
    <InlineData("menuMOVER", "Data/Local/Movereqtest.bmd", 80, 0, 36, "Cname", "Lorencia", "Devias")>
    <InlineData("menuCFILTER", "Data/Local/Filter.bmd", 20, 4, 0, "Name", "badword", "worse")>
    <InlineData("menuCFILTERNAME", "Data/Local/FilterNametest.bmd", 20, 4, 0, "Name", "badname", "worse")>
    <InlineData("menuCMOBSKILL", "Data/Local/MonsterSkill.bmd", 28, 0, 4, "ASkill", "5", "6")>
    <InlineData("menuCITEMTYPE", "Data/Local/ItemSetType.bmd", 4, 4, 0, "Flag", "3", "4")>
    Public Sub EditorShowsAndSavesAnEdit(ByVal menu As String, ByVal file As String, ByVal recordsize As Integer, ByVal trailer As Integer, ByVal offset As Integer, ByVal field As String, ByVal value As String, ByVal edited As String)
        Dim path As String = ClientFile(file, Table(recordsize, trailer, offset, value))
        SavesAnEdit(menu, 2, 1, field, value, edited)
        Assert.Equal(2 * recordsize + trailer, IO.File.ReadAllBytes(path).Length)
        If trailer > 0 Then AssertChecksum(path)
    End Sub

    ''' <summary>
    ''' The editor that menu opens has rows rows and shows value in row; value edited to edited is
    ''' saved and shows again when the file is reopened.
    ''' </summary>
    Friend Shared Sub SavesAnEdit(ByVal menu As String, ByVal rows As Integer, ByVal row As Integer, ByVal field As String, ByVal value As String, ByVal edited As String)
        Using answers As New Dialogs
            Dim editor As Form = Open(menu)
            Assert.Equal(rows, CType(editor.Controls("DataGrid1"), DataGrid).DataSource.Count)
            Assert.Equal(value, Cell(editor, row, field))
            Edit(editor, row, field, edited)
            CType(editor.Controls("btnSave"), Button).PerformClick()
            Assert.Contains("File Saved", answers.Texts)
            editor.Close()

            editor = Open(menu)
            Assert.Equal(edited, Cell(editor, row, field))
            editor.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A monster skill file may end in 4 trailing bytes; they make no record of their own.
    ''' </summary>
    <Fact>
    Public Sub MonsterSkillTrailerIsNoRecord()
        ClientFile("Data/Local/MonsterSkill.bmd", Table(28, 4, 4, "5"))
        SavesAnEdit("menuCMOBSKILL", 2, 1, "ASkill", "5", "6")
    End Sub

    <Fact>
    Public Sub ClosingAnEditedTableAsksAndSaves()
        ClientFile("Data/Local/Text.bmd", Table(300, 0, 0, "Second"))
        Using answers As New Dialogs
            Dim editor As Form = Open("menuBTEXT")
            Edit(editor, 1, "Name", "Edited")
            editor.Close()
            Assert.Contains("File Saved", answers.Texts)
            editor = Open("menuBTEXT")
            Assert.Equal("Edited", Cell(editor, 1, "Name"))
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub GateWithAPartialRecordIsRefused()
        ClientFile("Data/Gate.bmd", Table(9, 4, 0, "1"))
        Using answers As New Dialogs
            Assert.True(Dialogs.OpenFromMenu(Of FenraTo.ClientGate)(Function(main) main.menuCGATE).IsDisposed)
            Assert.Contains("File Is Not A Valid Gate.BMD format", answers.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' With a mask that is not zero, a Movereq.bmd whose mask restarts at each 80-byte record reads
    ''' back its second record and saves the same bytes.
    ''' </summary>
    <Fact>
    Public Sub MaskRestartsAtEachRecord()
        Dim fb() As Byte = Table(80, 0, 36, "Lorencia")
        Dim mask() As Integer = {1, 2, 4}
        For i As Integer = 0 To fb.Length - 1
            fb(i) = fb(i) Xor mask((i Mod 80) Mod 3)
        Next
        Dim path As String = ClientFile("Data/Local/Movereq.bmd", fb)
        Dim kept() As Integer = FenraTo.BMDMASK
        FenraTo.BMDMASK = mask
        Try
            Using answers As New Dialogs
                Dim editor As Form = Open("menuMOVER")
                Assert.Equal("Lorencia", Cell(editor, 1, "Cname"))
                CType(editor.Controls("btnSave"), Button).PerformClick()
                editor.Close()
            End Using
        Finally
            FenraTo.BMDMASK = kept
        End Try
        Assert.Equal(fb, IO.File.ReadAllBytes(path))
    End Sub

    ''' <summary>
    ''' A skill file of 2 records and the 4 checksum bytes: 108 bytes read as 52-byte records, 124
    ''' as 60-byte ones, whose 8 more fields show too; a save keeps the layout and fixes the
    ''' checksum, which txtCRC shows.
    ''' </summary>
    <Theory>
    <InlineData(52, 23)>
    <InlineData(60, 31)>
    Public Sub SkillKeepsItsLayout(ByVal recordsize As Integer, ByVal columns As Integer)
        Dim fb() As Byte = Table(recordsize, 4, 0, "Fire")
        fb(recordsize + 32) = 12
        fb(2 * recordsize - 1) = 9
        Dim path As String = ClientFile("Data/Local/Skill.bmd", fb)
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientSkill)(Function(main) main.MenuCSkill)
            Assert.Equal(columns, editor.DataGrid1.TableStyles(0).GridColumnStyles.Count)
            Assert.Equal("Fire", Cell(editor, 1, "Name"))
            Assert.Equal("12", Cell(editor, 1, "Level"))
            Edit(editor, 1, "Level", "20")
            editor.btnSave.PerformClick()
            editor.Close()

            editor = Dialogs.OpenFromMenu(Of FenraTo.ClientSkill)(Function(main) main.MenuCSkill)
            Dim saved() As Byte = IO.File.ReadAllBytes(path)
            Assert.Equal(fb.Length, saved.Length)
            AssertChecksum(path)
            Assert.Equal(BitConverter.ToUInt32(saved, saved.Length - 4).ToString("X8"), editor.txtCRC.Text)
            Assert.Equal("20", Cell(editor, 1, "Level"))
            Assert.Equal(9, saved(2 * recordsize - 1))
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SkillExportsTabSeparatedLines()
        ClientFile("Data/Local/Skill.bmd", Table(52, 4, 0, "Fire"))
        Dim out As String = Dialogs.TempFolder() & "/skill.txt"
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientSkill)(Function(main) main.MenuCSkill)
            Edit(editor, 1, "Level", "20")
            Choose(answers, out)
            editor.btnExport.PerformClick()
            editor.Close()
            ' An export is no save: closing still asks to save the edit.
            Assert.Contains(answers.Texts, Function(t) t.Contains("Save Changes?"))
        End Using
        Dim lines() As String = IO.File.ReadAllLines(out)
        Assert.Equal(2, lines.Length)
        Assert.Equal({"1", "Fire"}, lines(1).Split(vbTab).Take(2))
        Assert.Equal(31, lines(1).Split(vbTab).Length)
    End Sub

    <Fact>
    Public Sub SkillOpensAnAlternateFile()
        ClientFile("Data/Local/Skill.bmd", Table(52, 4, 0, "Fire"))
        Dim other As String = Dialogs.TempFolder() & "/Other.bmd"
        IO.File.WriteAllBytes(other, Table(60, 4, 0, "Ice"))
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientSkill)(Function(main) main.MenuCSkill)
            Choose(answers, other)
            editor.btnOpenAlternate.PerformClick()
            Dim alternate = Application.OpenForms.OfType(Of FenraTo.ClientSkill)().Last()
            Assert.Equal("FenraTo - Other.bmd", alternate.Text)
            Assert.Equal("Ice", Cell(alternate, 1, "Name"))
            alternate.Close()
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ItemOptionSavesARenameAndExportsIt()
        ClientFile("Data/Local/ItemSetOption.bmd", Table(76, 4, 0, "Set B"))
        Dim out As String = Dialogs.TempFolder() & "/option.txt"
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientItemOption)(Function(main) main.menuCITEMOPTION)
            Assert.Equal("Set B", Cell(editor, 1, "name").TrimEnd())
            Edit(editor, 1, "name", "Renamed")
            editor.btnSave.PerformClick()
            editor.Close()

            editor = Dialogs.OpenFromMenu(Of FenraTo.ClientItemOption)(Function(main) main.menuCITEMOPTION)
            Edit(editor, 1, "bytea", "5")
            Choose(answers, out)
            editor.btnExport.PerformClick()
            editor.Close()
            ' An export is no save: closing still asks to save the edit.
            Assert.Contains(answers.Texts, Function(t) t.Contains("Save Changes?"))
        End Using
        Dim fields() As String = IO.File.ReadAllLines(out)(1).Split(vbTab)
        Assert.Equal("Renamed", fields(1).TrimEnd())
        Assert.Equal(45, fields.Length)
    End Sub
End Class
