' Decodes a Dialog.BMD byte array into an array of Globals.CDialog records, one per 1024-byte
' block. Each block is read at fixed offsets: a 300-byte message, then twenty 4-byte integers
' converted by CVTByteToInteger, then ten 64-byte subtexts. In every text field, zero bytes become
' spaces and trailing spaces are trimmed. A runtime error during decoding shows a message box, and
' the function returns Nothing instead of a partly filled array.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module BMDFuntions

    Public Function ParseDialogBMD(ByVal rawdata As Array) As Array
        Dim j As Integer
        Dim CurAdd, i, k As Integer
        Dim l As Integer
        ' With Option Strict Off the "/" result is a Double rounded to Integer. For a 2048-byte
        ' array, UBound is 2047, 2047/1024 is about 1.999, and the count becomes 2.
        Dim NumberOfNPCs As Integer = UBound(rawdata) / 1024
        ' Sized from that count so that j, which advances once per block, stays within
        ' returndata's bounds.
        Dim returndata((NumberOfNPCs) - 1) As Globals.CDialog
        ' Set after the allocation, so only errors raised inside the decoding loop reach the
        ' handler below.
        On Error GoTo ParseBMDError
        ' CurAdd is the start of each record, and every field offset below is relative to it,
        ' ending at CurAdd + 1023.
        For CurAdd = 0 To UBound(rawdata) Step 1024
            ' ID is the zero-based position of the record in the file, not a value read from the
            ' bytes.
            returndata(j).ID = j
            For i = CurAdd To CurAdd + 299
                l = rawdata(i)
                ' Zero padding becomes a space (32) so that RTrim can strip it; a zero byte inside
                ' the text also turns into a space. Chr maps bytes above 127 through the current
                ' ANSI code page.
                If l = 0 Then l = 32
                returndata(j).Message = returndata(j).Message & Chr(l)
            Next
            ' Removes the trailing spaces left by the padding, so a 5-character message followed
            ' by 295 zero bytes comes back with length 5.
            returndata(j).Message = RTrim(returndata(j).Message)
            ' Bytes 300 to 383 hold twenty 4-byte fields, ten events and then ten conditions. Each
            ' field's bytes are passed to CVTByteToInteger in file order.
            returndata(j).Subevents = CVTByteToInteger(rawdata(CurAdd + 300), rawdata(CurAdd + 301), rawdata(CurAdd + 302), rawdata(CurAdd + 303))
            returndata(j).Event1 = CVTByteToInteger(rawdata(CurAdd + 304), rawdata(CurAdd + 305), rawdata(CurAdd + 306), rawdata(CurAdd + 307))
            returndata(j).Event2 = CVTByteToInteger(rawdata(CurAdd + 308), rawdata(CurAdd + 309), rawdata(CurAdd + 310), rawdata(CurAdd + 311))
            returndata(j).Event3 = CVTByteToInteger(rawdata(CurAdd + 312), rawdata(CurAdd + 313), rawdata(CurAdd + 314), rawdata(CurAdd + 315))
            returndata(j).Event4 = CVTByteToInteger(rawdata(CurAdd + 316), rawdata(CurAdd + 317), rawdata(CurAdd + 318), rawdata(CurAdd + 319))
            returndata(j).Event5 = CVTByteToInteger(rawdata(CurAdd + 320), rawdata(CurAdd + 321), rawdata(CurAdd + 322), rawdata(CurAdd + 323))
            returndata(j).Event6 = CVTByteToInteger(rawdata(CurAdd + 324), rawdata(CurAdd + 325), rawdata(CurAdd + 326), rawdata(CurAdd + 327))
            returndata(j).Event7 = CVTByteToInteger(rawdata(CurAdd + 328), rawdata(CurAdd + 329), rawdata(CurAdd + 330), rawdata(CurAdd + 331))
            returndata(j).Event8 = CVTByteToInteger(rawdata(CurAdd + 332), rawdata(CurAdd + 333), rawdata(CurAdd + 334), rawdata(CurAdd + 335))
            returndata(j).Event9 = CVTByteToInteger(rawdata(CurAdd + 336), rawdata(CurAdd + 337), rawdata(CurAdd + 338), rawdata(CurAdd + 339))
            returndata(j).Event10 = CVTByteToInteger(rawdata(CurAdd + 340), rawdata(CurAdd + 341), rawdata(CurAdd + 342), rawdata(CurAdd + 343))
            ' The conditions start right after Event10 at offset 344, still 4 bytes apiece, ending
            ' at 383.
            returndata(j).Cond1 = CVTByteToInteger(rawdata(CurAdd + 344), rawdata(CurAdd + 345), rawdata(CurAdd + 346), rawdata(CurAdd + 347))
            returndata(j).Cond2 = CVTByteToInteger(rawdata(CurAdd + 348), rawdata(CurAdd + 349), rawdata(CurAdd + 350), rawdata(CurAdd + 351))
            returndata(j).Cond3 = CVTByteToInteger(rawdata(CurAdd + 352), rawdata(CurAdd + 353), rawdata(CurAdd + 354), rawdata(CurAdd + 355))
            returndata(j).Cond4 = CVTByteToInteger(rawdata(CurAdd + 356), rawdata(CurAdd + 357), rawdata(CurAdd + 358), rawdata(CurAdd + 359))
            returndata(j).Cond5 = CVTByteToInteger(rawdata(CurAdd + 360), rawdata(CurAdd + 361), rawdata(CurAdd + 362), rawdata(CurAdd + 363))
            returndata(j).Cond6 = CVTByteToInteger(rawdata(CurAdd + 364), rawdata(CurAdd + 365), rawdata(CurAdd + 366), rawdata(CurAdd + 367))
            returndata(j).Cond7 = CVTByteToInteger(rawdata(CurAdd + 368), rawdata(CurAdd + 369), rawdata(CurAdd + 370), rawdata(CurAdd + 371))
            returndata(j).Cond8 = CVTByteToInteger(rawdata(CurAdd + 372), rawdata(CurAdd + 373), rawdata(CurAdd + 374), rawdata(CurAdd + 375))
            returndata(j).Cond9 = CVTByteToInteger(rawdata(CurAdd + 376), rawdata(CurAdd + 377), rawdata(CurAdd + 378), rawdata(CurAdd + 379))
            returndata(j).Cond10 = CVTByteToInteger(rawdata(CurAdd + 380), rawdata(CurAdd + 381), rawdata(CurAdd + 382), rawdata(CurAdd + 383))
            ' Ten 64-byte subtext slots follow, from offset 384 through 1023. Each uses the same
            ' zero-to-space and trim rule as the message.
            For i = CurAdd + 384 To CurAdd + 447
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext1 = returndata(j).subtext1 & Chr(l)
            Next
            returndata(j).subtext1 = RTrim(returndata(j).subtext1)
            For i = CurAdd + 448 To CurAdd + 511
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext2 = returndata(j).subtext2 & Chr(l)
            Next
            returndata(j).subtext2 = RTrim(returndata(j).subtext2)
            For i = CurAdd + 512 To CurAdd + 575
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext3 = returndata(j).subtext3 & Chr(l)
            Next
            returndata(j).subtext3 = RTrim(returndata(j).subtext3)
            For i = CurAdd + 576 To CurAdd + 639
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext4 = returndata(j).subtext4 & Chr(l)
            Next
            returndata(j).subtext4 = RTrim(returndata(j).subtext4)
            For i = CurAdd + 640 To CurAdd + 703
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext5 = returndata(j).subtext5 & Chr(l)
            Next
            returndata(j).subtext5 = RTrim(returndata(j).subtext5)
            For i = CurAdd + 704 To CurAdd + 767
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext6 = returndata(j).subtext6 & Chr(l)
            Next
            returndata(j).subtext6 = RTrim(returndata(j).subtext6)
            For i = CurAdd + 768 To CurAdd + 831
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext7 = returndata(j).subtext7 & Chr(l)
            Next
            returndata(j).subtext7 = RTrim(returndata(j).subtext7)
            For i = CurAdd + 832 To CurAdd + 895
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext8 = returndata(j).subtext8 & Chr(l)
            Next
            returndata(j).subtext8 = RTrim(returndata(j).subtext8)
            For i = CurAdd + 896 To CurAdd + 959
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext9 = returndata(j).subtext9 & Chr(l)
            Next
            returndata(j).subtext9 = RTrim(returndata(j).subtext9)
            For i = CurAdd + 960 To CurAdd + 1023
                l = rawdata(i)
                If l = 0 Then l = 32
                returndata(j).subtext10 = returndata(j).subtext10 & Chr(l)
            Next
            returndata(j).subtext10 = RTrim(returndata(j).subtext10)
            ' Moves to the next output record once per 1024-byte block.
            j = j + 1
        Next
        ' Reached only when every block decodes without error, so the handler below is skipped.
        Return returndata
        'errors go below hear
ParseBMDError:
        ' After the message box the function ends without a Return, so the caller gets Nothing
        ' rather than the records decoded so far.
        MsgBox("File Is Not A Valid Dialog.BMD format")
    End Function

End Module
