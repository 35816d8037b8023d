' Splits a byte array of quest data into fixed 680-byte records and decodes each into a CQuest
' with a header, a padded name, sixteen reward entries and sixteen requirement entries. Each field
' is read at a fixed offset from its record's start, and multi-byte values are built with
' CVTByteToShort or CVTByteToInteger. Any runtime error while parsing jumps to a message box, and
' the function then returns Nothing instead of the array.
Partial Public Module BMDFuntions

    '*
    '* Quest Bmd functions
    '*

    'BMD Quest Parsing Functions
    Function ParseQuestBMD(ByVal rawdata As Array) As Array
        Dim increment, temp, temp3, temp4, quest As Int32
        Dim temp2 As String
        Dim NewSect() As CQuest
        Dim SectSize As Int32 = 680
        ' UBound is the last index, so the count is (length-1)/680 rounded by CInt; for example,
        ' 2040 bytes gives 2039/680 ≈ 2.998, which rounds to 3.
        Dim SectCount As Int32 = CInt(UBound(rawdata) / SectSize)

        ' With a count of 3, this allocates indices 0 to 2.
        ReDim NewSect(SectCount - 1) '-1 is for the footer

        ' From here on, any error, such as reading past the end of the array, skips straight to
        ' endsub.
        On Error GoTo endsub
        ' increment is the offset of each record's first byte, and quest counts records in step
        ' with it.
        For increment = 0 To UBound(rawdata) Step SectSize
            ' Per Quest Options
            NewSect(quest).params = rawdata(increment)
            NewSect(quest).unk1 = rawdata(increment + 1)
            NewSect(quest).requires = rawdata(increment + 2)
            NewSect(quest).unk2 = rawdata(increment + 3)
            NewSect(quest).npc = rawdata(increment + 4)

            ' Quest name
            ' Prep Temp for Name Conversion
            temp2 = ""
            ' The name takes 33 bytes, at offsets 5 through 37 of the record.
            For temp3 = increment + 5 To increment + 37
                temp = rawdata(temp3)
                If temp = 0 Then ' The previous 00 are note ours. Usually 20 to pad.
                    temp = 32
                End If
                ' Chr turns each byte into one character, so the name keeps its full 33-character
                ' width.
                temp2 += Chr(temp)
            Next
            NewSect(quest).name = temp2

            ' Rewards Info
            ReDim NewSect(quest).param(15)

            For temp3 = 0 To 15 Step 1
                ' Rewards start at offset 38 and take 20 bytes each; entry 2 spans offsets 78 to
                ' 97, and the last entry ends at 357.
                temp4 = increment + ((temp3 * 20) + 38)
                ' Rewards
                NewSect(quest).param(temp3).unk1 = rawdata(temp4)
                NewSect(quest).param(temp3).unk2 = rawdata(temp4 + 1)
                NewSect(quest).param(temp3).itemtype = rawdata(temp4 + 2)
                NewSect(quest).param(temp3).itemnum = rawdata(temp4 + 3)
                NewSect(quest).param(temp3).itemmod = rawdata(temp4 + 4)
                NewSect(quest).param(temp3).itemqty = rawdata(temp4 + 5)
                NewSect(quest).param(temp3).requirenum = rawdata(temp4 + 6)
                NewSect(quest).param(temp3).dwsm = rawdata(temp4 + 7)
                NewSect(quest).param(temp3).dkbk = rawdata(temp4 + 8)
                NewSect(quest).param(temp3).eme = rawdata(temp4 + 9)
                NewSect(quest).param(temp3).mg = rawdata(temp4 + 10)
                NewSect(quest).param(temp3).dl = rawdata(temp4 + 11)
                ' The four message numbers are 16-bit values, each built from two consecutive
                ' bytes.
                NewSect(quest).param(temp3).startmsg = CVTByteToShort(rawdata(temp4 + 12), rawdata(temp4 + 13))
                NewSect(quest).param(temp3).duringmsg = CVTByteToShort(rawdata(temp4 + 14), rawdata(temp4 + 15))
                NewSect(quest).param(temp3).endmsg = CVTByteToShort(rawdata(temp4 + 16), rawdata(temp4 + 17))
                NewSect(quest).param(temp3).completemsg = CVTByteToShort(rawdata(temp4 + 18), rawdata(temp4 + 19))
            Next

            ' Requirements Info
            ReDim NewSect(quest).require(15)

            For temp3 = 0 To 15 Step 1
                ' Requirements follow the rewards at offset 358, also 20 bytes each; entry 15
                ' spans 658 to 677, leaving 678 and 679 for the footer short.
                temp4 = increment + ((temp3 * 20) + 358)
                ' Requirements
                NewSect(quest).require(temp3).unk1 = rawdata(temp4)
                NewSect(quest).require(temp3).unk2 = rawdata(temp4 + 1)
                NewSect(quest).require(temp3).unk3 = rawdata(temp4 + 2)
                NewSect(quest).require(temp3).number = rawdata(temp4 + 3)
                NewSect(quest).require(temp3).chartype = CVTByteToShort(rawdata(temp4 + 4), rawdata(temp4 + 5))
                NewSect(quest).require(temp3).minlevel = CVTByteToShort(rawdata(temp4 + 6), rawdata(temp4 + 7))
                NewSect(quest).require(temp3).maxlevel = CVTByteToShort(rawdata(temp4 + 8), rawdata(temp4 + 9))
                ' These two fields take four bytes each and are combined by CVTByteToInteger.
                NewSect(quest).require(temp3).unk4 = CVTByteToInteger(rawdata(temp4 + 10), rawdata(temp4 + 11), rawdata(temp4 + 12), rawdata(temp4 + 13))
                NewSect(quest).require(temp3).zen = CVTByteToInteger(rawdata(temp4 + 14), rawdata(temp4 + 15), rawdata(temp4 + 16), rawdata(temp4 + 17))
                NewSect(quest).require(temp3).msgnum = CVTByteToShort(rawdata(temp4 + 18), rawdata(temp4 + 19))
            Next


            ' Quest Footer
            NewSect(quest).unk3 = CVTByteToShort(rawdata(increment + 678), rawdata(increment + 679))

            ' next quest.
            quest += 1
        Next
        ' This is reached only when every record parsed without an error.
        Return NewSect

endsub:
        ' After the message, the function ends without a Return, so the caller gets Nothing and
        ' must check for it.
        MsgBox("File Is Not A Valid Quest.BMD format", MsgBoxStyle.OkOnly, Nothing)
    End Function

End Module
