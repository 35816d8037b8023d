''' <summary>
''' Converts BMD file bytes between their masked on-disk form and arrays of text, credit and slide
''' records. The decrypt and encrypt functions XOR each byte with one of three BMDMASK entries,
''' cycling the entry index 0, 1, 2. The SBMD variants start that cycle at a given index and push it
''' forward at every record boundary. The Parse functions read fixed-width records from unmasked
''' bytes into CText, CCredit or CSlide arrays, and the Encode functions write those arrays back to
''' fixed-width bytes ready for masking. Parse functions show a message box on bad input and return
''' an unassigned array.
''' </summary>
Public Module BMDFuntions

    Public Function DecryptBMD(ByVal fb As Array) As Array
        Dim i As Integer
        Dim db() As Byte
        Dim masks As Integer = 0

        ReDim db(UBound(fb))

        For i = 0 To UBound(fb)
            ' The mask index cycles 0,1,2,0,1,…; for example, byte 4 uses BMDMASK(1).
            If masks > 2 Then
                masks = 0
            End If
            ' Zero bytes are copied unchanged, but the index still advances, so the cycle stays
            ' tied to byte position.
            If fb(i) > 0 Then
                db(i) = fb(i) Xor BMDMASK(masks)
            Else
                db(i) = fb(i)
            End If
            masks = masks + 1
        Next

        Return db
    End Function

    Public Function DecryptSBMD(ByVal fb As Array, ByVal recordsize As Integer, ByVal startindex As Integer, ByVal fstartindex As Integer) As Array
        Dim i As Integer
        Dim db() As Byte
        Dim masks As Integer = startindex

        ReDim db(UBound(fb))

        For i = 0 To UBound(fb)
            ' At each record start after the first, the index gets an extra jump of fstartindex.
            ' For example, with recordsize 4, startindex 0 and fstartindex 1, bytes 0 to 3 use
            ' 0,1,2,0 and byte 4 uses 1+1=2.
            If ((i Mod recordsize = 0) And (i > 0)) Then
                masks = masks + fstartindex
            End If
            ' Subtracting 3 keeps any overshoot from the jump. The index here is 1 to 3 plus
            ' fstartindex, so with fstartindex from 0 to 2 one subtraction lands in 0..2.
            If masks > 2 Then
                masks = masks - 3
            End If
            If fb(i) > 0 Then
                db(i) = fb(i) Xor BMDMASK(masks)
            Else
                db(i) = fb(i)
            End If
            masks = masks + 1
        Next

        Return db
    End Function

    Public Function EncryptBMD(ByVal fb As Array) As Array
        Dim i As Integer
        Dim db() As Byte
        Dim masks As Integer = 0

        ReDim db(UBound(fb))

        For i = 0 To UBound(fb)
            If masks > 2 Then
                masks = 0
            End If
            ' Every byte is masked, zeros included, so a zero input byte comes out as the mask
            ' value, whereas DecryptBMD leaves zeros as they are.
            db(i) = fb(i) Xor BMDMASK(masks)
            masks = masks + 1
        Next

        Return db
    End Function

    Public Function EncryptSBMD(ByVal fb As Array, ByVal recordsize As Integer, ByVal startindex As Integer, ByVal fstartindex As Integer) As Array
        Dim i As Integer
        Dim db() As Byte
        Dim masks As Integer = startindex

        ReDim db(UBound(fb))

        For i = 0 To UBound(fb)
            If ((i Mod recordsize = 0) And (i > 0)) Then
                masks = masks + fstartindex
            End If
            If masks > 2 Then
                masks = masks - 3
            End If

            ' Zeros are masked here as well, while DecryptSBMD passes them through unchanged.
            db(i) = fb(i) Xor BMDMASK(masks)

            masks = masks + 1
        Next

        Return db
    End Function
    Public Function ParseTextBMD(ByVal rawdata As Array) As Array
        Dim temp As Integer
        Dim recordsize As Integer = 300
        Dim recordcount As Integer
        Dim i, j As Integer
        Dim n As Integer = 0
        Dim errArray As Array
        ' Each 300-byte block is one name record; for example, 600 bytes give 2 records.
        recordcount = (UBound(rawdata) + 1) / recordsize
        Dim c(0 To recordcount - 1) As CText
        On Error GoTo err1
        For i = 0 To UBound(rawdata)
            c(n).ID = n

            For j = 0 To recordsize - 1
                ' Zero padding becomes spaces, so the RTrim below strips the fill. An index past
                ' the end of the data raises an error handled at err1.
                temp = rawdata((i + j))
                If temp = 0 Then
                    temp = 32
                End If
                c(n).Name = c(n).Name & Chr(temp)
            Next

            ' This moves i to the record's last byte, and Next then lands on the first byte of the
            ' following record.
            i = i + recordsize - 1
            c(n).Name = RTrim(c(n).Name)
            n = n + 1
        Next
        ParseTextBMD = c
        Exit Function
err1:
        MsgBox("File Is Not A Valid Text.BMD format")
        ParseTextBMD = errArray
        Exit Function
    End Function

    Public Function ParseCreditBMD(ByVal rawdata As Array) As Array
        Dim temp As Integer
        Dim recordsize As Integer = 33
        Dim recordcount As Integer
        Dim i, j As Integer
        Dim n As Integer = 0
        Dim errArray As Array
        recordcount = (UBound(rawdata) + 1) / recordsize
        Dim c(0 To recordcount - 1) As CCredit
        On Error GoTo err1
        For i = 0 To UBound(rawdata)
            c(n).ID = n
            ' The first byte of each 33-byte record is the indent, and the remaining 32 bytes are
            ' the text.
            c(n).Indent = rawdata(i)

            For j = 1 To recordsize - 1
                temp = rawdata((i + j))
                If temp = 0 Then
                    temp = 32
                End If
                c(n).Text = c(n).Text & Chr(temp)
            Next
            i = i + recordsize - 1
            c(n).Text = RTrim(c(n).Text)
            n = n + 1
        Next
        ParseCreditBMD = c
        Exit Function
err1:
        MsgBox("File Is Not A Valid Credit.BMD format")
        ParseCreditBMD = errArray
        Exit Function
    End Function

    Public Function EncodeTextBMD(ByVal rawdata As Array) As Array
        Dim i, j As Integer
        Dim RecordCount As Integer = UBound(rawdata) + 1
        Dim recordsize As Integer = 300
        Dim db(0 To RecordCount * recordsize - 1) As Byte
        With rawdata
            For i = 0 To UBound(db) Step recordsize
                For j = 0 To recordsize - 1
                    ' j runs one past the name length so that a Chr(0) terminator follows the
                    ' text. For example, "AB" gives 65, 66, 0, then zeros up to byte 299.
                    If j <= Len(rawdata(i / recordsize).Name) Then
                        db(i + j) = Asc(Mid(rawdata(i / recordsize).Name + Chr(0), j + 1, 1))
                    Else
                        db(i + j) = 0
                    End If
                Next
            Next
        End With
        EncodeTextBMD = db
    End Function

    Public Function EncodeCreditBMD(ByVal rawdata As Array) As Array
        Dim i, j As Integer
        Dim RecordCount As Integer = UBound(rawdata) + 1
        Dim recordsize As Integer = 33
        Dim NewArray(0 To RecordCount * recordsize - 1) As Byte

        For i = 0 To UBound(NewArray) Step recordsize
            ' Val turns the Indent field into the record's first byte.
            NewArray(i) = Val(rawdata(i / recordsize).Indent)
            For j = 1 To recordsize - 1
                If j <= Len(rawdata(i / recordsize).Text) Then
                    ' Text starts at record offset 1, so Mid takes j directly. The appended Chr(0)
                    ' is never read, because j stops at the text length.
                    NewArray(i + j) = Asc(Mid(rawdata(i / recordsize).Text + Chr(0), j, 1))
                Else
                    NewArray(i + j) = 0
                End If
            Next
        Next

        Return NewArray
    End Function

    Public Function ParseSlideBMD(ByVal rawdata As Array) As Array
        Dim temp As Integer
        Dim recordsize As Integer = 256
        Dim i, j, k As Integer
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim Level As Integer = 0
        Dim errArray As Array
        Dim c(0 To 1000) As CSlide
        On Error GoTo err1
        ' The first 8 bytes are a header string, stored only on the first record.
        For i = 0 To 7
            c(x).Header = c(x).Header & Chr(rawdata(i))
        Next
        For i = 8 To UBound(rawdata)
            c(x).ID = y
            ' Type holds the group number: every 32 names form one group.
            c(x).Type = Level
            ' Before the first name of each group come two 4-byte values, which are stored on that
            ' group's first record; i then skips past them.
            If y = 0 Then
                c(x).Level = CVTByteToInteger(rawdata(i), rawdata(i + 1), rawdata(i + 2), rawdata(i + 3))
                c(x).Slides = CVTByteToInteger(rawdata(i + 4), rawdata(i + 5), rawdata(i + 6), rawdata(i + 7))
                i = i + 8
            End If
            For j = 0 To recordsize - 1
                temp = rawdata((i + j))
                If temp = 0 Then
                    temp = 32
                End If
                c(x).Name = c(x).Name & Chr(temp)
            Next
            i = i + recordsize - 1
            c(x).Name = RTrim(c(x).Name)
            ' After the 32nd name the group number rises and y restarts, so the next pass reads
            ' another 8-byte prefix. For example, record 33 is group 1, ID 1.
            If y = 31 Then
                Level = Level + 1
                y = 0
            Else
                y = y + 1
            End If
            x = x + 1
            ' The array grows by 51 slots when full and is trimmed to x records after the loop.
            If (x > UBound(c)) Then
                ReDim Preserve c(x + 50)
            End If
        Next
        ReDim Preserve c(0 To x - 1)
        ParseSlideBMD = c
        Exit Function
err1:
        MsgBox("File Is Not A Valid Slide.BMD format")
        ParseSlideBMD = errArray
        Exit Function
    End Function

    Public Function EncodeSlideBMD(ByVal rawdata As Array) As Array
        Dim i, j, temp As Integer
        Dim recordsize As Integer = 256
        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim Slides As Integer = 0
        Dim db() As Byte
        Dim bytes() As Byte
        Dim RecordCount As Integer
        Dim n As Integer = 0
        RecordCount = UBound(rawdata) + 1

        ' The 8-byte header plus 8 group bytes for each group of 32 names.
        ReDim db(RecordCount * recordsize + 8 + ((RecordCount + 31) \ 32) * 8 - 1)
        For i = 0 To 7
            ' The header is taken from the first record and padded with zeros to 8 bytes.
            If i <= Len(rawdata(0).Header) - 1 Then
                db(i) = Asc(Mid(rawdata(0).Header, i + 1, 1))
            Else
                db(i) = 0
            End If
        Next
        For i = 8 To UBound(db)
            ' At a group start the first record's Level and Slides are written, and n keeps the
            ' position of the Slides bytes for the end of the group.
            If y = 0 Then
                bytes = CVTIntegerToByte(rawdata(x).Level)
                db(i) = bytes(0)
                db(i + 1) = bytes(1)
                db(i + 2) = bytes(2)
                db(i + 3) = bytes(3)

                bytes = CVTIntegerToByte(rawdata(x).Slides)
                db(i + 4) = bytes(0)
                n = i + 4
                db(i + 5) = bytes(1)
                db(i + 6) = bytes(2)
                db(i + 7) = bytes(3)
                i = i + 8
            End If
            For j = 0 To recordsize - 1
                If j < Len(rawdata(x).Name) Then
                    db(i + j) = Asc(Mid(rawdata(x).Name, j + 1, 1))
                    ' temp counts the group's names that have at least one character.
                    If j = 0 Then
                        temp = temp + 1
                    End If
                Else
                    db(i + j) = 0
                End If
            Next
            i = i + recordsize - 1

            If y = 31 Then
                ' When a group closes, the byte at n gets the count of non-empty names, or 255 if
                ' all 32 are empty. The other three Slides bytes keep what CVTIntegerToByte
                ' produced. A final group of fewer than 32 names keeps its Slides value as given.
                If temp = 0 Then
                    temp = 255
                End If
                db(n) = temp
                temp = 0
                Slides = Slides + 1
                y = 0
            Else
                y = y + 1
            End If
            x = x + 1
        Next
        EncodeSlideBMD = db
    End Function

End Module
