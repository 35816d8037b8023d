Option Strict Off
Option Explicit On
Partial Public Module BMDFuntions
    Function EncodeItemBMD(ByVal rawdata As Array, ByVal filetype As Integer) As Array
        Dim texto() As Byte
        Dim tBytes() As Byte
        Dim bufferpos As Integer
        Dim x As Integer
        Dim i As Integer
        Dim longitud As Integer = 76
        Dim z As Integer
        ReDim tBytes(3)
        Dim plus As Integer = 0
        Dim counter As Integer = 0
        If filetype = 1 Then longitud = 80
        If filetype = 0 Then longitud = 84
        z = UBound(rawdata) 'Count of Elements-1 in the Array
        ReDim texto((z + 1) * longitud - 1)
        For bufferpos = 0 To UBound(texto) Step longitud
            For i = 0 To 29
                If i < Len(rawdata(x).Name) Then
                    texto(bufferpos + i) = Asc(Mid(rawdata(x).Name, i + 1, 1)) 'all string positions
                Else
                    texto(bufferpos + i) = 0
                End If
            Next i
            'Position 30
            texto(bufferpos + 30) = rawdata(x).Hand
            If longitud = 84 Then
                texto(bufferpos + 31) = rawdata(x).unke
                counter = 1
            End If

            'Position 31
            texto(bufferpos + 31 + counter) = rawdata(x).Drop

            'Position 32
            texto(bufferpos + 32 + counter) = rawdata(x).Position

            If longitud = 84 Then
                texto(bufferpos + 33 + counter) = rawdata(x).unkf
                counter = 2
            End If

            'Position 33
            texto(bufferpos + 33 + counter) = rawdata(x).Skill

            'Position 34
            texto(bufferpos + 34 + counter) = rawdata(x).Cols

            'Position 35
            texto(bufferpos + 35 + counter) = rawdata(x).Rows

            'Position 36
            texto(bufferpos + 36 + counter) = rawdata(x).DamMin

            'Position 37
            texto(bufferpos + 37 + counter) = rawdata(x).DamMax

            'Position 38
            texto(bufferpos + 38 + counter) = rawdata(x).DefPct

            'Position 39
            texto(bufferpos + 39 + counter) = rawdata(x).Defense

            'Position 40
            texto(bufferpos + 40 + counter) = rawdata(x).MDur

            'Position 41
            texto(bufferpos + 41 + counter) = rawdata(x).Speed

            'Position 42
            texto(bufferpos + 42 + counter) = rawdata(x).WalkSpeed

            'Position 43
            texto(bufferpos + 43 + counter) = rawdata(x).Dur

            'Position 44
            texto(bufferpos + 44 + counter) = rawdata(x).unk1

            'Position 45
            texto(bufferpos + 45 + counter) = rawdata(x).unk2

            'Positions 46-47
            tBytes = CVTIntegerToByte(rawdata(x).Strength)
            texto(bufferpos + 46 + counter) = tBytes(0)
            texto(bufferpos + 47 + counter) = tBytes(1)

            'Positions 48-49
            tBytes = CVTIntegerToByte(rawdata(x).Agility)
            texto(bufferpos + 48 + counter) = tBytes(0)
            texto(bufferpos + 49 + counter) = tBytes(1)

            'Positions 50-51
            tBytes = CVTIntegerToByte(rawdata(x).Energy)
            texto(bufferpos + 50 + counter) = tBytes(0)
            texto(bufferpos + 51 + counter) = tBytes(1)

            'Position 52
            texto(bufferpos + 52 + counter) = rawdata(x).unk3

            'Position 53
            texto(bufferpos + 53 + counter) = rawdata(x).unk4

            'Position 54
            texto(bufferpos + 54 + counter) = rawdata(x).Level

            'Position 55
            texto(bufferpos + 55 + counter) = rawdata(x).Value

            'Position 56
            texto(bufferpos + 56 + counter) = rawdata(x).unk5

            'Position 57
            texto(bufferpos + 57 + counter) = rawdata(x).unk6

            'Position 58
            texto(bufferpos + 58 + counter) = rawdata(x).unk7

            'Position 59
            texto(bufferpos + 59 + counter) = rawdata(x).unk8

            If longitud > 76 Then
                'Position 60
                texto(bufferpos + 60 + counter) = rawdata(x).unka

                'Position 61
                texto(bufferpos + 61 + counter) = rawdata(x).unkb

                'Position 62
                texto(bufferpos + 62 + counter) = rawdata(x).unkc

                'Position 63
                texto(bufferpos + 63 + counter) = rawdata(x).unkd
                plus = 4

                If longitud = 84 Then
                    texto(bufferpos + 64 + counter) = rawdata(x).unkg
                    texto(bufferpos + 65 + counter) = rawdata(x).unkh
                    counter = 4
                End If

            End If

            'Position 60(+4)
            texto(bufferpos + 60 + plus + counter) = rawdata(x).Type

            'Position 61(+4)
            texto(bufferpos + 61 + plus + counter) = rawdata(x).dwsm

            'Position 62(+4)
            texto(bufferpos + 62 + plus + counter) = rawdata(x).dkbk

            'Position 63(+4)
            texto(bufferpos + 63 + plus + counter) = rawdata(x).eme

            'Position 64(+4)
            texto(bufferpos + 64 + plus + counter) = rawdata(x).mg

            'Position 65(+4)
            texto(bufferpos + 65 + plus + counter) = rawdata(x).dl

            'Position 66(+4)
            texto(bufferpos + 66 + plus + counter) = rawdata(x).dice

            'Position 67(+4)
            texto(bufferpos + 67 + plus + counter) = rawdata(x).dpoi

            'Position 68(+4)
            texto(bufferpos + 68 + plus + counter) = rawdata(x).dlight

            'Position 69(+4)
            texto(bufferpos + 69 + plus + counter) = rawdata(x).dfire

            'Position 70(+4)
            texto(bufferpos + 70 + plus + counter) = rawdata(x).dearth

            'Position 71(+4)
            texto(bufferpos + 71 + plus + counter) = rawdata(x).dwind

            'Position 72(+4)
            texto(bufferpos + 72 + plus + counter) = rawdata(x).dwater

            'Position 73(+4)
            texto(bufferpos + 73 + plus + counter) = rawdata(x).unk9

            'Position 74(+4)
            texto(bufferpos + 74 + plus + counter) = rawdata(x).unk10

            'Position 75(+4)
            texto(bufferpos + 75 + plus + counter) = rawdata(x).unk11

            x = x + 1
        Next bufferpos

        ReDim Preserve texto(UBound(texto) + 4)
        texto(bufferpos) = 0
        texto(bufferpos + 1) = 0
        texto(bufferpos + 2) = 0
        texto(bufferpos + 3) = 0
        Return texto
    End Function
End Module
