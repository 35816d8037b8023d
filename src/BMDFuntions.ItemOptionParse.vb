' Turns a flat byte array into an array of CIOption records, each read from a fixed 76-byte slice.
' The loop walks the slices in order and numbers each record by its position. It builds a
' 33-character name from the first 33 bytes of the slice and copies the other 43 bytes one by one
' into the record's byte fields. The filled array is returned as a plain Array.
Imports System.Math

Partial Public Module BMDFuntions
#Region "数据处理"
    Public Function ParseItemOptionBMD(ByVal rawdata As System.Array) As Array
        ' The count comes from a Double rounded to Integer: 156 bytes give UBound 155, and
        ' (155-4)/76 is about 1.99, which becomes 2 records.
        Dim ItemOptionCount As Integer = (UBound(rawdata) - 4) / 76
        Dim tempItemOption(ItemOptionCount - 1) As CIOption
        Dim tempint As Integer
        Dim i As Integer = 0, x As Integer
        ' counter is the start offset of each record; with 156 bytes it takes the values 0 and 76,
        ' and the last four bytes are never read into a record.
        For counter As Integer = 0 To UBound(rawdata) - 4 Step 76
            With tempItemOption(i)
                ' ID is the zero-based record index, so it matches the record's slot in the array.
                .ID = i
                For x = 0 To 32
                    tempint = CInt(rawdata(counter + x))
                    ' Zero bytes become spaces instead of ending the name, so Name always has 33
                    ' characters, with its padding kept.
                    If tempint = 0 Then
                        tempint = 32
                    End If
                    .Name = .Name & Chr(tempint)
                Next
                ' Offsets 33 to 75 fill the byte fields in declaration order, so each field always
                ' reads the same position within its record.
                .bytea = rawdata(counter + 33)
                .byteb = rawdata(counter + 34)
                .bytec = rawdata(counter + 35)
                .byted = rawdata(counter + 36)
                .bytee = rawdata(counter + 37)
                .bytef = rawdata(counter + 38)
                .byteg = rawdata(counter + 39)
                .byteh = rawdata(counter + 40)
                .bytei = rawdata(counter + 41)
                .bytej = rawdata(counter + 42)
                .bytek = rawdata(counter + 43)
                .bytel = rawdata(counter + 44)
                .bytem = rawdata(counter + 45)
                .byten = rawdata(counter + 46)
                .byteo = rawdata(counter + 47)
                .bytep = rawdata(counter + 48)
                .byteq = rawdata(counter + 49)
                .byter = rawdata(counter + 50)
                .bytes = rawdata(counter + 51)
                .bytet = rawdata(counter + 52)
                .byteu = rawdata(counter + 53)
                .bytev = rawdata(counter + 54)
                .bytew = rawdata(counter + 55)
                .bytex = rawdata(counter + 56)
                .bytey = rawdata(counter + 57)
                .bytez = rawdata(counter + 58)
                .byteAA = rawdata(counter + 59)
                .byteBB = rawdata(counter + 60)
                .byteCC = rawdata(counter + 61)
                .byteDD = rawdata(counter + 62)
                .byteEE = rawdata(counter + 63)
                .byteFF = rawdata(counter + 64)
                .byteGG = rawdata(counter + 65)
                .byteHH = rawdata(counter + 66)
                .byteII = rawdata(counter + 67)
                .byteJJ = rawdata(counter + 68)
                .byteKK = rawdata(counter + 69)
                .byteLL = rawdata(counter + 70)
                .byteMM = rawdata(counter + 71)
                .byteNN = rawdata(counter + 72)
                .byteOO = rawdata(counter + 73)
                .bytePP = rawdata(counter + 74)
                .byteQQ = rawdata(counter + 75)
                ' i moves forward once per record, so the next slice fills the next array slot.
                i += 1
            End With
        Next
        Return tempItemOption
    End Function


#End Region
End Module
