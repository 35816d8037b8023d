''' <summary>
''' Parsers and encoders for the server's text tables. Each Parse function takes the lines that
''' CommonFunctions.ReadTXTFile returns (comments, blank lines and "end" lines already dropped,
''' tabs turned into spaces) and each Encode function returns the lines that WriteTXTFile saves.
''' </summary>
Public Module TXTFunctions

    ''' <summary>
    ''' The fields of every line that has any, in file order. Fields are split on runs of spaces; a
    ''' name in double quotes is one field, spaces and all, without its quotes.
    ''' </summary>
    Private Function Records(ByVal lines() As String) As ArrayList
        Dim result As New ArrayList
        For Each text As String In lines
            Dim fields As New ArrayList
            ' Splitting on the quote mark leaves the quoted names at the odd indices.
            Dim parts() As String = Split(text, Chr(34))
            For i As Integer = 0 To UBound(parts)
                If i Mod 2 = 1 Then
                    fields.Add(parts(i))
                Else
                    For Each word As String In Split(parts(i), " ")
                        If word <> "" Then fields.Add(word)
                    Next
                End If
            Next
            If fields.Count > 0 Then result.Add(fields.ToArray(GetType(String)))
        Next
        Return result
    End Function

    ''' <summary>
    ''' One line of fields joined by tabs: a Boolean is written as 1 or 0, a String in double quotes.
    ''' </summary>
    Private Function Line(ByVal ParamArray fields() As Object) As String
        For i As Integer = 0 To UBound(fields)
            If TypeOf fields(i) Is Boolean Then fields(i) = IIf(fields(i), 1, 0)
            If TypeOf fields(i) Is String Then fields(i) = Chr(34) & fields(i) & Chr(34)
        Next
        Return Join(fields, vbTab)
    End Function

    ''' <summary>
    ''' Each run of lines with one section number becomes a section: the number on a line of its
    ''' own, the lines and "end".
    ''' </summary>
    Private Function Sections(ByVal numbers() As Integer, ByVal lines() As String) As ArrayList
        Dim result As New ArrayList
        For i As Integer = 0 To UBound(lines)
            If i = 0 OrElse numbers(i) <> numbers(i - 1) Then
                If i > 0 Then result.Add("end")
                result.Add(numbers(i).ToString)
            End If
            result.Add(lines(i))
        Next
        If UBound(lines) >= 0 Then result.Add("end")
        Return result
    End Function

    ''' <summary>
    ''' One record of the given structure a line, its fields 0 to last set in the order the
    ''' structure declares them from the line's fields in turn.
    ''' </summary>
    Private Function Table(ByVal lines() As String, ByVal type As Type, ByVal last As Integer) As Array
        Dim result As New ArrayList
        Dim fields() As Reflection.FieldInfo = type.GetFields()
        For Each f As String() In Records(lines)
            ' A ValueType variable holds the boxed record itself; an Object one would be copied
            ' on each use, and SetValue would fill the copies.
            Dim record As ValueType = Activator.CreateInstance(type)
            For i As Integer = 0 To last
                fields(i).SetValue(record, Convert.ChangeType(f(i), fields(i).FieldType))
            Next
            result.Add(record)
        Next
        Return result.ToArray(type)
    End Function

    ''' <summary>
    ''' One line a record, all its fields in the order the structure declares them.
    ''' </summary>
    Private Function Rows(ByVal records As Array) As String()
        Dim result As New ArrayList
        For Each record As Object In records
            result.Add(Line(Array.ConvertAll(record.GetType().GetFields(), Function(field) field.GetValue(record))))
        Next
        Return result.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' item(kor).txt: a line holding one number opens a section, and that number is the Category
    ''' of the items below it.
    ''' </summary>
    Public Function ParseServerItem(ByVal lines() As String) As Sitem()
        Dim items As New ArrayList
        Dim category As Integer
        For Each f As String() In Records(lines)
            If UBound(f) = 0 Then
                category = f(0)
            Else
                Dim item As New Sitem
                item.Category = category
                item.ItemID = f(0)
                item.Cols = f(1)
                item.Rows = f(2)
                item.HasSerial = (f(3) = "1")
                item.HasExcellent = (f(4) = "1")
                item.CanDrop = (f(5) = "1")
                item.Name = f(6)
                item.DropLevel = f(7)
                item.DamMin = f(8)
                item.DamMax = f(9)
                item.Speed = f(10)
                item.Dur = f(11)
                item.MDur = f(12)
                item.Strength = f(13)
                item.Agility = f(14)
                item.DWSM = f(15)
                item.DKBK = f(16)
                item.EME = f(17)
                item.MG = f(18)
                items.Add(item)
            End If
        Next
        Return items.ToArray(GetType(Sitem))
    End Function

    ''' <summary>
    ''' The header comes first, then each run of items of one Category as a section: its number,
    ''' its item lines and "end".
    ''' </summary>
    Public Function EncodeServerItem(ByVal items() As Sitem, ByVal header As String) As String()
        Dim result As ArrayList = Sections(Array.ConvertAll(items, Function(item) item.Category), _
            Array.ConvertAll(items, Function(item) Line(item.ItemID, item.Cols, item.Rows, item.HasSerial, _
                item.HasExcellent, item.CanDrop, item.Name, item.DropLevel, item.DamMin, item.DamMax, _
                item.Speed, item.Dur, item.MDur, item.Strength, item.Agility, item.DWSM, item.DKBK, _
                item.EME, item.MG)))
        result.Insert(0, header)
        Return result.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' monster.txt: one monster a line.
    ''' </summary>
    Public Function ParseServerMonster(ByVal lines() As String) As Smon()
        Dim monsters As New ArrayList
        For Each f As String() In Records(lines)
            Dim mon As New Smon
            mon.Index = f(0)
            mon.Rate = f(1)
            mon.Name = f(2)
            mon.Level = f(3)
            mon.HP = f(4)
            mon.MP = f(5)
            mon.DamMin = f(6)
            mon.DamMax = f(7)
            mon.Defense = f(8)
            mon.MDefense = f(9)
            mon.AttackRate = f(10)
            mon.DefenseRate = f(11)
            mon.MoveRange = f(12)
            mon.AttackType = f(13)
            mon.AttackRange = f(14)
            mon.ViewRange = f(15)
            mon.MoveSpeed = f(16)
            mon.AttackSpeed = f(17)
            mon.RegenTime = f(18)
            mon.Attrib = f(19)
            mon.ItemRate = f(20)
            mon.MoneyRate = f(21)
            mon.MaxItemLevel = f(22)
            mon.DWind = f(23)
            mon.DPoi = f(24)
            mon.DIce = f(25)
            mon.DLight = f(26)
            mon.DFire = f(27)
            monsters.Add(mon)
        Next
        Return monsters.ToArray(GetType(Smon))
    End Function

    Public Function EncodeServerMonster(ByVal monsters() As Smon, ByVal header As String) As String()
        Dim result As New ArrayList
        result.Add(header)
        For Each mon As Smon In monsters
            With mon
                result.Add(Line(.Index, .Rate, .Name, .Level, .HP, .MP, .DamMin, .DamMax, .Defense, _
                    .MDefense, .AttackRate, .DefenseRate, .MoveRange, .AttackType, .AttackRange, _
                    .ViewRange, .MoveSpeed, .AttackSpeed, .RegenTime, .Attrib, .ItemRate, .MoneyRate, _
                    .MaxItemLevel, .DWind, .DPoi, .DIce, .DLight, .DFire))
            End With
        Next
        Return result.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' Quest(lang).txt: a quest line is followed by its params lines and then its requires lines.
    ''' param() and require() always hold 16 entries, as the editor indexes them.
    ''' </summary>
    Public Function ParseServerQuest(ByVal lines() As String) As SQuest()
        Dim quests As New ArrayList
        Dim recs As ArrayList = Records(lines)
        Dim n As Integer = 0
        While n < recs.Count
            Dim f() As String = recs(n)
            Dim quest As New SQuest
            quest.unk1 = f(0)
            quest.number = f(1)
            quest.type = f(2)
            quest.npc = f(3)
            quest.name = f(4)
            quest.params = f(5)
            quest.requires = f(6)
            ReDim quest.param(15)
            ReDim quest.require(15)
            For j As Integer = 0 To quest.params - 1
                n += 1
                f = recs(n)
                With quest.param(j)
                    .unk1 = f(0)
                    .itemtype = f(1)
                    .itemnumber = f(2)
                    .itemmod = f(3)
                    .mobmin = f(4)
                    .mobmax = f(5)
                    .dropprob = f(6)
                    .comptype = f(7)
                    .compnumber = f(8)
                    .compmod = f(9)
                    .reqnumber = f(10)
                    .startmsg = f(11)
                    .duringmsg = f(12)
                    .endmsg = f(13)
                    .completemsg = f(14)
                    .dwsm = f(15)
                    .dkbk = f(16)
                    .eme = f(17)
                    .mg = f(18)
                End With
            Next
            For j As Integer = 0 To quest.requires - 1
                n += 1
                f = recs(n)
                With quest.require(j)
                    .reqnum = f(0)
                    .chartype = f(1)
                    .minlvl = f(2)
                    .maxlvl = f(3)
                    .zen = f(4)
                    .msgnum = f(5)
                End With
            Next
            quests.Add(quest)
            n += 1
        End While
        Return quests.ToArray(GetType(SQuest))
    End Function

    Public Function EncodeServerQuest(ByVal quests() As SQuest) As String()
        Dim result As New ArrayList
        For Each quest As SQuest In quests
            result.Add(Line(quest.unk1, quest.number, quest.type, quest.npc, quest.name, quest.params, quest.requires))
            For j As Integer = 0 To quest.params - 1
                With quest.param(j)
                    result.Add(Line(.unk1, .itemtype, .itemnumber, .itemmod, .mobmin, .mobmax, .dropprob, _
                        .comptype, .compnumber, .compmod, .reqnumber, .startmsg, .duringmsg, .endmsg, _
                        .completemsg, .dwsm, .dkbk, .eme, .mg))
                End With
            Next
            For j As Integer = 0 To quest.requires - 1
                With quest.require(j)
                    result.Add(Line(.reqnum, .chartype, .minlvl, .maxlvl, .zen, .msgnum))
                End With
            Next
        Next
        Return result.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' monstersetbase.txt: a line holding one number opens a section, and that number is the Type
    ''' of the records below it; a record line holds Number Map Distance X1 Y1 X2 Y2 Direction Count.
    ''' Index is the record's place in the file, counting from 0.
    ''' </summary>
    Public Function ParseServerMSB(ByVal lines() As String) As SMonSB()
        Dim spawns As New ArrayList
        Dim section As Integer
        For Each f As String() In Records(lines)
            If UBound(f) = 0 Then
                section = f(0)
            Else
                Dim spawn As New SMonSB
                spawn.Index = spawns.Count
                spawn.Type = section
                spawn.Number = f(0)
                spawn.Map = f(1)
                spawn.Distance = f(2)
                spawn.X1 = f(3)
                spawn.Y1 = f(4)
                spawn.X2 = f(5)
                spawn.Y2 = f(6)
                spawn.Direction = f(7)
                spawn.Count = f(8)
                spawns.Add(spawn)
            End If
        Next
        Return spawns.ToArray(GetType(SMonSB))
    End Function

    ''' <summary>
    ''' Each run of records of one Type becomes a section: its number, its records and "end".
    ''' </summary>
    Public Function EncodeServerMSB(ByVal spawns() As SMonSB) As String()
        Return Sections(Array.ConvertAll(spawns, Function(s) s.Type), Array.ConvertAll(spawns, _
            Function(s) Line(s.Number, s.Map, s.Distance, s.X1, s.Y1, s.X2, s.Y2, s.Direction, s.Count))).ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' item(chs/eng/tai/jap).txt: sections as in item(kor).txt, each item line the ItemID and the
    ''' quoted Name. A full item(kor).txt line, with Sitemelements fields, has its Name seventh, as
    ''' ParseServerItem reads it, so Shop and EventBag can load the item list of any language.
    ''' </summary>
    Public Function ParseServerMItem(ByVal lines() As String) As SMitem()
        Dim items As New ArrayList
        Dim category As Integer
        For Each f As String() In Records(lines)
            If UBound(f) = 0 Then
                category = f(0)
            Else
                Dim item As New SMitem
                item.Category = category
                item.ItemID = f(0)
                If f.Length = Sitemelements Then item.Name = f(6) Else item.Name = f(SMitemelements - 1)
                items.Add(item)
            End If
        Next
        Return items.ToArray(GetType(SMitem))
    End Function

    ''' <summary>
    ''' Each run of items of one Category becomes a section: its number, its items and "end".
    ''' </summary>
    Public Function EncodeServerMItem(ByVal items() As SMitem) As String()
        Return Sections(Array.ConvertAll(items, Function(item) item.Category), _
            Array.ConvertAll(items, Function(item) Line(item.ItemID, item.Name))).ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' skill(kor).txt: one skill a line, its fields in Sskill's order.
    ''' </summary>
    Public Function ParseServerSkill(ByVal lines() As String) As Sskill()
        Return Table(lines, GetType(Sskill), Sskillelements)
    End Function

    Public Function EncodeServerSkill(ByVal skills() As Sskill) As String()
        Return Rows(skills)
    End Function

    ''' <summary>
    ''' skill(chs/eng/tai/jap).txt: one skill a line, its ItemID and quoted Name.
    ''' </summary>
    Public Function ParseServerMSkill(ByVal lines() As String) As SMskill()
        Return Table(lines, GetType(SMskill), SMskillelements)
    End Function

    Public Function EncodeServerMSkill(ByVal skills() As SMskill) As String()
        Return Rows(skills)
    End Function

    ''' <summary>
    ''' gate.txt: one gate a line, ID Flag MapNum X1 Y1 X2 Y2 Target Dir Level.
    ''' </summary>
    Public Function ParseServerGate(ByVal lines() As String) As SGate()
        Return Table(lines, GetType(SGate), 9)
    End Function

    Public Function EncodeServerGate(ByVal gates() As SGate) As String()
        Return Rows(gates)
    End Function

    ''' <summary>
    ''' shopN.txt and eventitembagN.txt: one slot a line, Type Num Level Dur Luck Skill Options, as
    ''' SaveShop in Shop and EventBag writes them.
    ''' </summary>
    Public Function ParseServerShop(ByVal lines() As String) As SShop()
        Return Table(lines, GetType(SShop), 6)
    End Function
End Module
