''' <summary>
''' Client > Main (ClientSerial): Load with the offsets typed into loadmain, the values shown, and
''' Save writing them back at the same offsets, in each of the three layouts.
''' </summary>
Public Class ClientMainTests

    Private Shared Sub PutIntegers(ByVal fb() As Byte, ByVal offset As Integer, ByVal stride As Integer, ByVal ParamArray values() As Integer)
        For Each v In values
            BitConverter.GetBytes(v).CopyTo(fb, offset)
            offset += stride
        Next
    End Sub

    ''' <summary>
    ''' Writes fb as the client's Main.exe (Maintest.exe when the test-client flag is 1), opens
    ''' Client > Main and clicks Load, typing offsets (serial, base, jewel, 1.02 jewel table,
    ''' connect) into loadmain.
    ''' </summary>
    Private Shared Function LoadMain(ByVal answers As Dialogs, ByVal fb() As Byte, ByVal ParamArray offsets() As String) As FenraTo.ClientSerial
        FenraTo.ClientPath = Dialogs.TempFolder()
        IO.File.WriteAllBytes(MainFile(), fb)
        answers.OtherDialog =
            Sub(f)
                Dim dlg = CType(f, FenraTo.loadmain)
                Dim boxes() As TextBox = {dlg.txtSerial, dlg.txtBase, dlg.txtJewel, dlg.txtJewel102, dlg.txtConnect}
                For i = 0 To 4
                    boxes(i).Text = offsets(i)
                Next
                dlg.btnOK.PerformClick()
            End Sub
        Dim editor = Dialogs.OpenFromMenu(Of FenraTo.ClientSerial)(Function(main) main.menuCMAIN)
        Assert.Equal("FenraTo - Client(Main)", editor.Text)
        editor.btnLoad.PerformClick()
        Return editor
    End Function

    Private Shared Function MainFile() As String
        Return IO.Path.Combine(FenraTo.ClientPath, If(FenraTo.ClientTestVersion = 1, "Maintest.exe", "Main.exe"))
    End Function

    ''' <summary>
    ''' Saves, closes the editor and returns the file's bytes.
    ''' </summary>
    Private Shared Function SaveMain(ByVal answers As Dialogs, ByVal editor As FenraTo.ClientSerial) As Byte()
        editor.btnSave.PerformClick()
        Assert.Contains("Client(Main) Updated", answers.Texts)
        editor.Close()
        editor.Dispose()
        Return IO.File.ReadAllBytes(MainFile())
    End Function

    ''' <summary>
    ''' A jewel offset of 1 MiB or more: 1.x layout (six DS pairs, BC at base + 112, CC at
    ''' base + 224, prices 17 bytes apart), on Maintest.exe with the test-client flag.
    ''' </summary>
    <Fact>
    Public Sub LoadShowsAndSaveWritesTheValues()
        Const Base As Integer = &H1000, Jewel As Integer = &H100010
        Dim fb(Jewel + 100) As Byte
        Text.Encoding.ASCII.GetBytes("1.04.05").CopyTo(fb, 992)
        Text.Encoding.ASCII.GetBytes("ABCDEFGH12345678").CopyTo(fb, 1000)
        PutIntegers(fb, Base + 16, 4, Enumerable.Range(1, 76).ToArray())
        PutIntegers(fb, Jewel + 8, 17, 1000, 2000, 3000, 4000, 5000)
        FenraTo.ClientTestVersion = 1
        Try
            Using answers As New Dialogs
                Dim editor = LoadMain(answers, fb, "1000", "&H1000", Jewel.ToString(), "", "")
                Assert.Equal("ABCDEFGH12345678", editor.txtClientSerial.Text)
                Assert.Equal("1.04.05", editor.txtVersion.Text)
                Assert.Equal({"1", "12", "13", "24", "25", "52", "53", "76"},
                             {editor.txtDS1Min.Text, editor.txtDS6Max.Text, editor.txtMGDS1Min.Text, editor.txtMGDS6Max.Text,
                              editor.txtBC1Min.Text, editor.txtMGBC7Max.Text, editor.txtCC1Min.Text, editor.txtMGCC6Max.Text})
                Assert.Equal({"1000", "2000", "3000", "4000", "5000"},
                             {editor.txtBless.Text, editor.txtSoul.Text, editor.txtChaos.Text, editor.txtCreation.Text, editor.txtLife.Text})

                editor.txtBC3Max.Text = "99"
                editor.txtLife.Text = "777"
                Dim expected() As Byte = fb.Clone()
                PutIntegers(expected, Base + 112 + 20, 4, 99)
                PutIntegers(expected, Jewel + 76, 4, 777)
                Assert.Equal(expected, SaveMain(answers, editor))
            End Using
        Finally
            FenraTo.ClientTestVersion = 0
        End Try
    End Sub

    ''' <summary>
    ''' Jewel offset 0: the 1.02 path reads the separate jewel table and enables and saves the
    ''' address, the port and the window or fullscreen choice. Serial and base 0 are not there.
    ''' </summary>
    <Fact>
    Public Sub JewelOffsetZeroTakesThe102Path()
        Const Connect As Integer = 100000, Jewel102 As Integer = 2000, Options As Integer = 757880
        Dim fb(Options + 10) As Byte
        Text.Encoding.ASCII.GetBytes("127.0.0.1").CopyTo(fb, Connect)
        PutIntegers(fb, Connect + 59108, 4, 44405)
        fb(Options) = 207 : fb(Options + 1) = 2
        PutIntegers(fb, Jewel102, 17, 11, 22, 33, 44, 55)
        Using answers As New Dialogs
            Dim editor = LoadMain(answers, fb, "", "", "0", Jewel102.ToString(), Connect.ToString())
            Assert.True(editor.txtAddress.Enabled And editor.txtPort.Enabled And editor.cbFullscreen.Enabled)
            Assert.Equal("127.0.0.1", editor.txtAddress.Text.TrimEnd(Chr(0)))
            Assert.Equal("44405", editor.txtPort.Text)
            Assert.True(editor.cbWindow.Checked)
            Assert.False(editor.cbFullscreen.Checked)
            Assert.Equal({"", "", "11", "22", "33", "44", "55"},
                         {editor.txtClientSerial.Text, editor.txtDS1Min.Text, editor.txtBless.Text, editor.txtSoul.Text, editor.txtChaos.Text, editor.txtCreation.Text, editor.txtLife.Text})

            editor.txtAddress.Text = "10.0.0.2"
            editor.txtPort.Text = "55901"
            ' As a click does: under Mono setting Checked raises no CheckStateChanged.
            editor.cbFullscreen.CheckState = CheckState.Checked
            Assert.False(editor.cbWindow.Checked)
            editor.txtSoul.Text = "321"
            Dim saved() As Byte = SaveMain(answers, editor)
            Assert.Equal("10.0.0.2" & New String(Chr(0), 41), Text.Encoding.ASCII.GetString(saved, Connect, 49))
            Assert.Equal(55901, BitConverter.ToInt32(saved, Connect + 59108))
            Assert.Equal({0, 128}, {saved(Options), saved(Options + 1)})
            Assert.Equal(321, BitConverter.ToInt32(saved, Jewel102 + 17))
        End Using
    End Sub

    ''' <summary>
    ''' A jewel offset under 1 MiB: the older layout (four DS pairs with DS5/DS6 disabled, BC at
    ''' base + 80, CC at base + 192, prices 16 bytes apart).
    ''' </summary>
    <Fact>
    Public Sub JewelOffsetUnderOneMiBTakesTheOtherLayout()
        Const Base As Integer = 3000, Jewel As Integer = 6000
        Dim fb(Jewel + 100) As Byte
        PutIntegers(fb, Base + 16, 4, Enumerable.Range(1, 68).ToArray())
        PutIntegers(fb, Jewel + 8, 16, 1000, 2000, 3000, 4000, 5000)
        Using answers As New Dialogs
            Dim editor = LoadMain(answers, fb, "", Base.ToString(), Jewel.ToString(), "", "")
            Assert.False(editor.txtDS5Min.Enabled Or editor.txtDS6Max.Enabled Or editor.txtMGDS5Min.Enabled Or editor.txtMGDS6Max.Enabled)
            Assert.Equal({"", "8", "9", "16", "17", "44", "45", "68", "1000", "5000"},
                         {editor.txtDS5Min.Text, editor.txtDS4Max.Text, editor.txtMGDS1Min.Text, editor.txtMGDS4Max.Text,
                          editor.txtBC1Min.Text, editor.txtMGBC7Max.Text, editor.txtCC1Min.Text, editor.txtMGCC6Max.Text,
                          editor.txtBless.Text, editor.txtLife.Text})
            Assert.False(editor.txtAddress.Enabled)

            editor.txtCC1Min.Text = "55"
            editor.txtChaos.Text = "888"
            Dim expected() As Byte = fb.Clone()
            PutIntegers(expected, Base + 192, 4, 55)
            PutIntegers(expected, Jewel + 40, 4, 888)
            Assert.Equal(expected, SaveMain(answers, editor))
        End Using
    End Sub
End Class
