' Packs an array of quest records into one flat byte buffer, giving each record a 680-byte block
' in array order. A block holds five single-byte header fields, a 33-byte name, sixteen 20-byte
' param entries, sixteen 20-byte requirement entries and a closing 16-bit field. Multi-byte values
' go through CVTShortToByte and CVTIntegerToByte, and their bytes are stored in the order those
' helpers return them.
Partial Public Module BMDFuntions
    Public Function EncodeQuestBMD(ByVal rawdata As Array) As Array
        Dim data() As Byte
        Dim temp() As Byte
        Dim startpos As Integer
        Dim ptr As Integer
        Dim x As Integer
        Dim i As Integer = 0
        Dim encsize As Integer = 680
        ' filesize is the last index, not the length: 3 records give 3*680-1 = 2039, so ReDim
        ' makes 2040 bytes; an empty array gives -1, an empty buffer and no loop passes.
        Dim filesize As Integer = (((UBound(rawdata) + 1) * encsize) - 1)
        ReDim data(filesize)
        Dim name As String
        ' startpos takes the values 0, 680, 1360 and so on, and i goes up by one per pass, so
        ' record i always fills block i.
        For startpos = 0 To filesize Step encsize
            data(startpos) = rawdata(i).params
            data(startpos + 1) = rawdata(i).unk1
            data(startpos + 2) = rawdata(i).requires
            data(startpos + 3) = rawdata(i).unk2
            data(startpos + 4) = rawdata(i).npc
            ' Left keeps 33 characters to match the name bytes from startpos+5 to startpos+37.
            name = Left(LTrim(RTrim(rawdata(i).name)) & str(0, 33), 33)
            For ptr = startpos + 5 To startpos + 37
                ' ptr-startpos-4 turns the first name byte into character 1, since Mid counts from
                ' 1, and the last into character 33.
                data(ptr) = Asc(Mid(name, (ptr - startpos - 4), 1))
            Next ptr
            For x = 0 To 15
                ' Param entry x starts at block offset 38+20x; x=15 gives 338 to 357, just before
                ' the requirement table.
                ptr = startpos + (x * 20) + 38
                data(ptr) = rawdata(i).param(x).unk1
                data(ptr + 1) = rawdata(i).param(x).unk2
                data(ptr + 2) = rawdata(i).param(x).itemtype
                data(ptr + 3) = rawdata(i).param(x).itemnum
                data(ptr + 4) = rawdata(i).param(x).itemmod
                data(ptr + 5) = rawdata(i).param(x).itemqty
                data(ptr + 6) = rawdata(i).param(x).requirenum
                data(ptr + 7) = rawdata(i).param(x).dwsm
                data(ptr + 8) = rawdata(i).param(x).dkbk
                data(ptr + 9) = rawdata(i).param(x).eme
                data(ptr + 10) = rawdata(i).param(x).mg
                data(ptr + 11) = rawdata(i).param(x).dl
                temp = CVTShortToByte(rawdata(i).param(x).startmsg) : data(ptr + 12) = temp(0) : data(ptr + 13) = temp(1)
                temp = CVTShortToByte(rawdata(i).param(x).duringmsg) : data(ptr + 14) = temp(0) : data(ptr + 15) = temp(1)
                temp = CVTShortToByte(rawdata(i).param(x).endmsg) : data(ptr + 16) = temp(0) : data(ptr + 17) = temp(1)
                temp = CVTShortToByte(rawdata(i).param(x).completemsg) : data(ptr + 18) = temp(0) : data(ptr + 19) = temp(1)
            Next x
            For x = 0 To 15
                ' Requirement entry x starts at offset 358+20x; x=15 gives 658 to 677.
                ptr = startpos + (x * 20) + 358
                data(ptr) = rawdata(i).require(x).unk1
                data(ptr + 1) = rawdata(i).require(x).unk2
                data(ptr + 2) = rawdata(i).require(x).unk3
                data(ptr + 3) = rawdata(i).require(x).number
                temp = CVTShortToByte(rawdata(i).require(x).chartype) : data(ptr + 4) = temp(0) : data(ptr + 5) = temp(1)
                temp = CVTShortToByte(rawdata(i).require(x).minlevel) : data(ptr + 6) = temp(0) : data(ptr + 7) = temp(1)
                temp = CVTShortToByte(rawdata(i).require(x).maxlevel) : data(ptr + 8) = temp(0) : data(ptr + 9) = temp(1)
                temp = CVTIntegerToByte(rawdata(i).require(x).unk4) : data(ptr + 10) = temp(0) : data(ptr + 11) = temp(1) : data(ptr + 12) = temp(2) : data(ptr + 13) = temp(3)
                temp = CVTIntegerToByte(rawdata(i).require(x).zen) : data(ptr + 14) = temp(0) : data(ptr + 15) = temp(1) : data(ptr + 16) = temp(2) : data(ptr + 17) = temp(3)
                temp = CVTShortToByte(rawdata(i).require(x).msgnum) : data(ptr + 18) = temp(0) : data(ptr + 19) = temp(1)
            Next x
            ' Offsets 678 and 679 are the last two bytes of the 680-byte block.
            temp = CVTShortToByte(rawdata(i).unk3) : data(startpos + 678) = temp(0) : data(startpos + 679) = temp(1)
            i = i + 1
        Next startpos
        Return data
    End Function
End Module
