Public Module WTFFunctions
    Function ParseServerWTF(ByVal filedata As String)
        Dim datapos As Integer
        ' The first 28 characters are the header. Mid is 1-based, so the records start at position
        ' 29.
        Dim packposition As Integer = 28
        Dim filelength As Integer 'filelength will store the length of the data to be parsed
        Dim p, q As Integer
        Dim lowbyte As String
        Dim msglength As Integer
        Dim WTFstorage(1000) As SLWTF
        Dim lastarraypos As Integer

        'get the file's length
        filelength = Len(filedata)

        'Set the position on where to start on the file - skip the header
        'store the header though so that we can write it correctly if we need to at a later point
        SWTFHeader = Left(filedata, packposition)
        'OK...were off...parse it..set where to start at
        lastarraypos = 0
        ' A record starts only where its 4 bytes of number, type and length fit in the data.
        For datapos = packposition + 1 To filelength - 3
            'check to see if we need to increase the array size
            If lastarraypos > UBound(WTFstorage) Then
                q = UBound(WTFstorage)
                ' The array grows 50 slots at a time whenever the next record would not fit.
                ReDim Preserve WTFstorage(q + 50)
            End If

            'assign the data to the array
            WTFstorage(lastarraypos).Number = Asc(Mid(filedata, datapos, 1))
            WTFstorage(lastarraypos).Type = Asc(Mid(filedata, datapos + 1, 1))

            lowbyte = Mid(filedata, datapos + 2, 1) 'get lsb bit from file
            ' The length is stored low byte first. For example, bytes 16 and 1 give 16 + 1 * 256 =
            ' 272.
            msglength = Asc(lowbyte) + Asc(Mid(filedata, datapos + 3, 1)) * 256
            WTFstorage(lastarraypos).Length = msglength
            If msglength <> 0 Then
                For p = datapos + 4 To datapos + 3 + msglength
                    If p <= filelength Then
                        ' Each message byte is masked with Xor WTFMASK, which the encoders apply
                        ' again to restore the text. The p <= filelength check stops at the end of
                        ' the data, so a cut-off last record can have a Message shorter than its
                        ' Length.
                        WTFstorage(lastarraypos).Message = WTFstorage(lastarraypos).Message & Chr(Asc(Mid(filedata, p, 1)) Xor WTFMASK)
                    End If
                Next
            Else
                WTFstorage(lastarraypos).Message = ""
            End If

            ' This skips the number, type and length bytes plus the message, and Next adds one
            ' more. With a 5-byte message, the next record starts 9 characters later.
            datapos += 3 + msglength
            lastarraypos = lastarraypos + 1
        Next datapos
        ' This trims the array to exactly the records read. If the file is only a header,
        ' lastarraypos is 0 and the array ends up empty.
        ReDim Preserve WTFstorage(lastarraypos - 1)

        Return WTFstorage
    End Function

    Function ParseClientWTF(ByVal filedata As String)
        'OK, lets parse this bad boy
        Dim datapos As Integer
        Dim packposition As Integer = 28
        Dim filelength As Integer 'filelength will store the length of the data to be parsed
        Dim p, q As Integer
        Dim lowbyte As String
        Dim msglength As Integer
        Dim WTFstorage(1000) As CWTF
        Dim lastarraypos As Integer

        'get the file's length
        filelength = Len(filedata)

        'Set the position on where to start on the file - skip the header
        'store the header though so that we can write it correctly if we need to at a later point
        SWTFHeader = Left(filedata, packposition)
        'OK...were off...parse it..set where to start at
        lastarraypos = 0
        ' A record starts only where its 4 bytes of number, type and length fit in the data.
        For datapos = packposition + 1 To filelength - 3
            'check to see if we need to increase the array size
            If lastarraypos > UBound(WTFstorage) Then
                q = UBound(WTFstorage)
                ReDim Preserve WTFstorage(q + 50)
            End If

            'assign the data to the array
            WTFstorage(lastarraypos).Number = Asc(Mid(filedata, datapos, 1))
            WTFstorage(lastarraypos).Type = Asc(Mid(filedata, datapos + 1, 1))

            lowbyte = Mid(filedata, datapos + 2, 1) 'get lsb bit from file
            msglength = Asc(lowbyte) + Asc(Mid(filedata, datapos + 3, 1)) * 256
            WTFstorage(lastarraypos).Length = msglength
            If msglength <> 0 Then
                For p = datapos + 4 To datapos + 3 + msglength
                    If p <= filelength Then
                        WTFstorage(lastarraypos).Message = WTFstorage(lastarraypos).Message & Chr(Asc(Mid(filedata, p, 1)) Xor WTFMASK)
                    End If
                Next
            Else
                WTFstorage(lastarraypos).Message = ""
            End If

            datapos += 3 + msglength
            lastarraypos = lastarraypos + 1
        Next datapos
        ReDim Preserve WTFstorage(lastarraypos - 1)
        Return WTFstorage
    End Function

    Function EncodeServerWTF(ByVal WTFdata As Array) As String
        Dim z As String
        Dim y As String
        Dim ep, q, p, num1, num2 As Integer
        Dim msglength As Integer
        p = UBound(WTFdata, 1)
        ' SWTFHeader is set by whichever parse ran last, server or client.
        y = SWTFHeader
        For q = 0 To p
            y = y & Chr(WTFdata(q).Number)
            y = y & Chr(WTFdata(q).Type)
            msglength = WTFdata(q).Length
            ' The written length comes from the Length field, not from Message. After editing a
            ' message, Length must be updated to match. For example, 300 is written as 44 then 1.
            num1 = msglength Mod 256
            num2 = (msglength - num1) \ 256
            y = y & Chr(num1)
            y = y & Chr(num2)
            For ep = 1 To Len(WTFdata(q).Message)
                z = z & Chr(Asc(Mid(WTFdata(q).Message, ep, 1)) Xor WTFMASK)
            Next
            y = y & z
            z = ""
        Next

        Return y
    End Function

    Function EncodeClientWTF(ByVal WTFdata As Array) As String
        Dim z As String
        Dim y As String
        Dim ep, q, p, num1, num2 As Integer
        Dim msglength As Integer
        p = UBound(WTFdata, 1)
        y = SWTFHeader
        For q = 0 To p
            y = y & Chr(WTFdata(q).Number)
            y = y & Chr(WTFdata(q).Type)
            msglength = WTFdata(q).Length
            num1 = msglength Mod 256
            num2 = (msglength - num1) \ 256
            y = y & Chr(num1)
            y = y & Chr(num2)
            For ep = 1 To Len(WTFdata(q).Message)
                z = z & Chr(Asc(Mid(WTFdata(q).Message, ep, 1)) Xor WTFMASK)
            Next
            y = y & z
            z = ""
        Next

        Return y
    End Function
End Module
