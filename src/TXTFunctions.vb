Public Module TXTFunctions
    ''' <summary>
    ''' Reads monstersetbase.txt as ReadTXTFile gives it (comments and "end" lines dropped). A line
    ''' holding one number opens a section, and that number is the Type of the records below it;
    ''' a record line holds Number Map Distance X1 Y1 X2 Y2 Direction Count. Index is the record's
    ''' place in the file, counting from 0.
    ''' </summary>
    Function ParseServerMSB(ByVal filedata As Array) As Globals.SMonSB()
        Dim spawns(UBound(filedata)) As Globals.SMonSB
        Dim recno As Integer = 0
        Dim section As Integer
        Dim f() As String
        For Each line As String In filedata
            f = (line & "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If f.Length = 1 Then
                section = Val(f(0))
            ElseIf f.Length > 1 Then
                With spawns(recno)
                    .Index = recno
                    .Type = section
                    .Number = Val(f(0))
                    .Map = Val(f(1))
                    .Distance = Val(f(2))
                    .X1 = Val(f(3))
                    .Y1 = Val(f(4))
                    .X2 = Val(f(5))
                    .Y2 = Val(f(6))
                    .Direction = Val(f(7))
                    .Count = Val(f(8))
                End With
                recno = recno + 1
            End If
        Next
        ReDim Preserve spawns(recno - 1)
        Return spawns
    End Function

    ''' <summary>
    ''' Writes the records in order: each run of records with the same Type becomes a section, its
    ''' number on a line of its own, then its records, then "end".
    ''' </summary>
    Function EncodeServerMSB(ByVal spawns() As Globals.SMonSB) As String()
        Dim lines As New List(Of String)
        For recno As Integer = 0 To UBound(spawns)
            With spawns(recno)
                If recno = 0 OrElse .Type <> spawns(recno - 1).Type Then
                    If recno > 0 Then lines.Add("end")
                    lines.Add(.Type)
                End If
                lines.Add(Join(New String() {.Number, .Map, .Distance, .X1, .Y1, .X2, .Y2, .Direction, .Count}, vbTab))
            End With
        Next
        lines.Add("end")
        Return lines.ToArray()
    End Function
End Module
