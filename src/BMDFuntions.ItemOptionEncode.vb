' Packs an array of records into one flat byte array for writing out, with a fixed 76-byte block
' per record and 4 trailing bytes. Each block holds the record's name in its first 33 bytes and 43
' single-byte fields after it. Option Strict Off lets the members of each System.Array element be
' read by late binding.
Option Strict Off
Option Explicit On

Partial Public Module BMDFuntions
    Function EncodeItemOptionBMD(ByVal rawdata As System.Array) As System.Array
        Dim itemoption() As Byte
        Dim i, j, k As Integer
        Dim length, lastrecord As Integer
        Dim tmpstr As String
        length = 76
        ' k starts at 0 and is never reset, so records are read from index 0 up to this upper
        ' bound. For example, 3 records give a bound of 2, a 228-byte buffer, and blocks starting
        ' at 0, 76 and 152.
        lastrecord = UBound(rawdata, 1)
        ReDim itemoption(lastrecord * length + length - 1)
        For i = 0 To UBound(itemoption) Step length
            ' The name is trimmed on both sides, has str(0, 33) appended, and is cut to exactly 33
            ' characters, so the loop below always has 33 characters to copy.
            tmpstr = Left(LTrim(RTrim(rawdata(k).name)) & str(0, 33), 33)

            For j = 0 To 32
                itemoption(i + j) = Asc(Mid(tmpstr, j + 1, 1))
            Next j

            ' Offsets 33 to 75 take the record's byte fields in a fixed order. Moving any of these
            ' lines changes the block layout.
            itemoption(i + 33) = rawdata(k).bytea
            itemoption(i + 34) = rawdata(k).byteb
            itemoption(i + 35) = rawdata(k).bytec
            itemoption(i + 36) = rawdata(k).byted
            itemoption(i + 37) = rawdata(k).bytee
            itemoption(i + 38) = rawdata(k).bytef
            itemoption(i + 39) = rawdata(k).byteg
            itemoption(i + 40) = rawdata(k).byteh
            itemoption(i + 41) = rawdata(k).bytei
            itemoption(i + 42) = rawdata(k).bytej
            itemoption(i + 43) = rawdata(k).bytek
            itemoption(i + 44) = rawdata(k).bytel
            itemoption(i + 45) = rawdata(k).bytem
            itemoption(i + 46) = rawdata(k).byten
            itemoption(i + 47) = rawdata(k).byteo
            itemoption(i + 48) = rawdata(k).bytep
            itemoption(i + 49) = rawdata(k).byteq
            itemoption(i + 50) = rawdata(k).byter
            itemoption(i + 51) = rawdata(k).bytes
            itemoption(i + 52) = rawdata(k).bytet
            itemoption(i + 53) = rawdata(k).byteu

            itemoption(i + 54) = rawdata(k).bytev
            itemoption(i + 55) = rawdata(k).bytew
            itemoption(i + 56) = rawdata(k).bytex
            itemoption(i + 57) = rawdata(k).bytey
            itemoption(i + 58) = rawdata(k).bytez
            itemoption(i + 59) = rawdata(k).byteAA
            itemoption(i + 60) = rawdata(k).byteBB
            itemoption(i + 61) = rawdata(k).byteCC
            itemoption(i + 62) = rawdata(k).byteDD
            itemoption(i + 63) = rawdata(k).byteEE
            itemoption(i + 64) = rawdata(k).byteFF
            itemoption(i + 65) = rawdata(k).byteGG
            itemoption(i + 66) = rawdata(k).byteHH
            itemoption(i + 67) = rawdata(k).byteII
            itemoption(i + 68) = rawdata(k).byteJJ
            itemoption(i + 69) = rawdata(k).byteKK
            itemoption(i + 70) = rawdata(k).byteLL
            itemoption(i + 71) = rawdata(k).byteMM
            itemoption(i + 72) = rawdata(k).byteNN
            itemoption(i + 73) = rawdata(k).byteOO
            itemoption(i + 74) = rawdata(k).bytePP
            itemoption(i + 75) = rawdata(k).byteQQ
            k = k + 1
        Next i

        ' ReDim Preserve keeps the packed blocks and adds 4 bytes at the end, which start at 0.
        ' With 3 records the result is 232 bytes.
        ReDim Preserve itemoption(UBound(itemoption) + 4)
        Return itemoption
    End Function
End Module
