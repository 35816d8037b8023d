' Packs an array of dialog records into one flat byte array of fixed 1024-byte blocks, one block
' per record, in input order. Within a block, the Message text fills bytes 0–299. Twenty-one
' integers (Subevents, Event1–Event10 and Cond1–Cond10) follow at bytes 300–383, four bytes each,
' as produced by CVTIntegerToByte. Ten 64-byte text slots (subtext1–subtext10) fill bytes
' 384–1023. Each text is written one byte per character, cut to its slot width and padded with
' zero bytes.
Imports MSFlexGridLib

Partial Public Module BMDFuntions
   ''' <summary>
   ''' Elements of rawdata are read through late binding, so each must expose every member named
   ''' below. The returned length is always a multiple of 1024.
   ''' </summary>
   Public Function EncodeDialogBMD(ByVal rawdata As Array) As Array
    Dim tmp As Byte()
    Dim tmp1 As Byte()
    Dim i As Integer
    Dim j As Integer
    Dim recordsize As Integer
    Dim Rowdata As Integer

    ' The field widths must add up to this size: 300 + 21 * 4 + 10 * 64 = 1024. Changing any width
    ' without changing this value shifts the fields of every later record.
    recordsize = 1024
    ' This size is only a placeholder, because each CVTIntegerToByte call below replaces tmp1 with
    ' its own result.
    ReDim tmp1(3)
    Dim lastrecord As Integer = UBound(rawdata)
    ' An empty input gives lastrecord = -1, so tmp has zero length, the loop never runs and an
    ' empty array is returned. With three records, lastrecord is 2, tmp holds 3072 bytes and
    ' blocks start at i = 0, 1024 and 2048.
    ReDim tmp((lastrecord + 1) * recordsize - 1)
    ' Rowdata starts at 0 and rises by one per block, so the block at offset i always holds
    ' record i \ 1024.
    For i = 0 To UBound(tmp) Step recordsize
      ' Characters past 300 are dropped without notice. A message of exactly 300 characters
      ' therefore has no trailing zero byte in its slot.
      For j = 0 To 299
        If j < Len(rawdata(Rowdata).Message) Then
          ' Mid is 1-based, hence j + 1. Asc must yield a value from 0 to 255 for the store into a
          ' Byte to succeed.
          tmp(i + j) = Asc(Mid(rawdata(Rowdata).Message, j + 1, 1))
        Else
          tmp(i + j) = 0
        End If
      Next j
      ' Each integer takes exactly four bytes, copied in the order CVTIntegerToByte returns them.
      ' The byte order in the output is therefore whatever that helper produces.
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Subevents)
      tmp(i + 300) = tmp1(0)
      tmp(i + 301) = tmp1(1)
      tmp(i + 302) = tmp1(2)
      tmp(i + 303) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event1)
      tmp(i + 304) = tmp1(0)
      tmp(i + 305) = tmp1(1)
      tmp(i + 306) = tmp1(2)
      tmp(i + 307) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event2)
      tmp(i + 308) = tmp1(0)
      tmp(i + 309) = tmp1(1)
      tmp(i + 310) = tmp1(2)
      tmp(i + 311) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event3)
      tmp(i + 312) = tmp1(0)
      tmp(i + 313) = tmp1(1)
      tmp(i + 314) = tmp1(2)
      tmp(i + 315) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event4)
      tmp(i + 316) = tmp1(0)
      tmp(i + 317) = tmp1(1)
      tmp(i + 318) = tmp1(2)
      tmp(i + 319) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event5)
      tmp(i + 320) = tmp1(0)
      tmp(i + 321) = tmp1(1)
      tmp(i + 322) = tmp1(2)
      tmp(i + 323) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event6)
      tmp(i + 324) = tmp1(0)
      tmp(i + 325) = tmp1(1)
      tmp(i + 326) = tmp1(2)
      tmp(i + 327) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event7)
      tmp(i + 328) = tmp1(0)
      tmp(i + 329) = tmp1(1)
      tmp(i + 330) = tmp1(2)
      tmp(i + 331) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event8)
      tmp(i + 332) = tmp1(0)
      tmp(i + 333) = tmp1(1)
      tmp(i + 334) = tmp1(2)
      tmp(i + 335) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event9)
      tmp(i + 336) = tmp1(0)
      tmp(i + 337) = tmp1(1)
      tmp(i + 338) = tmp1(2)
      tmp(i + 339) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Event10)
      tmp(i + 340) = tmp1(0)
      tmp(i + 341) = tmp1(1)
      tmp(i + 342) = tmp1(2)
      tmp(i + 343) = tmp1(3)
      ' Cond1–Cond10 follow the ten event fields directly, taking bytes 344–383 and ending exactly
      ' where the first subtext slot begins.
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond1)
      tmp(i + 344) = tmp1(0)
      tmp(i + 345) = tmp1(1)
      tmp(i + 346) = tmp1(2)
      tmp(i + 347) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond2)
      tmp(i + 348) = tmp1(0)
      tmp(i + 349) = tmp1(1)
      tmp(i + 350) = tmp1(2)
      tmp(i + 351) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond3)
      tmp(i + 352) = tmp1(0)
      tmp(i + 353) = tmp1(1)
      tmp(i + 354) = tmp1(2)
      tmp(i + 355) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond4)
      tmp(i + 356) = tmp1(0)
      tmp(i + 357) = tmp1(1)
      tmp(i + 358) = tmp1(2)
      tmp(i + 359) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond5)
      tmp(i + 360) = tmp1(0)
      tmp(i + 361) = tmp1(1)
      tmp(i + 362) = tmp1(2)
      tmp(i + 363) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond6)
      tmp(i + 364) = tmp1(0)
      tmp(i + 365) = tmp1(1)
      tmp(i + 366) = tmp1(2)
      tmp(i + 367) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond7)
      tmp(i + 368) = tmp1(0)
      tmp(i + 369) = tmp1(1)
      tmp(i + 370) = tmp1(2)
      tmp(i + 371) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond8)
      tmp(i + 372) = tmp1(0)
      tmp(i + 373) = tmp1(1)
      tmp(i + 374) = tmp1(2)
      tmp(i + 375) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond9)
      tmp(i + 376) = tmp1(0)
      tmp(i + 377) = tmp1(1)
      tmp(i + 378) = tmp1(2)
      tmp(i + 379) = tmp1(3)
      tmp1 = CVTIntegerToByte(rawdata(Rowdata).Cond10)
      tmp(i + 380) = tmp1(0)
      tmp(i + 381) = tmp1(1)
      tmp(i + 382) = tmp1(2)
      tmp(i + 383) = tmp1(3)

      ' The ten subtext slots sit back to back at offsets 384 + 64 * k, for k from 0 to 9. Each is
      ' cut and padded like Message, and the last slot ends at byte 1023, the final byte of the
      ' block.
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext1) Then
          tmp(i + 384 + j) = Asc(Mid(rawdata(Rowdata).subtext1, j + 1, 1))
        Else
          tmp(i + 384 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext2) Then
          tmp(i + 448 + j) = Asc(Mid(rawdata(Rowdata).subtext2, j + 1, 1))
        Else
          tmp(i + 448 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext3) Then
          tmp(i + 512 + j) = Asc(Mid(rawdata(Rowdata).subtext3, j + 1, 1))
        Else
          tmp(i + 512 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext4) Then
          tmp(i + 576 + j) = Asc(Mid(rawdata(Rowdata).subtext4, j + 1, 1))
        Else
          tmp(i + 576 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext5) Then
          tmp(i + 640 + j) = Asc(Mid(rawdata(Rowdata).subtext5, j + 1, 1))
        Else
          tmp(i + 640 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext6) Then
          tmp(i + 704 + j) = Asc(Mid(rawdata(Rowdata).subtext6, j + 1, 1))
        Else
          tmp(i + 704 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext7) Then
          tmp(i + 768 + j) = Asc(Mid(rawdata(Rowdata).subtext7, j + 1, 1))
        Else
          tmp(i + 768 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext8) Then
          tmp(i + 832 + j) = Asc(Mid(rawdata(Rowdata).subtext8, j + 1, 1))
        Else
          tmp(i + 832 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext9) Then
          tmp(i + 896 + j) = Asc(Mid(rawdata(Rowdata).subtext9, j + 1, 1))
        Else
          tmp(i + 896 + j) = 0
        End If
      Next j
      For j = 0 To 63
        If j < Len(rawdata(Rowdata).subtext10) Then
          tmp(i + 960 + j) = Asc(Mid(rawdata(Rowdata).subtext10, j + 1, 1))
        Else
          tmp(i + 960 + j) = 0
        End If
      Next j

      ' The loop is bounded by the size of tmp, not by Rowdata, so exactly lastrecord + 1 records
      ' are read.
      Rowdata = Rowdata + 1
    Next i

    ' The Byte() is handed back typed as Array, so callers see no compile-time element type.
    Return tmp
  End Function
End Module
