' Converts fixed-size binary records into arrays of CFilter and CItem records, and converts
' filters back to bytes. Each parser walks the byte array in fixed-size steps and stops four bytes
' short of the end, so a trailing block is never read as a record. Zero bytes become spaces and
' are right-trimmed to recover the names. The filter encoder writes the inverse layout,
' zero-padding each 20-byte name and appending the four zero bytes the parsers skip.
Partial Public Module BMDFuntions

    Public Function ParseFilterBMD(ByVal rawdata As Array) As Array

        Dim recordsize As Integer = 20
        ' The record count comes from the whole length. For example, 104 bytes give 104/20 = 5.2,
        ' which Integer conversion rounds to 5, so the four trailing bytes don't add a record.
        Dim norecords As Integer = (UBound(rawdata) + 1) / recordsize
        Dim record As Integer
        Dim cell As Integer
        Dim result(norecords - 1) As CFilter
        Dim cellvalue As Integer

        On Error GoTo readerror
        'read all records
        For i As Integer = 0 To UBound(rawdata) - 4
            result(record).ID = record
            For cell = 0 To recordsize - 1
                cellvalue = rawdata(i + cell)
                ' Zero padding becomes spaces so that RTrim below can strip it; a zero inside a
                ' name also turns into a space.
                If cellvalue = 0 Then cellvalue = 32
                result(record).Name = result(record).Name & Chr(cellvalue)
            Next
            i += (recordsize - 1)
            result(record).Name = RTrim(result(record).Name)
            record += 1
        Next
        Return result

