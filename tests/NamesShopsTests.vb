''' <summary>
''' The item name, skill and gate editors, Shops and EventItemBags, and the parsers they rest on.
''' </summary>
Public Class NamesShopsTests

    ''' <summary>
    ''' Name list: a category number line, then ID and quoted name per line, separated by a space or
    ''' tab, with an optional // comment, and end closing the category.
    ''' </summary>
    Private Const NamesText As String = "0" & vbCrLf & "0 ""Kris""" & vbCrLf & "1" & vbTab & """Short Sword"" // a sword" & vbCrLf &
        "end" & vbCrLf & "1" & vbCrLf & "0 ""Small Axe""" & vbCrLf & "end" & vbCrLf

    ''' <summary>
    ''' Full item list: the name is the seventh field; the same parser takes names from both forms.
    ''' </summary>
    Private Const KorItemText As String = "0" & vbCrLf & "0 1 2 1 1 1 ""Kris"" 6 6 11 50 20 0 10 8 1 1 1 1" & vbCrLf &
        "1 1 3 1 0 1 ""Short Sword"" 3 3 7 20 22 0 60 0 0 1 1 0" & vbCrLf & "end" & vbCrLf

    ''' <summary>
    ''' Skill lines: ItemID first, quoted name, then numbers; per the asserts DamMin is field 2,
    ''' Mana field 4 and MG the last.
    ''' </summary>
    Private Const SkillText As String = "1 ""Poison"" 12 0 42 2 6 0 1 0 0 0" & vbCrLf & "2 ""Ice Storm"" 10 0 12 2 6 0 1 0 0 1" & vbCrLf

    ''' <summary>
    ''' Gate lines: ID first, X1 to Y2 in fields 3 to 6, and Level last.
    ''' </summary>
    Private Const GateText As String = "1 1 0 121 232 123 233 2 0 0" & vbCrLf & "2 2 0 0 0 0 0 0 0 20" & vbCrLf

    <Fact>
    Public Sub ItemNamesEditorShowsSavesAndAsks()
        ' The number passed after the text equals the position, in a line, of the field whose old
        ' and new values follow: Name is field 2 after category and ID, Mana field 4, the skill
        ' name field 1 and the gate Level field 9.
        ServerTablesTests.GridJob(Of FenraTo.ServerMItem)(Function(main) main.menuTXTSIE, "Data/Lang/eng/item(eng).txt", NamesText, 2,
            "Short Sword", "Long Sword", Function(l) FenraTo.ParseServerMItem(l)(1).Name)
    End Sub

    <Fact>
    Public Sub SkillEditorShowsSavesAndAsks()
        ServerTablesTests.GridJob(Of FenraTo.ServerSkill)(Function(main) main.menuTXTSSK, "Data/Lang/kor/skill(kor).txt", SkillText, 4,
            12, 15, Function(l) FenraTo.ParseServerSkill(l)(1).Mana)
    End Sub

    <Fact>
    Public Sub SkillNamesEditorShowsSavesAndAsks()
        ServerTablesTests.GridJob(Of FenraTo.ServerMSkill)(Function(main) main.menuTXTSSC, "Data/Lang/chs/skill(chs).txt",
            "1 ""Poison""" & vbCrLf & "2 ""Ice Storm""" & vbCrLf, 1, "Ice Storm", "Fire Storm", Function(l) FenraTo.ParseServerMSkill(l)(1).Name)
    End Sub

    <Fact>
    Public Sub GateEditorShowsSavesAndAsks()
        ServerTablesTests.GridJob(Of FenraTo.ServerGate)(Function(main) main.menuSGate, "Data/gate.txt", GateText, 9,
            20, 30, Function(l) FenraTo.ParseServerGate(l)(1).Level)
    End Sub

    ''' <summary>
    ''' A new ServerPath holding Data\Lang\lang\item(lang).txt and the given Data files (name, text),
    ''' with UserLang set to lang as Preferences sets it (Eng for eng).
    ''' </summary>
    Private Shared Sub MakeServer(ByVal lang As String, ByVal items As String, ByVal ParamArray files() As String)
        ServerTablesTests.MakeFile("Data/Lang/" & lang & "/item(" & lang & ").txt", items)
        ' Capitalizes the first letter only: eng gives Eng, kor gives Kor.
        FenraTo.UserLang = UCase(Left(lang, 1)) & Mid(lang, 2)
        ' files holds name and text pairs, so its length must be even.
        For i As Integer = 0 To UBound(files) Step 2
            ' Written after MakeFile, into the ServerPath and Data folder it left in place.
            IO.File.WriteAllText(IO.Path.Combine(FenraTo.ServerPath, "Data", files(i)), files(i + 1))
        Next
    End Sub

    Private Shared Function Data(ByVal name As String) As String()
        Return IO.File.ReadAllLines(IO.Path.Combine(FenraTo.ServerPath, "Data", name))
    End Function

    ''' <summary>
    ''' Changes every field of the shown slot as a user does, the item picked from the list.
    ''' </summary>
    Private Shared Sub EditSlot(ByVal editor As Form, ByVal item As String)
        ' Late binding through Object lets one helper set Value, Checked and Items on both Shop
        ' and EventBag, whose controls share these names.
        Dim c As Object = editor.Controls
        ' IndexOf picks the first entry with that name.
        c("cbItems").SelectedIndex = c("cbItems").Items.IndexOf(item)
        c("tbLevel").Value = 7
        c("tbDurability").Value = 30
        c("tbOptions").Value = 3
        c("chLuck").Checked = True
        c("chSkill").Checked = True
    End Sub

    <Fact>
    Public Sub ShopsShowNamesMoveThroughSlotsAndShopsAndSave()
        ' Shop lines read Type, Num, Level, Dur, Luck, Skill, Options: slot 2 of shop0 is Kris
        ' (category 0, ID 0) at level 2, durability 20, luck 1, option 1.
        MakeServer("eng", NamesText, "shop0.txt", "0 1 0 22 0 0 0" & vbCrLf & "0 0 2 20 1 0 1" & vbCrLf, "shop1.txt", "0 1 5 40 0 1 0" & vbCrLf)
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.Shop)(Function(main) main.menuSSHOP)
            Assert.Equal("Short Sword", editor.cbItems.Text)
            editor.csRecord.Value = 2
            Assert.Equal({"Kris", "20", "2", "1"}, {editor.cbItems.Text, editor.txtDUR.Text, editor.txtLevel.Text, editor.txtOption.Text})
            EditSlot(editor, "Small Axe")
            ' Switching stores writes the edited shop0, with an empty line after its two slots.
            editor.csStore.Value = 1
            Assert.Equal("Short Sword", editor.cbItems.Text)
            Assert.Equal({"0 1 0 22 0 0 0 // Short Sword", "1 0 7 30 1 1 3 // Small Axe", ""}, Data("shop0.txt").Take(3))
            editor.tbLevel.Value = 9
            editor.btnSave.PerformClick()
            ' The saved shop1 holds 60 lines though it was written with one.
            Assert.Equal(60, Data("shop1.txt").Length)
            Assert.Equal("0 1 9 40 0 1 0 // Short Sword", Data("shop1.txt")(0))
            editor.Close()
            ' The prompt is the first text, so it came at the store switch, ahead of both saves'
            ' messages.
            Assert.Contains("Save Changes?", answers.Texts(0))
            Assert.Equal({"Shop Saved", "Shop Saved"}, answers.Texts.Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub EventItemBagsSaveBothFiles()
        MakeServer("kor", KorItemText, "eventitembag.txt", "0 0 0 20 0 0 0" & vbCrLf, "eventitembag2.txt", "0 1 1 22 0 0 0" & vbCrLf)
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.EventBag)(Function(main) main.menuEVENTBAG)
            Assert.Equal("Kris", editor.cbItems.Text)
            editor.csRecord.Value = 2
            EditSlot(editor, "Short Sword")
            ' Store 2 shows eventitembag2.txt, whose one slot (0 1) is Short Sword.
            editor.csStore.Value = 2
            Assert.Equal("Short Sword", editor.cbItems.Text)
            EditSlot(editor, "Kris")
            editor.btnSave.PerformClick()
            editor.Close()
            Dim bag1() As String = Data("eventitembag.txt")
            Assert.Equal({"0 0 0 20 0 0 0 // Kris", "0 1 7 30 1 1 3 // Short Sword", ""}, bag1.Take(3))
            ' The first bag is saved at 256 lines.
            Assert.Equal(256, bag1.Length)
            Assert.Equal("0 0 7 30 1 1 3 // Kris", Data("eventitembag2.txt")(0))
        End Using
    End Sub

    ''' <summary>
    ''' Viewing a slot leaves its item as it is: one missing from the list shows NOT FOUND, and one
    ''' whose name an earlier item has too stays that item.
    ''' </summary>
    <Fact>
    Public Sub UnknownItemShowsNotFound()
        ' A third category repeats Kris at ID 0; shop slot 2 (7 9) matches no item, and slot 3 (2
        ' 0) is that later Kris.
        MakeServer("eng", NamesText & "2" & vbCrLf & "0 ""Kris""" & vbCrLf & "end" & vbCrLf, "shop0.txt",
            "1 0 0 22 0 0 0" & vbCrLf & "7 9 0 0 0 0 0" & vbCrLf & "2 0 0 0 0 0 0" & vbCrLf)
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.Shop)(Function(main) main.menuSSHOP)
            editor.csRecord.Value = 2
            Assert.Equal("NOT FOUND", editor.cbItems.Text)
            editor.csRecord.Value = 3
            Assert.Equal("Kris", editor.cbItems.Text)
            editor.btnSave.PerformClick()
            editor.Close()
            ' The save keeps both codes: the unknown slot stays 7 9, and the later Kris stays 2 0
            ' rather than becoming the earlier 0 0.
            Assert.Equal({"7 9 0 0 0 0 0 // NOT FOUND", "2 0 0 0 0 0 0 // Kris"}, Data("shop0.txt").Skip(1).Take(2))
        End Using
    End Sub

    <Fact>
    Public Sub ItemNamesReadFromNameListsAndFullItemLists()
        Dim names() As FenraTo.SMitem = FenraTo.ParseServerMItem(ServerTablesTests.Lines(NamesText))
        Assert.Equal({0, 0, 1}, names.Select(Function(i) i.Category))
        Assert.Equal({0, 1, 0}, names.Select(Function(i) i.ItemID))
        Assert.Equal({"Kris", "Short Sword", "Small Axe"}, names.Select(Function(i) i.Name))
        ' Encoding writes tab separators, drops the // comment and closes each category with end.
        Assert.Equal({"0", "0" & vbTab & """Kris""", "1" & vbTab & """Short Sword""", "end", "1", "0" & vbTab & """Small Axe""", "end"},
            FenraTo.EncodeServerMItem(names))
        Assert.Equal({"Kris", "Short Sword"}, FenraTo.ParseServerMItem(ServerTablesTests.Lines(KorItemText)).Select(Function(i) i.Name))
    End Sub

    <Fact>
    Public Sub SkillsGatesAndShopsReadEveryFieldAndEncodeBack()
        Dim skills() As FenraTo.Sskill = FenraTo.ParseServerSkill(ServerTablesTests.Lines(SkillText))
        Assert.Equal({"Poison", "Ice Storm"}, skills.Select(Function(s) s.Name))
        Assert.Equal({2, 10, 12, 1}, {skills(1).ItemID, skills(1).DamMin, skills(1).Mana, skills(1).MG})
        ' Encoding separates fields by tabs; with them turned into spaces the lines give back the
        ' source text.
        Assert.Equal(SkillText, Join(FenraTo.EncodeServerSkill(skills), vbCrLf).Replace(vbTab, " ") & vbCrLf)
        Dim gates() As FenraTo.SGate = FenraTo.ParseServerGate(ServerTablesTests.Lines(GateText))
        Assert.Equal({2, 121, 233, 20}, {gates(1).ID, gates(0).X1, gates(0).Y2, gates(1).Level})
        Assert.Equal(GateText, Join(FenraTo.EncodeServerGate(gates), vbCrLf).Replace(vbTab, " ") & vbCrLf)
        ' The trailing // comment is ignored, and Num is kept as the string 13.
        Dim slot As FenraTo.SShop = FenraTo.ParseServerShop(ServerTablesTests.Lines("14 13 2 5 1 0 7 // Jewel"))(0)
        Assert.Equal({14, 2, 5, 1, 0, 7}, {slot.Type, slot.Level, slot.Dur, slot.Luck, slot.Skill, slot.Options})
        Assert.Equal("13", slot.Num)
    End Sub

End Class
