' Converts between raw byte arrays in two fixed-record binary layouts and arrays of gate and mover
' records, with each parser paired to an encoder that writes the same layout back. A gate record
' is nine single-byte fields. A mover record is 80 bytes: a four-byte ID, two 32-byte zero-padded
' names and three four-byte numbers, converted through CVTByteToInteger and CVTIntegerToByte. The
' parsers show a message box on a malformed record and then return Nothing, while the encoders
' have no error handler.
Partial Public Module BMDFuntions

    Public Function ParseGateBMD(ByVal rawdata As Array) As Array
        Dim Gates() As CGate
        Dim dataIncrements As Integer
        Dim counter As Integer
        Dim num As Integer
        Dim ui As Integer
        'each gate is 9 bytes
        dataIncrements = 9
        ' The record count comes from the last index, and CInt rounds to nearest, so an 18-byte
        ' input gives (17-1)/9 = 1.78, which rounds to 2 and sizes Gates(0 To 1).
        ui = CInt((UBound(rawdata) - 1) / dataIncrements)
        ReDim Gates(ui - 1)
        counter = 0
        ' Any failure in the loop below, such as reading past a truncated final record, jumps to
        ' err1.
        On Error GoTo err1

        For num = 0 To UBound(rawdata) Step dataIncrements
            ' ID is the record's position in the file, not a value stored in it.
            Gates(counter).ID = counter
            Gates(counter).Flag = CInt(rawdata(num))
            Gates(counter).MapNum = CInt(rawdata(num + 1))
            Gates(counter).X1 = CInt(rawdata(num + 2))
            Gates(counter).Y1 = CInt(rawdata(num + 3))
            Gates(counter).X2 = CInt(rawdata(num + 4))
            Gates(counter).Y2 = CInt(rawdata(num + 5))
            Gates(counter).Target = CInt(rawdata(num + 6))
            Gates(counter).Dir = CInt(rawdata(num + 7))
            Gates(counter).Level = CInt(rawdata(num + 8))
            counter = counter + 1
        Next num
        ParseGateBMD = Gates
        Exit Function

' After the message the function ends without assigning a result, so the caller gets Nothing.
err1: MsgBox("File Is Not A Valid Gate.BMD format")
    End Function

    Public Function EncodeGateBMD(ByVal rawdata As Array) As Array
        Dim rawgateFile() As Byte
        Dim num As Integer
        Dim dataIncrements As Integer
        Dim x, i As Integer
        dataIncrements = 9
        x = UBound(rawdata)
        ' The buffer holds x + 1 records of 9 bytes each, and i starts at 0 and advances one
        ' record per 9-byte step.
        ReDim rawgateFile((((x + 1) * dataIncrements) - 1))
        For num = 0 To UBound(rawgateFile) Step dataIncrements
            ' Fields are read late-bound from rawdata and narrowed to Byte, so a value outside 0
            ' to 255 raises an overflow that this function does not catch.
            rawgateFile(num) = rawdata(i).Flag
            rawgateFile(num + 1) = rawdata(i).MapNum
            rawgateFile(num + 2) = rawdata(i).X1
            rawgateFile(num + 3) = rawdata(i).Y1
            rawgateFile(num + 4) = rawdata(i).X2
            rawgateFile(num + 5) = rawdata(i).Y2
            rawgateFile(num + 6) = rawdata(i).Target
            rawgateFile(num + 7) = rawdata(i).Dir
            rawgateFile(num + 8) = rawdata(i).Level
            i = i + 1
        Next
        EncodeGateBMD = rawgateFile
    End Function

    Public Function ParseMoverBMD(ByVal rawdata As Array) As Array
        Dim Mover() As CMover
        Dim num As Integer
        Dim pos As Integer
        Dim n As Integer
        Dim i As Integer
        Dim dataIncrements As Integer

        'each Mover is 80 bytes
        dataIncrements = 80
        ' For a 160-byte input, (159-4)/80 = 1.94 rounds to 2 movers.
        i = CInt((UBound(rawdata) - 4) / dataIncrements)
        ReDim Mover(i - 1)
        n = 0
        On Error GoTo err1

        For pos = 0 To UBound(rawdata) Step dataIncrements
            Mover(n).ID = CVTByteToInteger(rawdata(pos), rawdata(pos + 1), rawdata(pos + 2), rawdata(pos + 3))
            ' Bytes 4 to 35 hold the first name, and each zero byte becomes a space so the RTrim
            ' below strips the padding, while zeros inside the name stay as spaces.
            For i = pos + 4 To pos + 4 + 31
                num = rawdata(i)
                If num = 0 Then num = &H20
                Mover(n).Sname = Mover(n).Sname & Chr(num)
            Next i
            ' Bytes 36 to 67 hold the second name, decoded the same way.
            For i = pos + 4 + 31 + 1 To pos + 4 + 31 + 1 + 31
                num = rawdata(i)
                If num = 0 Then num = &H20
                Mover(n).Cname = Mover(n).Cname & Chr(num)
            Next i
            ' Three four-byte numbers fill bytes 68 to 79, combined in whatever byte order
            ' CVTByteToInteger uses.
            Mover(n).Level = CVTByteToInteger(rawdata(pos + 68), rawdata(pos + 69), rawdata(pos + 70), rawdata(pos + 71))
            Mover(n).Cost = CVTByteToInteger(rawdata(pos + 72), rawdata(pos + 73), rawdata(pos + 74), rawdata(pos + 75))
            Mover(n).Gate = CVTByteToInteger(rawdata(pos + 76), rawdata(pos + 77), rawdata(pos + 78), rawdata(pos + 79))
            Mover(n).Cname = RTrim(Mover(n).Cname)
            Mover(n).Sname = RTrim(Mover(n).Sname)
            n = n + 1
        Next pos
        ParseMoverBMD = Mover
        Exit Function
