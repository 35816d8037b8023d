Imports FenraTo.Tests.ClientTablesTests

''' <summary>
''' The Item, Dialog, Slide and Quest editors of the BMD menu, on files made here: each shows its
''' records and saves an edit that shows again when the file is reopened.
''' </summary>
Public Class ClientTablesBTests

    ''' <summary>
    ''' Type is byte 60, 64 or 68 of a 76-, 80- or 84-byte record; a save keeps the layout, so the
    ''' file keeps its length, and fixes the checksum.
    ''' </summary>
    <Theory>
    <InlineData(76, 60)>
    <InlineData(80, 64)>
    <InlineData(84, 68)>
    Public Sub ItemKeepsItsLayoutAndAnEdit(ByVal recordsize As Integer, ByVal offset As Integer)
        Call New ClientTablesTests().EditorShowsAndSavesAnEdit("menuCITEM", "Data/Local/Item.bmd", recordsize, 4, offset, "Type", "7", "9")
    End Sub

    ''' <summary>
    ''' 21 records of 80 bytes are also 20 of 84: Load takes 80, as ParseItemBMD does, and a save
    ''' writes 80-byte records again.
    ''' </summary>
    <Fact>
    Public Sub ItemFittingBothLayoutsHas80ByteRecords()
        Dim path As String = ClientFile("Data/Local/Item.bmd", New Byte(21 * 80 + 3) {})
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientItem)(Function(main) main.menuCITEM)
            Assert.Equal(21, editor.DataGrid1.DataSource.Count)
            editor.btnSave.PerformClick()
            editor.Close()
        End Using
        Assert.Equal(21 * 80 + 4, IO.File.ReadAllBytes(path).Length)
    End Sub

    <Fact>
    Public Sub DialogSavesASubtext()
        Call New ClientTablesTests().EditorShowsAndSavesAnEdit("menuCDIALOG", "Data/Local/Dialog.bmd", 1024, 0, 512, "subtext3", "Farewell", "Welcome")
    End Sub

    ''' <summary>
    ''' The 8-byte header, then two groups of a Level, a Slides count and 32 names of 256 bytes:
    ''' 8200 + 528 is name 2 of group 1, grid row 34.
    ''' </summary>
    <Fact>
    Public Sub SlideSavesANameInTheSecondGroup()
        Dim path As String = ClientFile("Data/Local/Slide.bmd", Table(8200, 8, 528, "Lorencia"))
        SavesAnEdit("menuBSLIDE", 64, 34, "Name", "Lorencia", "Devias")
        Assert.Equal(16408, IO.File.ReadAllBytes(path).Length)
    End Sub

    ''' <summary>
    ''' Two 680-byte quests; requirement 1 of quest 1, at 358 + 20, holds minlevel 150 in its bytes
    ''' 6 and 7. The requirements grid shows the quest selected above it, and saves its edit there.
    ''' </summary>
    <Fact>
    Public Sub QuestSavesARequirementLevel()
        Dim path As String = ClientFile("Data/Local/Quest.bmd", Table(680, 0, 384, "150"))
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientQuest)(Function(main) main.menuCQUEST)
            Assert.Equal("0", Cell(editor, 1, "minlevel", "DataGrid3"))
            editor.DataGrid1.CurrentCell = New DataGridCell(1, 0)
            Assert.Equal("150", Cell(editor, 1, "minlevel", "DataGrid3"))
            Edit(editor, 1, "minlevel", "300", "DataGrid3")
            editor.btnSave.PerformClick()
            editor.Close()

            editor = Dialogs.OpenFromMenu(Of FenraTo.ClientQuest)(Function(main) main.menuCQUEST)
            Assert.Equal("0", Cell(editor, 1, "minlevel", "DataGrid3"))
            editor.DataGrid1.CurrentCell = New DataGridCell(1, 0)
            Assert.Equal("300", Cell(editor, 1, "minlevel", "DataGrid3"))
            editor.Close()
        End Using
        Assert.Equal(1360, IO.File.ReadAllBytes(path).Length)
    End Sub
End Class
