''' <summary>
''' The checksum that a client table file carries in its last 4 bytes. It covers every byte before
''' those 4 and is keyed by the file name:
''' - the key starts at 5381 and takes each character of the file name in lower case, as
'''   key = (key * 33) Xor Asc(character), kept to 32 bits;
''' - the checksum starts at the key and takes each data byte the same way,
'''   crc = (crc * 33) Xor byte, kept to 32 bits.
''' The file stores it low byte first. The class sits in the root namespace, FenraTo.
''' </summary>
Public Class ValrerelCRC

    Private Function Calculate(ByVal filename As String, ByVal data As Array) As Long
        Dim crc As Long = 5381
        Dim i As Integer

        For i = 1 To Len(filename)
            crc = ((crc * 33) Xor Asc(Mid(LCase(filename), i, 1))) And &HFFFFFFFFL
        Next
        For i = 0 To UBound(data)
            crc = ((crc * 33) Xor data(i)) And &HFFFFFFFFL
        Next
        Return crc
    End Function

    ''' <summary>
    ''' The 4 checksum bytes of data, low byte first, as FixCRC appends them.
    ''' </summary>
    Public Function GetECRCArray(ByVal filename As String, ByVal data As Array) As Byte()
        Dim crc As Long = Calculate(filename, data)
        Dim bb(3) As Byte
        Dim i As Integer

        For i = 0 To 3
            bb(i) = (crc >> (8 * i)) And &HFF
        Next
        Return bb
    End Function

    ''' <summary>
    ''' The same checksum as 8 hex digits, for display. filepath is not part of the key.
    ''' </summary>
    Public Function GetECRC(ByVal filepath As String, ByVal filename As String, ByVal data As Array) As String
        Return Right("0000000" & Hex(Calculate(filename, data)), 8)
    End Function
End Class
