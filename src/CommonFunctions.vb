''' <summary>
''' Shared helpers for reading and writing files, converting numbers to and from little-endian
''' bytes, and showing small dialogs. Every file routine opens VB file number 1 and closes it before
''' returning, so one routine cannot be called while another still holds number 1 open. The writers
''' first move an existing file to a ".bak" name, then write it again and return 1 or 0 from
''' Err.Number. FixCRC chains ReadLFile, a CRC computation and WriteLFile to replace a file's last
''' four bytes.
''' </summary>
Public Module CommonFunctions

    ''' <summary>
    ''' Reads one byte per FileGet and appends Chr of it, so each character stands for one byte. An
    ''' empty file skips the loop and returns Nothing, because fileContent was never assigned.
    ''' </summary>
    Function ReadFile(ByVal filename As String)
        Dim fileContent As String
        Dim byteRead As Byte

        FileOpen(1, filename, OpenMode.Binary)
        While (Seek(1) <= LOF(1))
            FileGet(1, byteRead)
            fileContent = fileContent & Chr(byteRead)
        End While
        FileClose(1)
        Return fileContent
    End Function

    ''' <summary>
    ''' The array is sized to the file length, so a single FileGet fills it and moves Seek past LOF,
    ''' and the loop ends after one pass. An empty file gives a zero-length array.
    ''' </summary>
    Function ReadLFile(ByVal filename As String)
        Dim lfileContent(FileLen(filename) - 1) As Byte

        FileOpen(1, filename, OpenMode.Binary)
        While (Seek(1) <= LOF(1))
            FileGet(1, lfileContent)
        End While
        FileClose(1)
        Return lfileContent
    End Function

    Function ReadSFile(ByVal filename As String)
        Dim lfileContent(FileLen(filename) - 1) As Byte
        Dim sfileContent As String

        FileOpen(1, filename, OpenMode.Binary)
        While (Seek(1) <= LOF(1))
            FileGet(1, lfileContent)
        End While
        FileClose(1)
        ' The bytes are decoded with Encoding.Default, so the resulting text depends on the
        ' platform's default encoding.
        sfileContent = System.Text.Encoding.Default.GetString(lfileContent)
        Return sfileContent
    End Function

    ''' <summary>
    ''' Returns 1 once the file is written, 0 when opening or writing it failed.
    ''' </summary>
    Function WriteFile(ByVal filename As String, ByVal filedata As String)
        Dim info As System.IO.FileInfo = GetFileInfo(filename)
        Dim length As Integer
        Dim position As Integer

        length = Len(filedata)

        ' On Error Resume Next stays active for the rest of the function. A failed move, such as
        ' when the .bak already exists, is skipped silently; a later open or write error makes the
        ' function return 0. A file left by a failed move is deleted, as Binary mode would not
        ' shorten it.
        If info.Exists() Then
            'always create backup of file
            On Error Resume Next
            System.IO.File.Move(filename, filename + ".bak")
        End If
        Err.Clear()

        System.IO.File.Delete(filename)
        FileOpen(1, filename, OpenMode.Binary)
        For position = 1 To length
            ' Each one-character string is written in turn, the reverse of ReadFile's byte-by-byte
            ' read.
            FilePut(1, (Mid(filedata, position, 1)))
        Next
        FileClose(1)
        ' If the file did not exist beforehand, On Error Resume Next was never run, so an open or
        ' write failure throws to the caller instead of returning 0.
        Return IIf(Err.Number = 0, 1, 0)
    End Function

    Function WriteLFile(ByVal filename As String, ByVal fb As Array)
        Dim info As System.IO.FileInfo = GetFileInfo(filename)

        ' The backup, the error handling and the return value work as in WriteFile.
        If info.Exists() Then
            'always create backup of file
            On Error Resume Next
            System.IO.File.Move(filename, filename + ".bak")
        End If
        Err.Clear()

        System.IO.File.Delete(filename)
        FileOpen(1, filename, OpenMode.Binary)
        FilePut(1, fb)
        FileClose(1)
        Return IIf(Err.Number = 0, 1, 0)
    End Function

    Function WriteSFile(ByVal filename As String, ByVal filedata As String)
        Dim info As System.IO.FileInfo = GetFileInfo(filename)

        If info.Exists() Then
            'always create backup of file
            On Error Resume Next
            System.IO.File.Move(filename, filename + ".bak")
        End If
        Err.Clear()

        System.IO.File.Delete(filename)
        FileOpen(1, filename, OpenMode.Binary)
        FilePut(1, filedata)
        FileClose(1)
        Return IIf(Err.Number = 0, 1, 0)
    End Function

    ''' <summary>
    ''' Trims each line and skips blank lines, lines starting with "//" and lines starting with
    ''' "end". It keeps the text before the first "//" and turns tabs into spaces.
    ''' </summary>
    Function ReadTXTFile(ByVal filename As String)
        Dim tempstring As String
        Dim temp(1) As String
        Dim filedata(1000) As String
        Dim linecount As Integer

        FileOpen(1, filename, OpenMode.Input)
        While Not EOF(1)
            ' The array starts with 1001 slots; when it is full it grows to 50 slots past the
            ' current count.
            If linecount > UBound(filedata) Then
                ReDim Preserve filedata(linecount + 50)
            End If
            tempstring = LineInput(1)
            tempstring = LTrim(RTrim(tempstring))
            ' A string compares greater than "" whenever it is not empty, so only blank lines fail
            ' this test.
            If tempstring > "" Then
                If (Mid(tempstring, 1, 2) <> "//") Then
                    If Left(tempstring, 3) <> "end" Then
                        temp = Split(tempstring, "//", 2)
                        filedata(linecount) = CVTTabs(temp(0))
                        linecount = linecount + 1
                    End If
                End If
            End If
        End While
        FileClose(1)
        ' The array is cut to linecount + 1 slots, which leaves one unset slot at the end. Three
        ' kept lines fill indexes 0 to 2 and leave index 3 as Nothing, so UBound equals the number
        ' of kept lines.
        ReDim Preserve filedata(linecount)
        Return filedata
    End Function

    Function WriteTXTFile(ByVal filename As String, ByVal filedata As Array)
        Dim info As System.IO.FileInfo = GetFileInfo(filename)
        Dim filelength As Integer
        Dim position As Integer

        filelength = UBound(filedata)

        ' A failed move is skipped and a failed open or write returns 0, as in WriteFile.
        If info.Exists() Then
            'always create backup of file
            On Error Resume Next
            System.IO.File.Move(filename, filename + ".bak")
        End If
        Err.Clear()

        ' Output mode truncates the file, so unlike the binary writers this one needs no Delete.
        FileOpen(1, filename, OpenMode.Output)
        For position = 0 To filelength
            ' Each element is written with CR LF. An unset element, like the last slot from
            ' ReadTXTFile, becomes a blank line, which ReadTXTFile skips when it reads the file
            ' again.
            Print(1, filedata(position) & Chr(13) & Chr(10))
        Next
        FileClose(1)
        Return IIf(Err.Number = 0, 1, 0)
    End Function

    ''' <summary>
    ''' Turns every tab into a space, so that the table parsers can split a line on spaces.
    ''' </summary>
    Function CVTTabs(ByVal line As String) As String
        Return Replace(line, Chr(9), " ")
    End Function

    Function GetFileInfo(ByVal filename As String) As System.IO.FileInfo
        Return New System.IO.FileInfo(filename)
    End Function

    ''' <summary>
    ''' True only when the user answers Yes.
    ''' </summary>
    Function PromptToSave() As Boolean
        Dim result As MsgBoxResult = MsgBox("     You Have Made Changes" + Chr(13) + Chr(10) + _
            "             Save Changes?", _
            MsgBoxStyle.YesNo, _
            "File Save")
        If result = MsgBoxResult.Yes Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The four bytes are read little-endian, with a holding the lowest byte.
    ''' </summary>
    Function CVTByteToInteger(ByVal a As Byte, ByVal b As Byte, ByVal c As Byte, ByVal d As Byte) As Integer
        Dim plusminus As Integer = 1
        ' Without this early return, the sign-magnitude path would turn 255,255,255,255 into
        ' -(127*16777216 + 255*65536 + 255*256 + 255) = -2147483647.
        If a = 255 And b = 255 And c = 255 And d = 255 Then
            Return -1
        End If
        ' A top byte of 128 or above marks a negative value whose magnitude uses the rest. Bytes
        ' 5,0,0,129 give -16777221.
        If d >= 128 Then
            d -= 128
            plusminus = -1
        End If
        Dim bytea As Integer = a
        Dim byteb As Integer = b * 256
        Dim bytec As Integer = c * 65536
        Dim byted As Integer = d * 16777216
        Dim temp As Integer = byted + bytec + byteb + bytea
        temp = temp * plusminus
        Return temp
    End Function

    ''' <summary>
    ''' Hex gives the two's complement of a negative number, so -2 becomes FFFFFFFE and the bytes
    ''' 254,255,255,255.
    ''' </summary>
    Function CVTIntegerToByte(ByVal i As Integer) As Array
        Dim a, b, c, d As Integer
        Dim temp As String
        Dim bb(3) As Byte

        temp = Right("000000" & Hex(i), 8)
        a = Val("&H" & Mid(temp, 1, 2))
        b = Val("&H" & Mid(temp, 3, 2))
        c = Val("&H" & Mid(temp, 5, 2))
        d = Val("&H" & Mid(temp, 7, 2))

        ' The bytes are stored little-endian. For 258, Hex gives "102", padded to "00000102", so
        ' bb becomes 2,1,0,0.
        bb(0) = d
        bb(1) = c
        bb(2) = b
        bb(3) = a
        Return bb
    End Function

    ''' <summary>
    ''' Two-byte form of CVTByteToInteger, with the same sign bit in d. For example, c=5 and d=129
    ''' give -(1*256+5) = -261.
    ''' </summary>
    Function CVTByteToShort(ByVal c As Byte, ByVal d As Byte) As Short
        Dim plusminus As Integer = 1
        If c = 255 And d = 255 Then
            Return -1
        End If
        If d >= 128 Then
            d -= 128
            plusminus = -1
        End If
        Dim bytea As Integer = c
        Dim byteb As Integer = d * 256
        Dim temp As Integer = byteb + bytea
        temp = temp * plusminus
        Return temp
    End Function

    ''' <summary>
    ''' Pads Hex to four digits and stores the bytes low byte first. For 300, "12C" becomes "012C",
    ''' so d = 44,1.
    ''' </summary>
    Function CVTShortToByte(ByVal i As Short) As Array
        Dim a, b As Integer
        Dim c As String
        Dim d(1) As Byte


        c = Right("000" & Hex(i), 4)
        a = Val("&H" & Mid(c, 1, 2))
        b = Val("&H" & Mid(c, 3, 2))

        d(0) = b
        d(1) = a

        Return d
    End Function

    ''' <summary>
    ''' Builds count copies of Chr(ascii). A count of 0 or less skips the loop and returns Nothing.
    ''' </summary>
    Function str(ByVal ascii As Short, ByVal count As Short) As String
        Dim counter As Short
        Dim temp As String
        For counter = 1 To count
            temp = temp & Chr(ascii)
        Next
        Return temp
    End Function

    Function ChooseFile(ByVal initialpath As String, ByVal filter As String, ByVal ext As String) As FileData
        Dim path As String
        Dim file As String
        Dim filedialog As New Windows.Forms.OpenFileDialog()

        filedialog.AddExtension = False
        filedialog.CheckFileExists = True
        filedialog.CheckPathExists = True
        filedialog.DereferenceLinks = True
        filedialog.ShowHelp = True
        filedialog.ShowReadOnly = False
        filedialog.Title = "Choose File"
        filedialog.DefaultExt = ext
        filedialog.Filter = filter
        filedialog.InitialDirectory = initialpath
        filedialog.Multiselect = False
        ' The dialog result is not checked; a cancel is detected later by an empty FileName.
        filedialog.ShowDialog()
        Dim filenam As String = filedialog.FileName
        ' Mono's dialog gives "/" paths, which the split below at "\" would not take apart.
        filenam = Replace(filenam, "/", "\")

        Dim temp(2) As String

        Select Case filenam
            Case "" 'if user presses cancel, filename returned will be blank.  return blank filename and path.
                Dim blank As New FileData
                filedialog.Dispose()
                Return blank
            Case Else
                Do
                    ' Splits off one folder per pass. For "C:\a\b.txt", the first pass gives path
                    ' "C:\" and leaves "a\b.txt", and the second gives "C:\a\" and "b.txt", then
                    ' the loop exits.
                    temp = Split(filenam, "\", 2)
                    If UBound(temp) > 0 Then
                        path = path & temp(0) & "\"
                        file = temp(1)
                        filenam = file
                        If InStr(filenam, "\") = 0 Then
                            Exit Do
                        End If
                    Else
                        path = path & temp(0)
                        file = temp(1)
                        Exit Do
                    End If
                Loop
        End Select
        ' Path keeps its trailing backslash, so Path & Name rebuilds the full file name.
        ChooseFile.Path = path
        ChooseFile.Name = file
        filedialog.Dispose()
    End Function

    ''' <summary>
    ''' The file must end with a four-byte CRC and be at least four bytes long. The CRC is computed
    ''' over the file name and the remaining bytes, and WriteLFile's backup applies to the rewrite.
    ''' </summary>
    Function FixCRC(ByVal filepath As String, ByVal filename As String) As Boolean
        Dim CRC As New ValrerelCRC
        Dim _filedata() As Byte
        Dim _fixedCRC() As Byte
        Dim _filelength As Integer

        _filedata = ReadLFile(filepath + filename)
        ReDim Preserve _filedata(UBound(_filedata) - 4) 'strip last 4 bytes
        _fixedCRC = CRC.GetECRCArray(filename, _filedata)
        _filelength = UBound(_filedata)
        ' For a 100-byte file, the first ReDim keeps indexes 0 to 95, and this ReDim adds back
        ' indexes 96 to 99 for the new CRC bytes.
        ReDim Preserve _filedata(_filelength + 4)
        _filedata(_filelength + 1) = _fixedCRC(0)
        _filedata(_filelength + 2) = _fixedCRC(1)
        _filedata(_filelength + 3) = _fixedCRC(2)
        _filedata(_filelength + 4) = _fixedCRC(3)
        WriteLFile(filepath + filename, _filedata)
        Return True
    End Function


End Module
