Option Strict Off
Option Explicit On
Partial Public Module BMDFuntions
    ''' <summary>
    ''' Writes each element of rawdata as one fixed-size record in array order, then appends four
    ''' zero bytes. filetype 1 gives 80-byte records, 0 gives 84, and any other value keeps 76.
    ''' </summary>
    Function EncodeItemBMD(ByVal rawdata As Array, ByVal filetype As Integer) As Array
        Dim EncodedData() As Byte
        Dim tBytes() As Byte
        Dim bufferpos As Integer
        Dim x As Integer
        Dim i As Integer
        Dim recordsize As Integer = 76
        Dim z As Integer
        ReDim tBytes(3)
        ' plus is 4 in the 80- and 84-byte layouts and shifts the last block of fields. counter
        ' holds the shift caused by the extra bytes of the 84-byte layout, which rises to 1, 2 and
        ' then 4 as each extra byte pair is passed.
        Dim plus As Integer = 0
        Dim counter As Integer = 0
        If filetype = 1 Then recordsize = 80
        If filetype = 0 Then recordsize = 84
        z = UBound(rawdata) 'Count of Elements-1 in the Array
        ' Three records at filetype 1 give 3 * 80 = 240 bytes, indices 0–239. An empty array gives
        ' UBound -1, so the loop never runs.
        ReDim EncodedData((z + 1) * recordsize - 1)
        ' x is the input index and advances once per block. One-byte fields are converted at run
        ' time, so a value outside 0 to 255 throws an overflow.
        For bufferpos = 0 To UBound(EncodedData) Step recordsize
            For i = 0 To 29
                ' Only the first 30 characters are written and shorter names are zero-padded, so a
                ' 30-character name has no trailing zero.
                If i < Len(rawdata(x).Name) Then
                    EncodedData(bufferpos + i) = Asc(Mid(rawdata(x).Name, i + 1, 1)) 'all string positions
                Else
                    EncodedData(bufferpos + i) = 0
                End If
            Next i
            'Position 30
            EncodedData(bufferpos + 30) = rawdata(x).Hand
            ' Only the 84-byte layout has unke at 31, which pushes Drop and Position to 32 and 33.
            ' counter is set here before its first use, so the 4 left over from the previous
            ' record does not carry into this one.
            If recordsize = 84 Then
                EncodedData(bufferpos + 31) = rawdata(x).unke
                counter = 1
            End If

            'Position 31
            EncodedData(bufferpos + 31 + counter) = rawdata(x).Drop

            'Position 32
            EncodedData(bufferpos + 32 + counter) = rawdata(x).Position

            ' unkf sits at 34, so Skill through unk8 land two bytes later, at 35–61.
            If recordsize = 84 Then
                EncodedData(bufferpos + 33 + counter) = rawdata(x).unkf
                counter = 2
            End If

            'Position 33
            EncodedData(bufferpos + 33 + counter) = rawdata(x).Skill

            'Position 34
            EncodedData(bufferpos + 34 + counter) = rawdata(x).Cols

            'Position 35
            EncodedData(bufferpos + 35 + counter) = rawdata(x).Rows

            'Position 36
            EncodedData(bufferpos + 36 + counter) = rawdata(x).DamMin

            'Position 37
            EncodedData(bufferpos + 37 + counter) = rawdata(x).DamMax

            'Position 38
            EncodedData(bufferpos + 38 + counter) = rawdata(x).DefPct

            'Position 39
            EncodedData(bufferpos + 39 + counter) = rawdata(x).Defense

            'Position 40
            EncodedData(bufferpos + 40 + counter) = rawdata(x).MDur

            'Position 41
            EncodedData(bufferpos + 41 + counter) = rawdata(x).Speed

            'Position 42
            EncodedData(bufferpos + 42 + counter) = rawdata(x).WalkSpeed

            'Position 43
            EncodedData(bufferpos + 43 + counter) = rawdata(x).Dur

            'Position 44
            EncodedData(bufferpos + 44 + counter) = rawdata(x).unk1

            'Position 45
            EncodedData(bufferpos + 45 + counter) = rawdata(x).unk2

            'Positions 46-47
            tBytes = CVTIntegerToByte(rawdata(x).Strength)
            ' Only the first two of the four bytes from CVTIntegerToByte are stored, so Strength,
            ' Agility and Energy each take two bytes.
            EncodedData(bufferpos + 46 + counter) = tBytes(0)
            EncodedData(bufferpos + 47 + counter) = tBytes(1)

            'Positions 48-49
            tBytes = CVTIntegerToByte(rawdata(x).Agility)
            EncodedData(bufferpos + 48 + counter) = tBytes(0)
            EncodedData(bufferpos + 49 + counter) = tBytes(1)

            'Positions 50-51
            tBytes = CVTIntegerToByte(rawdata(x).Energy)
            EncodedData(bufferpos + 50 + counter) = tBytes(0)
            EncodedData(bufferpos + 51 + counter) = tBytes(1)

            'Position 52
            EncodedData(bufferpos + 52 + counter) = rawdata(x).unk3

            'Position 53
            EncodedData(bufferpos + 53 + counter) = rawdata(x).unk4

            'Position 54
            EncodedData(bufferpos + 54 + counter) = rawdata(x).Level

            'Position 55
            EncodedData(bufferpos + 55 + counter) = rawdata(x).Value

            'Position 56
            EncodedData(bufferpos + 56 + counter) = rawdata(x).unk5

            'Position 57
            EncodedData(bufferpos + 57 + counter) = rawdata(x).unk6

            'Position 58
            EncodedData(bufferpos + 58 + counter) = rawdata(x).unk7

            'Position 59
            EncodedData(bufferpos + 59 + counter) = rawdata(x).unk8

            ' The 80- and 84-byte layouts insert unka–unkd here. They land at 60–63 in the 80-byte
            ' layout and at 62–65 in the 84-byte one.
            If recordsize > 76 Then
                'Position 60
                EncodedData(bufferpos + 60 + counter) = rawdata(x).unka

                'Position 61
                EncodedData(bufferpos + 61 + counter) = rawdata(x).unkb

                'Position 62
                EncodedData(bufferpos + 62 + counter) = rawdata(x).unkc

                'Position 63
                EncodedData(bufferpos + 63 + counter) = rawdata(x).unkd
                plus = 4

                ' After unkg and unkh at 66 and 67, counter becomes 4, so Type lands at 60 + 4 + 4
                ' = 68 and unk11 at 83, the last byte of the block. In the 80-byte layout Type is
                ' at 64 and unk11 at 79. In the 76-byte layout they are at 60 and 75.
                If recordsize = 84 Then
                    EncodedData(bufferpos + 64 + counter) = rawdata(x).unkg
                    EncodedData(bufferpos + 65 + counter) = rawdata(x).unkh
                    counter = 4
                End If

            End If

            'Position 60(+4)
            EncodedData(bufferpos + 60 + plus + counter) = rawdata(x).Type

            'Position 61(+4)
            EncodedData(bufferpos + 61 + plus + counter) = rawdata(x).dwsm

            'Position 62(+4)
            EncodedData(bufferpos + 62 + plus + counter) = rawdata(x).dkbk

            'Position 63(+4)
            EncodedData(bufferpos + 63 + plus + counter) = rawdata(x).eme

            'Position 64(+4)
            EncodedData(bufferpos + 64 + plus + counter) = rawdata(x).mg

            'Position 65(+4)
            EncodedData(bufferpos + 65 + plus + counter) = rawdata(x).dl

            'Position 66(+4)
            EncodedData(bufferpos + 66 + plus + counter) = rawdata(x).dice

            'Position 67(+4)
            EncodedData(bufferpos + 67 + plus + counter) = rawdata(x).dpoi

            'Position 68(+4)
            EncodedData(bufferpos + 68 + plus + counter) = rawdata(x).dlight

            'Position 69(+4)
            EncodedData(bufferpos + 69 + plus + counter) = rawdata(x).dfire

            'Position 70(+4)
            EncodedData(bufferpos + 70 + plus + counter) = rawdata(x).dearth

            'Position 71(+4)
            EncodedData(bufferpos + 71 + plus + counter) = rawdata(x).dwind

            'Position 72(+4)
            EncodedData(bufferpos + 72 + plus + counter) = rawdata(x).dwater

            'Position 73(+4)
            EncodedData(bufferpos + 73 + plus + counter) = rawdata(x).unk9

            'Position 74(+4)
            EncodedData(bufferpos + 74 + plus + counter) = rawdata(x).unk10

            'Position 75(+4)
            EncodedData(bufferpos + 75 + plus + counter) = rawdata(x).unk11

            x = x + 1
        Next bufferpos

        ' When the loop ends, bufferpos equals the old length, 240 for three 80-byte records, so
        ' these writes fill the appended bytes 240–243. Empty input returns just these four zero
        ' bytes.
        ReDim Preserve EncodedData(UBound(EncodedData) + 4)
        EncodedData(bufferpos) = 0
        EncodedData(bufferpos + 1) = 0
        EncodedData(bufferpos + 2) = 0
        EncodedData(bufferpos + 3) = 0
        Return EncodedData
    End Function
End Module
