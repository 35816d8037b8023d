' Converts between raw BMD byte arrays and arrays of CMobSkill or CIType records. Each parser
' reads fixed-size records of four-byte integers built with CVTByteToInteger and leaves the last
' four input bytes out of the record count. Each encoder walks its record array in order and
' writes every field back through CVTIntegerToByte into consecutive four-byte slots. Field order
' in the byte stream is the same in each parser and its encoder.
Option Explicit On

Partial Public Module BMDFuntions
    'SkillData
    Public Function ParseMobSkillBMD(ByVal rawdata As Array) As Array
        Dim icount As Integer
        Dim ret() As CMobSkill
        Dim recordsize As Integer = 28
        ' The last four bytes are left out of the count, and "/" yields a Double that is rounded
        ' on conversion. For example, 60 bytes give UBound 59, and (59-4)/28 ≈ 1.96 rounds to 2
        ' records, so the loop visits i = 0 and 28.
        Dim maxrecord As Integer = (UBound(rawdata) - 4) / recordsize
        ReDim ret(maxrecord - 1)

        Dim i As Integer
        For i = 0 To UBound(rawdata) - 4 Step recordsize
        With ret(icount)
            ' Each 28-byte record holds seven integers, read four bytes at a time in the order ID,
            ' then ASkill through FSkill.
            .ID = CVTByteToInteger(rawdata(i), rawdata(i + 1), rawdata(i + 2), rawdata(i + 3))
            .ASkill = CVTByteToInteger(rawdata(i + 4), rawdata(i + 5), rawdata(i + 6), rawdata(i + 7))
            .BSkill = CVTByteToInteger(rawdata(i + 8), rawdata(i + 9), rawdata(i + 10), rawdata(i + 11))
            .CSkill = CVTByteToInteger(rawdata(i + 12), rawdata(i + 13), rawdata(i + 14), rawdata(i + 15))
            .DSkill = CVTByteToInteger(rawdata(i + 16), rawdata(i + 17), rawdata(i + 18), rawdata(i + 19))
            .ESkill = CVTByteToInteger(rawdata(i + 20), rawdata(i + 21), rawdata(i + 22), rawdata(i + 23))
            .FSkill = CVTByteToInteger(rawdata(i + 24), rawdata(i + 25), rawdata(i + 26), rawdata(i + 27))
        End With
            icount = icount + 1
        Next
        Return ret
    End Function
    Public Function EncodeMobSkillBMD(ByVal rawdata As Array) As Array
        Dim ret() As Byte
        Dim temp() As Byte
        Dim i, num As Integer
        Dim recordsize As Integer = 28
        Dim maxrecord As Integer = UBound(rawdata)
        ' The output has exactly 28 bytes per record and no extra bytes after them, so the loop
        ' runs once per element of rawdata.
        ReDim ret((maxrecord + 1) * recordsize - 1)

        For i = 0 To UBound(ret) Step recordsize
            temp = CVTIntegerToByte(rawdata(num).ID)
            ret(i) = temp(0)
            ret(i + 1) = temp(1)
            ret(i + 2) = temp(2)
            ret(i + 3) = temp(3)
            temp = CVTIntegerToByte(rawdata(num).ASkill)
            ret(i + 4) = temp(0)
            ret(i + 5) = temp(1)
            ret(i + 6) = temp(2)
            ret(i + 7) = temp(3)
            temp = CVTIntegerToByte(rawdata(num).BSkill)
            ret(i + 8) = temp(0)
            ret(i + 9) = temp(1)
            ret(i + 10) = temp(2)
            ret(i + 11) = temp(3)
            temp = CVTIntegerToByte(rawdata(num).CSkill)
            ret(i + 12) = temp(0)
            ret(i + 13) = temp(1)
            ret(i + 14) = temp(2)
            ret(i + 15) = temp(3)
            temp = CVTIntegerToByte(rawdata(num).DSkill)
            ret(i + 16) = temp(0)
            ret(i + 17) = temp(1)
            ret(i + 18) = temp(2)
            ret(i + 19) = temp(3)
            temp = CVTIntegerToByte(rawdata(num).ESkill)
            ret(i + 20) = temp(0)
            ret(i + 21) = temp(1)
            ret(i + 22) = temp(2)
            ret(i + 23) = temp(3)
            temp = CVTIntegerToByte(rawdata(num).FSkill)
            ret(i + 24) = temp(0)
            ret(i + 25) = temp(1)
            ret(i + 26) = temp(2)
            ret(i + 27) = temp(3)
            num = num + 1
        Next
        EncodeMobSkillBMD = ret
    End Function

    'ItemType
    Public Function ParseItemTypeBMD(ByVal rawdata As Array) As Array
        Dim icount As Integer
        Dim ret() As CIType
        Dim recordsize As Integer = 4
        ' The same trailing-four-byte rule applies with 4-byte records. For example, 16 bytes give
        ' (15-4)/4 = 2.75, which rounds to 3 records at i = 0, 4 and 8.
        Dim maxrecord As Integer = (UBound(rawdata) - 4) / recordsize
        ReDim ret(maxrecord - 1)

        Dim i As Integer
        For i = 0 To UBound(rawdata) - 4 Step recordsize
        ' ID is not read from the data but set to the record's position, so the encoder writes
        ' only Flag.
        ret(icount).ID = icount
            ret(icount).Flag = CVTByteToInteger(rawdata(i), rawdata(i + 1), rawdata(i + 2), rawdata(i + 3))
            icount = icount + 1
        Next
        Return ret
    End Function
    Public Function EncodeItemTypeBMD(ByVal rawdata As Array) As Array
        Dim ret() As Byte
        Dim temp() As Byte
        Dim i, num As Integer
        Dim recordsize As Integer = 4
        Dim maxrecord As Integer = UBound(rawdata)
        ReDim ret((maxrecord + 1) * recordsize - 1)
        For i = 0 To UBound(ret) Step recordsize
            temp = CVTIntegerToByte(rawdata(num).Flag)
            ret(i) = temp(0)
            ret(i + 1) = temp(1)
            ret(i + 2) = temp(2)
            ret(i + 3) = temp(3)
            num = num + 1
        Next
        ' Grows the buffer by four zero-filled bytes, the trailing block that ParseItemTypeBMD
        ' leaves out when counting records.
        ReDim Preserve ret(UBound(ret) + 4)
        EncodeItemTypeBMD = ret
    End Function

End Module
