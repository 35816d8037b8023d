Imports Microsoft.Win32

''' <summary>
''' The main window, Preferences, the GameServer editor and the client table checksum.
''' </summary>
Public Class StartTests

    Private Shared Function SettingsKey() As RegistryKey
        Return Registry.LocalMachine.CreateSubKey("SOFTWARE\VeldaRen")
    End Function

    ''' <summary>
    ''' Runs a test with the stored settings put back afterwards.
    ''' </summary>
    Private Shared Sub KeepingSettings(ByVal test As Action)
        Dim names() As String = {"Serverpath", "Clientpath", "UserLang", "ClientTest"}
        Dim saved As New Dictionary(Of String, Object)
        Using key = SettingsKey()
            For Each n In names
                saved(n) = key.GetValue(n)
            Next
        End Using
        Try
            test()
        Finally
            Using key = SettingsKey()
                For Each n In names
                    If saved(n) Is Nothing Then key.DeleteValue(n, False) Else key.SetValue(n, saved(n))
                Next
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub MainWindowReadsSettingsAndShowsMenus()
        KeepingSettings(
            Sub()
                Using key = SettingsKey()
                    key.SetValue("Serverpath", "/tmp/srv")
                    key.SetValue("ClientTest", 1)
                End Using
                Using main As New FenraTo.frmMain
                    main.Show()
                    Assert.Equal("FenraTo", main.Text)
                    Assert.Equal("/tmp/srv", FenraTo.ServerPath)
                    Assert.Equal(1, FenraTo.ClientTestVersion)
                    Assert.True(main.Menu.MenuItems.Count > 3)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub PreferencesOkStoresAndCancelDoesNot()
        KeepingSettings(
            Sub()
                Using answers As New Dialogs
                    answers.OtherDialog =
                        Sub(f)
                            f.Controls.Find("ConfigServerPath", True)(0).Text = "/tmp/server1"
                            f.Controls.Find("ConfigClientPath", True)(0).Text = "/tmp/client1"
                            CType(f, FenraTo.frmConfig).cbLang.Text = "Eng"
                            CType(f, FenraTo.frmConfig).btnOK.PerformClick()
                        End Sub
                    Dialogs.OpenFromMenu(Of FenraTo.frmConfig)(Function(main) main.Config)
                End Using
                Assert.Equal("/tmp/server1", FenraTo.ServerPath)
                Assert.Equal("Eng", FenraTo.UserLang)
                Using key = SettingsKey()
                    Assert.Equal("/tmp/server1", key.GetValue("Serverpath"))
                    Assert.Equal("/tmp/client1", key.GetValue("Clientpath"))
                    Assert.Equal("Eng", key.GetValue("UserLang"))
                End Using

                Using answers As New Dialogs
                    answers.OtherDialog =
                        Sub(f)
                            f.Controls.Find("ConfigServerPath", True)(0).Text = "/tmp/server2"
                            CType(f, FenraTo.frmConfig).cbLang.Text = "Jap"
                            CType(f, FenraTo.frmConfig).btnCancel.PerformClick()
                        End Sub
                    Dialogs.OpenFromMenu(Of FenraTo.frmConfig)(Function(main) main.Config)
                End Using
                Assert.Equal("/tmp/server1", FenraTo.ServerPath)
                Assert.Equal("Eng", FenraTo.UserLang)
                Using key = SettingsKey()
                    Assert.Equal("/tmp/server1", key.GetValue("Serverpath"))
                    Assert.Equal("Eng", key.GetValue("UserLang"))
                End Using
            End Sub)
    End Sub

    Private Const Base As Integer = &H80018
    Private Const BloodCastle As Integer = &H112E30

    Private Shared Sub PutInteger(ByVal fb() As Byte, ByVal offset As Integer, ByVal value As Integer)
        BitConverter.GetBytes(value).CopyTo(fb, offset)
    End Sub

    ''' <summary>
    ''' Opens the GameServer editor from the main window's menu on ServerPath\GameServer\GameServer.exe.
    ''' </summary>
    Private Shared Function OpenGameServer(ByVal fb() As Byte) As FenraTo.GSEdit
        Dim folder As String = Dialogs.TempFolder()
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "GameServer"))
        IO.File.WriteAllBytes(IO.Path.Combine(folder, "GameServer", "GameServer.exe"), fb)
        FenraTo.ServerPath = folder
        Return Dialogs.OpenFromMenu(Of FenraTo.GSEdit)(Function(main) main.menuGSEdit)
    End Function

    <Fact>
    Public Sub GameServerShowsAndSavesValues()
        Dim fb(BloodCastle + &H100) As Byte
        Dim pattern() As Byte = {&HCD, &H1, &H0, &H0, &H75, &HC, &HC7, &H45, &HF0}
        pattern.CopyTo(fb, Base)
        PutInteger(fb, Base + 9, 1234567)
        For Each offset In {Base - 156787, Base - 120291, Base + 41618, Base + 93564}
            PutInteger(fb, offset, 400)
        Next
        fb(Base - 354395) = 15
        PutInteger(fb, BloodCastle + 8, 13)

        Dim path As String = Nothing
        Using answers As New Dialogs
            Dim editor = OpenGameServer(fb)
            path = IO.Path.Combine(FenraTo.ServerPath, "GameServer", "GameServer.exe")
            Assert.Equal("97d", editor.txtGSVersion.Text)
            Assert.Equal("1234567", editor.txtBless.Text)
            Assert.Equal("400", editor.txtMaxLvl.Text)
            Assert.Equal("15", editor.txtDS1Max.Text)
            Assert.Equal("13", editor.txtMGBC1Min.Text)

            ' A cleared or non-numeric level box is refused, as a level above the max would be.
            Dim shown() As String = {editor.txtBC1Max.Text, editor.txtMGBC6Max.Text}
            editor.txtMGBC6Max.Text = "x" : editor.txtDS1Max.Text = ""
            Assert.False(editor.ValidateChildren())
            editor.txtMGBC6Max.Text = shown(1) : editor.txtBC1Max.Text = ""
            Assert.False(editor.ValidateChildren())
            Assert.Contains("Value Must Not Be Higher Than Max Level", answers.Texts)
            editor.txtBC1Max.Text = shown(0)

            editor.txtBless.Text = "7654321"
            editor.txtDS1Max.Text = "20"
            editor.btnSave.PerformClick()
            Assert.Contains("GameServer Updated", answers.Texts)
            editor.Close()
            editor.Dispose()
        End Using
        Dim saved() As Byte = IO.File.ReadAllBytes(path)
        Assert.Equal(7654321, BitConverter.ToInt32(saved, Base + 9))
        Assert.Equal(20, saved(Base - 354395))
        Assert.Equal(400, BitConverter.ToInt32(saved, Base + 93564))
        Assert.Equal(fb, IO.File.ReadAllBytes(path & ".bak"))
    End Sub

    <Fact>
    Public Sub GameServerWithoutPatternIsRefused()
        Dim fb(4000) As Byte
        Dim errors As New List(Of Exception)
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) errors.Add(e.Exception)
        AddHandler Application.ThreadException, onError
        Using answers As New Dialogs
            Dim editor = OpenGameServer(fb)
            Assert.Contains("GameServer is either Packed or Corrupt", answers.Texts)
            Assert.False(editor.btnSave.Enabled)
            editor.btnReLoad.PerformClick()
            editor.Close()
            editor.Dispose()
        End Using
        RemoveHandler Application.ThreadException, onError
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub GameServerPatternIsFoundAtAnyOffset()
        Dim fb(BloodCastle + &H100) As Byte
        Dim pattern() As Byte = {&HCD, &H1, &H0, &H0, &H75, &HC, &HC7, &H45, &HF0}
        pattern.CopyTo(fb, Base + 3)
        PutInteger(fb, Base + 3 + 9, 1234567)
        Using answers As New Dialogs
            Dim editor = OpenGameServer(fb)
            Assert.Equal("8001B", editor.txtGSVersion.Text)
            Assert.Equal("1234567", editor.txtBless.Text)
            editor.Close()
            editor.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub FixCRCWritesTheChecksumOfTheRest()
        Dim folder As String = Dialogs.TempFolder() & "/"
        Dim data(103) As Byte
        Call New Random(7).NextBytes(data)
        IO.File.WriteAllBytes(folder & "Skill.bmd", data)

        Assert.True(FenraTo.FixCRC(folder, "Skill.bmd"))

        Dim fixedFile() As Byte = IO.File.ReadAllBytes(folder & "Skill.bmd")
        Dim rest(99) As Byte
        Array.Copy(data, rest, 100)
        Assert.Equal(rest, fixedFile.Take(100).ToArray())
        Dim crc As New FenraTo.ValrerelCRC
        Assert.Equal(crc.GetECRCArray("Skill.bmd", rest), fixedFile.Skip(100).ToArray())
        Assert.Equal(BitConverter.ToUInt32(fixedFile, 100).ToString("X8"), crc.GetECRC(folder, "Skill.bmd", rest))
        Assert.NotEqual(crc.GetECRC(folder, "Skill.bmd", rest), crc.GetECRC(folder, "Item.bmd", rest))
    End Sub
End Class