err1: MsgBox("File Is Not A Valid MoveReq.BMD format")
    End Function

    Public Function EncodeMoverBMD(ByVal rawdata As Array) As Array
        Dim rawMoverFile() As Byte
        Dim num As Integer
        Dim j, x, i As Integer
        Dim dataIncrements As Integer
        Dim tempIntarray() As Byte
        dataIncrements = 80
        ReDim tempIntarray(3)
        x = UBound(rawdata)
        ReDim rawMoverFile((((x + 1) * dataIncrements) - 1))
        For num = 0 To UBound(rawMoverFile) Step dataIncrements
            ' Each four-byte value is written at the same offsets the parser reads.
            tempIntarray = CVTIntegerToByte(rawdata(i).ID)
            rawMoverFile(num) = tempIntarray(0)
            rawMoverFile(num + 1) = tempIntarray(1)
            rawMoverFile(num + 2) = tempIntarray(2)
            rawMoverFile(num + 3) = tempIntarray(3)
            ' Sname fills bytes 4 to 35, so characters past the 32nd are dropped and shorter names
            ' are padded with zeros, which the parser turns back into trimmed spaces.
            For j = 0 To &H1F
                If j < Len(rawdata(i).Sname) Then
                    rawMoverFile(num + 4 + j) = Asc(Mid(rawdata(i).Sname, j + 1, 1))
                Else
                    rawMoverFile(num + 4 + j) = 0
                End If
            Next j
            ' Cname goes to bytes 36 to 67 under the same truncate-and-pad rule.
            For j = 0 To &H1F
                If j < Len(rawdata(i).Cname) Then
                    rawMoverFile(num + 36 + j) = Asc(Mid(rawdata(i).Cname, j + 1, 1))
                Else
                    rawMoverFile(num + 36 + j) = 0
                End If
            Next j
            tempIntarray = CVTIntegerToByte(rawdata(i).Level)
            rawMoverFile(num + 68) = tempIntarray(0)
            rawMoverFile(num + 69) = tempIntarray(1)
            rawMoverFile(num + 70) = tempIntarray(2)
            rawMoverFile(num + 71) = tempIntarray(3)
            tempIntarray = CVTIntegerToByte(rawdata(i).Cost)
            rawMoverFile(num + 72) = tempIntarray(0)
            rawMoverFile(num + 73) = tempIntarray(1)
            rawMoverFile(num + 74) = tempIntarray(2)
            rawMoverFile(num + 75) = tempIntarray(3)
            tempIntarray = CVTIntegerToByte(rawdata(i).Gate)
            rawMoverFile(num + 76) = tempIntarray(0)
            rawMoverFile(num + 77) = tempIntarray(1)
            rawMoverFile(num + 78) = tempIntarray(2)
            rawMoverFile(num + 79) = tempIntarray(3)
            i = i + 1
        Next

        EncodeMoverBMD = rawMoverFile
    End Function

End Module
