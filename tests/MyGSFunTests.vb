''' <summary>
''' The MyGSFun.DLL command and warp editors and the About dialog, opened from the main menu.
''' </summary>
Public Class MyGSFunTests

    ''' <summary>
    ''' Offset of the first command slot; the 64 filler bytes cycle through the capitals A to Z, so
    ''' a write that strays outside the tables changes bytes that the whole-file comparisons check.
    ''' </summary>
    Private Const Filler As Integer = 64

    ''' <summary>
    ''' Writes ServerPath\GameServer\MyGSFun.DLL in a new ServerPath: filler bytes, count command
    ''' slots of slot bytes ("/c1", "/c2", ...), three 28-byte warp records ("warp1" on map 1 at
    ''' 101, 201 and so on), an empty warp record and filler again. Returns the file's bytes.
    ''' </summary>
    Private Shared Function MakeDll(ByVal count As Integer, ByVal slot As Integer) As Byte()
        Dim ascii = System.Text.Encoding.ASCII
        Dim fill() As Byte = Enumerable.Range(0, Filler).Select(Function(i) CByte(65 + i Mod 26)).ToArray()
        Dim fb As New List(Of Byte)(fill)
        For n = 1 To count
            ' Each slot starts zeroed, so "/c1" to "/c40" (at most four bytes) are zero-padded to
            ' the slot width.
            Dim s(slot - 1) As Byte
            ascii.GetBytes("/c" & n).CopyTo(s, 0)
            fb.AddRange(s)
        Next
        For n = 1 To 4
            ' A 28-byte warp record: name in bytes 0 to 15, then three Int32 fields at 16, 20 and
            ' 24 holding n, n + 100 and n + 200, so warp2 reads 2, 102, 202.
            Dim w(27) As Byte
            ' The fourth record stays all zero; the warp test expects the editor to list only the
            ' three named ones.
            If n < 4 Then
                ascii.GetBytes("warp" & n).CopyTo(w, 0)
                For f = 0 To 2
                    BitConverter.GetBytes(n + 100 * f).CopyTo(w, 16 + 4 * f)
                Next
            End If
            fb.AddRange(w)
        Next
        fb.AddRange(fill)
        Dim folder As String = Dialogs.TempFolder()
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "GameServer"))
        IO.File.WriteAllBytes(IO.Path.Combine(folder, "GameServer", "MyGSFun.DLL"), fb.ToArray())
        FenraTo.ServerPath = folder
        ' The returned image is the expected file before a test patches its edits into it.
        Return fb.ToArray()
    End Function

    Private Shared Function DllPath() As String
        Return IO.Path.Combine(FenraTo.ServerPath, "GameServer", "MyGSFun.DLL")
    End Function

    ''' <summary>
    ''' Puts name into the file image at offset, zero-padded to length bytes.
    ''' </summary>
    Private Shared Sub PutName(ByVal fb() As Byte, ByVal offset As Integer, ByVal length As Integer, ByVal name As String)
        ' Clearing the whole field first leaves no bytes of a longer old name behind a shorter
        ' one.
        Array.Clear(fb, offset, length)
        Text.Encoding.ASCII.GetBytes(name).CopyTo(fb, offset)
    End Sub

    ''' <summary>
    ''' With 12-byte slots the 14-character name is stored as its first 11 characters, keeping one
    ''' zero byte; the 40-slot case edits the last box, at offset 64 + 39 * 16 = 688.
    ''' </summary>
    <Theory>
    <InlineData(29, 12, 2, "/averylongname", "/averylongn")>
    <InlineData(40, 16, 40, "/x", "/x")>
    Public Sub CommandsEditorShowsAndSavesNames(ByVal count As Integer, ByVal slot As Integer, ByVal box As Integer, ByVal typed As String, ByVal stored As String)
        Dim fb() As Byte = MakeDll(count, slot)
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.MyGSFunDLLCmd)(Function(main) main.menuMYGSFCMD)
            Assert.Equal("/c29", editor.txtCmd29.Text)
            For n = 30 To 40
                ' Boxes 30 to 40 are enabled exactly when the file has 40 slots.
                Assert.Equal(count = 40, editor.Controls("txtCmd" & n).Enabled)
            Next
            If count = 40 Then Assert.Equal("/c40", editor.txtCmd40.Text)
            editor.Controls("txtCmd" & box).Text = typed
            editor.btnSave.PerformClick()
            Assert.Contains("MyGSFun Updated", answers.Texts)
            editor.Close()
            editor.Dispose()
        End Using
        Dim saved() As Byte = IO.File.ReadAllBytes(DllPath())
        ' The .bak keeps the untouched original image.
        Assert.Equal(fb, IO.File.ReadAllBytes(DllPath() & ".bak"))
        PutName(fb, Filler + (box - 1) * slot, slot, stored)
        Assert.Equal(fb, saved)
    End Sub

    <Fact>
    Public Sub WarpsEditorShowsAndSavesWarps()
        Dim fb() As Byte = MakeDll(29, 12)
        ' The warp table follows the 29 twelve-byte slots: 64 + 348 = 412.
        Dim table As Integer = Filler + 29 * 12
        Using answers As New Dialogs
            Dim editor = Dialogs.OpenFromMenu(Of FenraTo.MyGSFunDllWarp)(Function(main) main.menuMYGSFWRP)
            Dim grid = editor.DataGrid1
            Assert.Equal(3, grid.DataSource.Count)
            Assert.Equal({"warp2", 2, 102, 202}, {grid(1, 0), grid(1, 1), grid(1, 2), grid(1, 3)})
            grid(1, 0) = "stadium"
            grid(1, 2) = 150
            editor.btnSave.PerformClick()
            Assert.Equal({"MyGSFun Updated"}, answers.Texts)
            ' An edit left unsaved is offered on closing; the Yes answer saves it.
            grid(2, 3) = 99
            editor.Close()
            ' Three texts: the first save's message, the closing prompt answered Yes, and the
            ' second save's message.
            Assert.Equal(3, answers.Texts.Count)
            Assert.Contains("Save Changes?", answers.Texts(1))
            editor.Dispose()
        End Using
        ' Row 1 is the second record at table + 28, and grid column 2 is its Int32 at +20; column
        ' 3 of row 2 is the Int32 at table + 56 + 24.
        PutName(fb, table + 28, 16, "stadium")
        BitConverter.GetBytes(150).CopyTo(fb, table + 28 + 20)
        BitConverter.GetBytes(99).CopyTo(fb, table + 56 + 24)
        Assert.Equal(fb, IO.File.ReadAllBytes(DllPath()))
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndClosesOnOK()
        Dim shown As String = Nothing
        Using answers As New Dialogs
            answers.OtherDialog = Sub(f)
                                      Dim about As FenraTo.About = f
                                      shown = about.Text & ": " & about.lblName.Text
                                      about.btnOK.PerformClick()
                                  End Sub
            ' The click blocks while About is shown modally; the timer hands it to OtherDialog,
            ' which reads its texts and clicks OK.
            Dialogs.OpenFromMenu(Of FenraTo.About)(Function(main) main.menuABOUT)
        End Using
        Assert.Equal("About FenraTo: FenraTo", shown)
    End Sub
End Class
