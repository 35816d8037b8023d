Imports MSFlexGridLib

Partial Public Module BMDFuntions
   ''' <summary>
   ''' Packs each record into one 1024-byte block in record order: message at 0–299, Subevents at
   ''' 300, Event1–Event10 at 304–343, Cond1–Cond10 at 344–383, then ten 64-byte subtexts from 384
   ''' to 1023.
   ''' </summary>
   Public Function EncodeDialogBMD(ByVal rawdata As Array) As Array
    Dim tmp As Byte()
    Dim tmp1 As Byte()
    Dim ii As Integer
    Dim iii As Integer
    Dim Lenght As Integer
    Dim Rowdata As Integer

    ' Block stride. Every field offset below must stay under it; the last subtext ends at 960 + 63
    ' = 1023.
    Lenght = 1024
    ReDim tmp1(3)
    ' An empty array gives UBound -1, so the buffer has zero length, the loop never runs and an
    ' empty array is returned.
    Dim ostotal As Integer = UBound(rawdata)
    ' With 3 records, UBound is 2 and the buffer is 3 * 1024 = 3072 bytes, with blocks starting at
    ' 0, 1024 and 2048.
    ReDim tmp(CInt((ostotal + 1) * Lenght - 1))
    ' Rowdata starts at 0 and rises by one per block, so the block at offset ii always holds
    ' record ii \ 1024.
    For ii = 0 To CInt(UBound(tmp)) Step CInt(Lenght)
      For iii = 0 To CInt(299)
        ' Only the first 300 characters are written; shorter text is zero-padded. A message of
        ' exactly 300 characters leaves no trailing zero.
        If iii < Len(rawdata(Rowdata).Message) Then
          tmp(ii + iii) = Asc(Mid(rawdata(Rowdata).Message, iii + 1, 1))
        Else
          tmp(ii + iii) = 0
        End If
      Next iii
      ' The four bytes are copied in the order CVTIntegerToByte returns them. The 4-byte fields
      ' sit back to back, so Event k starts at 300 + 4k.
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Subevents)
      tmp(ii + 300) = tmp1(0)
      tmp(ii + 301) = tmp1(1)
      tmp(ii + 302) = tmp1(2)
      tmp(ii + 303) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event1)
      tmp(ii + 304) = tmp1(0)
      tmp(ii + 305) = tmp1(1)
      tmp(ii + 306) = tmp1(2)
      tmp(ii + 307) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event2)
      tmp(ii + 308) = tmp1(0)
      tmp(ii + 309) = tmp1(1)
      tmp(ii + 310) = tmp1(2)
      tmp(ii + 311) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event3)
      tmp(ii + 312) = tmp1(0)
      tmp(ii + 313) = tmp1(1)
      tmp(ii + 314) = tmp1(2)
      tmp(ii + 315) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event4)
      tmp(ii + 316) = tmp1(0)
      tmp(ii + 317) = tmp1(1)
      tmp(ii + 318) = tmp1(2)
      tmp(ii + 319) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event5)
      tmp(ii + 320) = tmp1(0)
      tmp(ii + 321) = tmp1(1)
      tmp(ii + 322) = tmp1(2)
      tmp(ii + 323) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event6)
      tmp(ii + 324) = tmp1(0)
      tmp(ii + 325) = tmp1(1)
      tmp(ii + 326) = tmp1(2)
      tmp(ii + 327) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event7)
      tmp(ii + 328) = tmp1(0)
      tmp(ii + 329) = tmp1(1)
      tmp(ii + 330) = tmp1(2)
      tmp(ii + 331) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event8)
      tmp(ii + 332) = tmp1(0)
      tmp(ii + 333) = tmp1(1)
      tmp(ii + 334) = tmp1(2)
      tmp(ii + 335) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event9)
      tmp(ii + 336) = tmp1(0)
      tmp(ii + 337) = tmp1(1)
      tmp(ii + 338) = tmp1(2)
      tmp(ii + 339) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event10)
      tmp(ii + 340) = tmp1(0)
      tmp(ii + 341) = tmp1(1)
      tmp(ii + 342) = tmp1(2)
      tmp(ii + 343) = tmp1(3)
      ' The Cond fields follow Event10 directly, so Cond k starts at 340 + 4k.
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond1)
      tmp(ii + 344) = tmp1(0)
      tmp(ii + 345) = tmp1(1)
      tmp(ii + 346) = tmp1(2)
      tmp(ii + 347) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond2)
      tmp(ii + 348) = tmp1(0)
      tmp(ii + 349) = tmp1(1)
      tmp(ii + 350) = tmp1(2)
      tmp(ii + 351) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond3)
      tmp(ii + 352) = tmp1(0)
      tmp(ii + 353) = tmp1(1)
      tmp(ii + 354) = tmp1(2)
      tmp(ii + 355) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond4)
      tmp(ii + 356) = tmp1(0)
      tmp(ii + 357) = tmp1(1)
      tmp(ii + 358) = tmp1(2)
      tmp(ii + 359) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond5)
      tmp(ii + 360) = tmp1(0)
      tmp(ii + 361) = tmp1(1)
      tmp(ii + 362) = tmp1(2)
      tmp(ii + 363) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond6)
      tmp(ii + 364) = tmp1(0)
      tmp(ii + 365) = tmp1(1)
      tmp(ii + 366) = tmp1(2)
      tmp(ii + 367) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond7)
      tmp(ii + 368) = tmp1(0)
      tmp(ii + 369) = tmp1(1)
      tmp(ii + 370) = tmp1(2)
      tmp(ii + 371) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond8)
      tmp(ii + 372) = tmp1(0)
      tmp(ii + 373) = tmp1(1)
      tmp(ii + 374) = tmp1(2)
      tmp(ii + 375) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond9)
      tmp(ii + 376) = tmp1(0)
      tmp(ii + 377) = tmp1(1)
      tmp(ii + 378) = tmp1(2)
      tmp(ii + 379) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond10)
      tmp(ii + 380) = tmp1(0)
      tmp(ii + 381) = tmp1(1)
      tmp(ii + 382) = tmp1(2)
      tmp(ii + 383) = tmp1(3)

      ' Subtext k starts at 384 + 64 * (k - 1), so subtext 3 starts at 512. The same cut-and-pad
      ' rule applies, with a 64-byte limit.
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext1) Then
          tmp(ii + 384 + iii) = Asc(Mid(rawdata(Rowdata).subtext1, iii + 1, 1))
        Else
          tmp(ii + 384 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext2) Then
          tmp(ii + 448 + iii) = Asc(Mid(rawdata(Rowdata).subtext2, iii + 1, 1))
        Else
          tmp(ii + 448 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext3) Then
          tmp(ii + 512 + iii) = Asc(Mid(rawdata(Rowdata).subtext3, iii + 1, 1))
        Else
          tmp(ii + 512 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext4) Then
          tmp(ii + 576 + iii) = Asc(Mid(rawdata(Rowdata).subtext4, iii + 1, 1))
        Else
          tmp(ii + 576 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext5) Then
          tmp(ii + 640 + iii) = Asc(Mid(rawdata(Rowdata).subtext5, iii + 1, 1))
        Else
          tmp(ii + 640 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext6) Then
          tmp(ii + 704 + iii) = Asc(Mid(rawdata(Rowdata).subtext6, iii + 1, 1))
        Else
          tmp(ii + 704 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext7) Then
          tmp(ii + 768 + iii) = Asc(Mid(rawdata(Rowdata).subtext7, iii + 1, 1))
        Else
          tmp(ii + 768 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext8) Then
          tmp(ii + 832 + iii) = Asc(Mid(rawdata(Rowdata).subtext8, iii + 1, 1))
        Else
          tmp(ii + 832 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext9) Then
          tmp(ii + 896 + iii) = Asc(Mid(rawdata(Rowdata).subtext9, iii + 1, 1))
        Else
          tmp(ii + 896 + iii) = 0
        End If
      Next iii
      For iii = 0 To 63
        If iii < Len(rawdata(Rowdata).subtext10) Then
          tmp(ii + 960 + iii) = Asc(Mid(rawdata(Rowdata).subtext10, iii + 1, 1))
        Else
          tmp(ii + 960 + iii) = 0
        End If
      Next iii

      ' This must advance exactly once per block to keep records and blocks in step.
      Rowdata = Rowdata + 1
    Next ii

    Return tmp
  End Function
End Module
