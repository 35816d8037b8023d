' Converts skill tables between a raw byte layout and arrays of Globals.CSkill records.
' ParseSkillBMD splits the bytes into fixed 52- or 60-byte records followed by a 4-byte trailer,
' inferring the size from the length. EncodeSkillBMD writes records back with the same offset map
' and appends that trailer, taking the size from its caller.
Option Strict Off
Option Explicit On
Partial Public Module BMDFuntions
    Function ParseSkillBMD(ByVal rawdata As Array) As Array

        Dim tempAR() As Globals.CSkill
        Dim i, j, k, ID As Integer
        Dim recordsize As Integer = 52
        On Error GoTo ermsg
        ' The record size is inferred from the file length minus its 4 trailing bytes. If that
        ' remainder divides by 52, records are 52 bytes, otherwise 60. For example, a 108-byte
        ' file gives UBound 107, 104/52 = 2, so recordsize is 52. A length divisible by both sizes
        ' is read as 52.
        If ((UBound(rawdata, 1) - 3) / 52) <> Int((UBound(rawdata, 1) - 3) / 52) Then
            recordsize = 60
        End If
        ' (N*recordsize + 4 - 1 - 4)/recordsize is just under N, and the Integer conversion rounds
        ' it up to N.
        Dim ResultCount As Integer = ((UBound(rawdata, 1) - 4) / recordsize)
        ReDim tempAR(ResultCount - 1)
        ' READ item seqment
        For i = 0 To UBound(rawdata, 1) - 4 Step recordsize
            ' ID starts at 0 by default and advances once per record, so it is both the array slot
            ' and the stored ID.
            tempAR(ID).ID = ID
            ' The name fills bytes 0 to 30. Zero bytes become spaces so the later RTrim strips the
            ' padding. A zero inside a name therefore survives as a space.
            For k = i + 0 To i + 30
                j = rawdata(k)
                If j = 0 Then j = 32
                tempAR(ID).Name = tempAR(ID).Name & Chr(j)
            Next k
            tempAR(ID).DL = rawdata(i + 31)
            tempAR(ID).Level = rawdata(i + 32)
            tempAR(ID).Damage = rawdata(i + 33)
            tempAR(ID).Mana = rawdata(i + 34)
            tempAR(ID).unk1 = rawdata(i + 35)
            tempAR(ID).AG = rawdata(i + 36)
            tempAR(ID).unk2 = rawdata(i + 37)
            tempAR(ID).Distance = rawdata(i + 38)
            tempAR(ID).unk3 = rawdata(i + 39)
            tempAR(ID).unk4 = rawdata(i + 40)
            tempAR(ID).unk6 = rawdata(i + 41)
            tempAR(ID).unk5 = rawdata(i + 42)
            ' Skill is read from offset 48 and DWSM from 43, out of line order. EncodeSkillBMD
            ' writes them to the same offsets, so moving one means moving both.
            tempAR(ID).Skill = rawdata(i + 48)
            tempAR(ID).Magic = rawdata(i + 44)
            tempAR(ID).unk7 = rawdata(i + 45)
            tempAR(ID).unk8 = rawdata(i + 46)
            tempAR(ID).unk9 = rawdata(i + 47)
            tempAR(ID).DWSM = rawdata(i + 43)
            tempAR(ID).DKBK = rawdata(i + 49)
            tempAR(ID).EME = rawdata(i + 50)
            tempAR(ID).MG = rawdata(i + 51)
            ' Only 60-byte records carry the eight extra bytes at offsets 52 to 59.
            If recordsize > 52 Then
                tempAR(ID).unka = rawdata(i + 52)
                tempAR(ID).unkb = rawdata(i + 53)
                tempAR(ID).unkc = rawdata(i + 54)
                tempAR(ID).unkd = rawdata(i + 55)
                tempAR(ID).unke = rawdata(i + 56)
                tempAR(ID).unkf = rawdata(i + 57)
                tempAR(ID).unkg = rawdata(i + 58)
                tempAR(ID).unkh = rawdata(i + 59)
            End If
            tempAR(ID).Name = RTrim(tempAR(ID).Name) ' why i didnt do this before??
            ID = ID + 1
        Next i
        Return tempAR