readerror:
        MsgBox("File Is Not A Valid Filter.BMD format")


    End Function

    Public Function EncodeFilterBMD(ByVal rawdata As Array) As Array

        Dim recordsize As Integer = 20
        ' This holds UBound, so the record count is records + 1; five filters give 100 bytes here.
        Dim records As Integer = UBound(rawdata)
        Dim result(((records + 1) * recordsize) - 1) As Byte
        Dim pos As Integer 'pointer in encoded array
        Dim i As Integer 'pointer in 1 item
        Dim item As Integer 'pointer in original array

        'encode all records
        For pos = 0 To UBound(result) Step recordsize
            For i = 0 To recordsize - 1
                ' Names longer than 20 characters are cut to their first 20, and shorter ones are
                ' padded with zero bytes, which the parser turns back into trimmed spaces.
                If i < Len(rawdata(item).Name) Then
                    result(pos + i) = Asc(Mid(rawdata(item).Name, i + 1, 1))
                Else
                    result(pos + i) = 0
                End If

            Next
            item += 1
        Next

        ' After the loop pos equals the old length, so these four new slots form the trailer, for
        ' example bytes 100 to 103 for five filters.
        ReDim Preserve result(UBound(result) + 4)

        result(pos) = 0
        result(pos + 1) = 0
        result(pos + 2) = 0
        result(pos + 3) = 0
        Return result

    End Function

    Public Function ParseItemBMD(ByVal rawdata As Array) As Array

        Dim recordsize As Integer = 76
        Dim norecords As Integer
        Dim record As Integer
        Dim cell As Integer
        Dim result() As CItem
        Dim cellvalue As Integer
        Dim offset As Integer = 0
        Dim offset2 As Integer = 0

        On Error GoTo readerror

        ' Subtracting 3 from UBound gives the length without the four-byte trailer. The 80 test
        ' runs first, and 76 stays the size when neither 80 nor 84 divides evenly. For example,
        ' 8004 bytes give 8000/80 = 100, so recordsize becomes 80.
        If (((UBound(rawdata) - 3) / 80) = Int((UBound(rawdata) - 3) / 80)) Then
            recordsize = 80
        ElseIf (((UBound(rawdata) - 3) / 84) = Int((UBound(rawdata) - 3) / 84)) Then
            recordsize = 84
        End If

        ' For 8004 bytes, (8003 - 4)/80 = 99.9875, which rounds to 100 records when converted to
        ' Integer.
        norecords = (UBound(rawdata) - 4) / recordsize
        ReDim result(norecords - 1)

        'read all records
        For i As Integer = 0 To UBound(rawdata) - 4 Step recordsize
            result(record).ID = record
            For cell = 0 To 29
                cellvalue = rawdata(i + cell)
                If cellvalue = 0 Then cellvalue = 32
                result(record).Name = result(record).Name & Chr(cellvalue)
            Next
            result(record).Name = RTrim(result(record).Name)
            result(record).Hand = rawdata(i + 30)
            ' 84-byte records insert an extra byte after Hand and another after Position, so
            ' offset2 shifts later fields by 1, then by 2. offset2 keeps its value from the
            ' previous record, but it is reassigned here before its first use in each record.
            If (recordsize = 84) Then
                result(record).unke = rawdata(i + 31)
                offset2 = 1
            End If

            result(record).Drop = rawdata(i + 31 + offset2)
            result(record).Position = rawdata(i + 32 + offset2)

            If (recordsize = 84) Then
                result(record).unkf = rawdata(i + 33 + offset2)
                offset2 = 2
            End If

            result(record).Skill = rawdata(i + 33 + offset2)
            result(record).Cols = rawdata(i + 34 + offset2)
            result(record).Rows = rawdata(i + 35 + offset2)
            result(record).DamMin = rawdata(i + 36 + offset2)
            result(record).DamMax = rawdata(i + 37 + offset2)
            result(record).DefPct = rawdata(i + 38 + offset2)
            result(record).Defense = rawdata(i + 39 + offset2)
            result(record).MDur = rawdata(i + 40 + offset2)
            result(record).Speed = rawdata(i + 41 + offset2)
            result(record).WalkSpeed = rawdata(i + 42 + offset2)
            result(record).Dur = rawdata(i + 43 + offset2)
            result(record).unk1 = rawdata(i + 44 + offset2)
            result(record).unk2 = rawdata(i + 45 + offset2)
            ' Two consecutive bytes are combined by CVTByteToInteger, with its remaining two
            ' arguments passed as 0.
            result(record).Strength = CVTByteToInteger(rawdata(i + 46 + offset2), rawdata(i + 47 + offset2), 0, 0)
            result(record).Agility = CVTByteToInteger(rawdata(i + 48 + offset2), rawdata(i + 49 + offset2), 0, 0)
            result(record).Energy = CVTByteToInteger(rawdata(i + 50 + offset2), rawdata(i + 51 + offset2), 0, 0)
            result(record).unk3 = rawdata(i + 52 + offset2)
            result(record).unk4 = rawdata(i + 53 + offset2)
            result(record).Level = rawdata(i + 54 + offset2)
            result(record).Value = rawdata(i + 55 + offset2)
            result(record).unk5 = rawdata(i + 56 + offset2)
            result(record).unk6 = rawdata(i + 57 + offset2)
            result(record).unk7 = rawdata(i + 58 + offset2)
            result(record).unk8 = rawdata(i + 59 + offset2)
            ' 80- and 84-byte records carry four extra bytes after unk8 (offset = 4), and 84-byte
            ' ones two more (offset2 = 4). This puts Type at byte 60, 64 or 68 and unk11 at the
            ' record's last byte: 75, 79 or 83.
            If recordsize > 76 Then
                result(record).unka = rawdata(i + 60 + offset2)
                result(record).unkb = rawdata(i + 61 + offset2)
                result(record).unkc = rawdata(i + 62 + offset2)
                result(record).unkd = rawdata(i + 63 + offset2)

                offset = 4
                If (recordsize > 80) Then
                    result(record).unkg = rawdata(i + 64 + offset2)
                    result(record).unkh = rawdata(i + 65 + offset2)

                    offset2 = 4
                End If

            End If
            result(record).Type = rawdata(i + 60 + offset + offset2)
            result(record).DWSM = rawdata(i + 61 + offset + offset2)
            result(record).DKBK = rawdata(i + 62 + offset + offset2)
            result(record).EME = rawdata(i + 63 + offset + offset2)
            result(record).MG = rawdata(i + 64 + offset + offset2)
            result(record).DL = rawdata(i + 65 + offset + offset2)
            result(record).DIce = rawdata(i + 66 + offset + offset2)
            result(record).DPoi = rawdata(i + 67 + offset + offset2)
            result(record).DLight = rawdata(i + 68 + offset + offset2)
            result(record).DFire = rawdata(i + 69 + offset + offset2)
            result(record).DEarth = rawdata(i + 70 + offset + offset2)
            result(record).DWind = rawdata(i + 71 + offset + offset2)
            result(record).DWater = rawdata(i + 72 + offset + offset2)
            result(record).unk9 = rawdata(i + 73 + offset + offset2)
            result(record).unk10 = rawdata(i + 74 + offset + offset2)
            result(record).unk11 = rawdata(i + 75 + offset + offset2)

            record += 1
        Next

        Return result

readerror:
        ' This is reached on any runtime error in the parser, such as an index past the array. The
        ' function then ends with no Return, yielding Nothing.
        MsgBox("File Is Not A Valid Item.BMD format")


    End Function

End Module