' Any runtime error during the parse lands here. After the message the function ends without a
' Return, so it yields Nothing and callers must expect a null result.
ermsg:
        MsgBox("File Is Not A Valid Skill.BMD format")
    End Function

    Function EncodeSkillBMD(ByVal rawdata As Array, ByVal filetype As Integer) As Array
        Dim EncodedData() As Byte
        Dim recordsize, i, j As Integer
        Dim row As Integer
        Dim Count As Integer

        recordsize = 52
        ' Filetype 0 selects the 60-byte layout. Any other value gives 52-byte records.
        If filetype = 0 Then recordsize = 60 ' CS
        Count = UBound(rawdata) + 1
        ' This holds exactly Count records, with the trailer added after the loop. For example, 3
        ' records of 60 bytes give indices 0 to 179.
        ReDim EncodedData(Count * recordsize - 1)
        For i = 0 To UBound(EncodedData) Step recordsize
            For j = 0 To 30
                ' Names longer than 31 characters are cut to their first 31. Shorter ones are
                ' padded with zero bytes, which ParseSkillBMD turns into trimmed spaces.
                If j < Len(rawdata(row).Name) Then
                    EncodedData(i + j) = Asc(Mid(rawdata(row).Name, j + 1, 1))
                Else
                    EncodedData(i + j) = 0
                End If
            Next j
            EncodedData(i + 31) = rawdata(row).DL
            EncodedData(i + 32) = rawdata(row).Level
            EncodedData(i + 33) = rawdata(row).Damage
            EncodedData(i + 34) = rawdata(row).Mana
            EncodedData(i + 35) = rawdata(row).unk1
            EncodedData(i + 36) = rawdata(row).AG
            EncodedData(i + 37) = rawdata(row).unk2
            EncodedData(i + 38) = rawdata(row).Distance
            EncodedData(i + 39) = rawdata(row).unk3
            EncodedData(i + 40) = rawdata(row).unk4
            EncodedData(i + 41) = rawdata(row).unk6
            EncodedData(i + 42) = rawdata(row).unk5
            ' These are the same out-of-order offsets that ParseSkillBMD reads: Skill at 48 and
            ' DWSM at 43.
            EncodedData(i + 48) = rawdata(row).Skill
            EncodedData(i + 44) = rawdata(row).Magic
            EncodedData(i + 45) = rawdata(row).unk7
            EncodedData(i + 46) = rawdata(row).unk8
            EncodedData(i + 47) = rawdata(row).unk9
            EncodedData(i + 43) = rawdata(row).DWSM
            EncodedData(i + 49) = rawdata(row).DKBK
            EncodedData(i + 50) = rawdata(row).EME
            EncodedData(i + 51) = rawdata(row).MG
            If recordsize > 52 Then ' CS
                EncodedData(i + 52) = rawdata(row).unka
                EncodedData(i + 53) = rawdata(row).unkb
                EncodedData(i + 54) = rawdata(row).unkc
                EncodedData(i + 55) = rawdata(row).unkd
                EncodedData(i + 56) = rawdata(row).unke
                EncodedData(i + 57) = rawdata(row).unkf
                EncodedData(i + 58) = rawdata(row).unkg
                EncodedData(i + 59) = rawdata(row).unkh
            End If
            row = row + 1
        Next i
        ' After the loop, i equals Count*recordsize, which is the first trailer index. For example,
        ' 2 records of 52 give i = 104.
        ReDim Preserve EncodedData(UBound(EncodedData) + 4)
        EncodedData(i) = 0 ' fix ending bytes
        EncodedData(i + 1) = 0
        EncodedData(i + 2) = 0
        EncodedData(i + 3) = 0
        Return EncodedData
    End Function

End Module
