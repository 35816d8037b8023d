' Loads the client executable into the shared byte buffer fb, fills the form from it, and writes
' the edited values back into fb and then to disk. btnLoad_Click reads the file and gets every
' offset from the loadmain dialog. It then picks a layout in is1x and calls the Get routines. Save
' and close both run DataUnload, which repeats the same layout choice with the Set routines before
' WriteLFile writes the whole buffer. Load has to run before save, because fb and all offsets are
' set only there. The hasupdates flag, set by the TextChanged handlers and cleared after load and
' save, decides whether closing prompts.
Partial Public Class ClientSerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the five jewel text boxes into fb as 4-byte groups, 17 bytes apart from
    ''' jeweloffset102: bytes 0-3, 17-20, 34-37, 51-54 and 68-71. For example, jeweloffset102 = 1000
    ''' puts Soul at 1017..1020 and Life at 1068..1071. It returns without writing when the offset
    ''' is zero, so the bytes at the start of the file are never touched in that case.
    ''' </summary>
    Private Sub SetJewelPrices102()

        If jeweloffset102 = 0 Then Return
        ' The array declared here is replaced by the result of each CVTIntegerToByte call, and
        ' indices 0 to 3 are read from it, so that result must have at least four elements; b(0)
        ' always goes to the lowest address of its group.
        Dim b(3) As Byte
        b = CVTIntegerToByte(txtBless.Text)
        fb(jeweloffset102) = b(0)
        fb(jeweloffset102 + 1) = b(1)
        fb(jeweloffset102 + 2) = b(2)
        fb(jeweloffset102 + 3) = b(3)
        b = CVTIntegerToByte(txtSoul.Text)
        Me.fb(jeweloffset102 + 17) = b(0)
        fb(jeweloffset102 + 18) = b(1)
        fb(jeweloffset102 + 19) = b(2)
        fb(jeweloffset102 + 20) = b(3)
        b = CVTIntegerToByte(txtChaos.Text)
        fb(jeweloffset102 + 34) = b(0)
        fb(jeweloffset102 + 35) = b(1)
        fb(jeweloffset102 + 36) = b(2)
        fb(jeweloffset102 + 37) = b(3)
        b = CVTIntegerToByte(txtCreation.Text)
        fb(jeweloffset102 + 51) = b(0)
        fb(jeweloffset102 + 52) = b(1)
        fb(jeweloffset102 + 53) = b(2)
        fb(jeweloffset102 + 54) = b(3)
        b = CVTIntegerToByte(txtLife.Text)
        fb(jeweloffset102 + 68) = b(0)
        fb(jeweloffset102 + 69) = b(1)
        fb(jeweloffset102 + 70) = b(2)
        fb(jeweloffset102 + 71) = b(3)
    End Sub

    ''' <summary>
    ''' Every Get routine below reads fb at the offsets returned by the dialog, so the file read and
    ''' the dialog must both finish before any field is filled.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mainfile As String = ClientPath & "\Main.exe"
        If ClientTestVersion = 1 Then
            mainfile = ClientPath & "\Maintest.exe"
        End If
        ' Replaces the whole buffer, so any edits not yet saved from an earlier load are dropped.
        fb = ReadLFile(mainfile)
        Dim offsetdlg As New loadmain
        offsetdlg.ShowDialog()
        ' The offsets are copied out of the dialog before Dispose, because later loads and
        ' DataUnload read only these form fields.
        serialoffset = offsetdlg.serialoffset
        baseoffset = offsetdlg.baseoffset
        jeweloffset = offsetdlg.jeweloffset
        jeweloffset102 = offsetdlg.jeweloffset102
        connectoffset = offsetdlg.connectoffset
        offsetdlg.Dispose()

        txtClientSerial.Text = GetSerial()
        txtVersion.Text = GetVersion()
        ' The jewel offset range picks the layout. A value from 1 to 1048575 selects the non-1x
        ' layout, with BC at base+80 and CC at base+192. Zero or anything from 1048576 up selects
        ' 1x, with BC at base+112 and CC at base+224. DS sits at base+16 in both. For example,
        ' jeweloffset = 500000 gives is1x False, and 0 gives True.
        If jeweloffset < 1048576 And jeweloffset > 0 Then
            is1x = False
            GetDSInfo(baseoffset + 16)
            GetBCInfo(baseoffset + 80)
            GetCCInfo(baseoffset + 192)

            ' In this layout the fifth and sixth DS and MGDS min/max boxes are disabled, so they
            ' can't be edited.
            txtDS5Min.Enabled = False
            txtDS6Min.Enabled = False
            txtDS5Max.Enabled = False
            txtDS6Max.Enabled = False
            txtMGDS5Min.Enabled = False
            txtMGDS6Min.Enabled = False
            txtMGDS5Max.Enabled = False
            txtMGDS6Max.Enabled = False
            GetJewelInfo()
        Else
            is1x = True
            GetDSInfo(baseoffset + 16)
            GetBCInfo(baseoffset + 112)
            GetCCInfo(baseoffset + 224)

            GetJewelInfo()

            ' With no jewel offset, jewel prices come from jeweloffset102, and the server address,
            ' port and window option come from connectoffset. DataUnload takes the same branch
            ' when saving.
            If jeweloffset = 0 Then ' no jewel offset
                GetJewelInfo102()
                Get102Data()

            End If
        End If
        Cursor.Current = Cursors.Default
        ' Filling the text boxes raised the TextChanged handlers below, and each of them sets the
        ' flag. Clearing it last means only edits made after loading cause the close prompt.
        hasupdates = False
    End Sub

    ''' <summary>
    ''' Each handler from here on marks pending changes for ClientSerial_Closing. They cover only
    ''' the BC, MGBC, CC, MGCC, DS and MGDS min/max boxes.
    ''' </summary>
    Private Sub txtBC1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC1Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC1Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC2Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC2Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC3Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC3Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC4Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC4Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC5Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC5Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC6Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC6Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC7Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC7Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtBC7Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC7Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC1Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC1Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC2Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC2Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC3Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC3Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC4Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC4Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC5Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC5Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC6Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC6Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC7Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC7Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGBC7Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGBC7Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC1Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC1Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC2Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC2Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC3Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC3Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC4Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC4Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC5Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC5Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC6Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtCC6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCC6Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC1Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC1Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC2Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC2Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC3Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC3Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC4Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC4Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC5Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC5Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC6Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGCC6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGCC6Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS1Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS1Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS2Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS2Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS3Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS3Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS4Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS4Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS5Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS5Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS6Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtDS6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDS6Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS1Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS1Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS2Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS2Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS3Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS3Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS4Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS4Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS5Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS5Max.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS6Min.TextChanged
        hasupdates = True
    End Sub

    Private Sub txtMGDS6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMGDS6Max.TextChanged
        hasupdates = True
    End Sub

    ''' <summary>
    ''' Picks the same file as btnLoad_Click, copies the form values into fb, and writes the whole
    ''' buffer back. Without a prior load, fb and the offsets have no loaded values.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Cursor.Current = Cursors.WaitCursor
        Dim mainfile As String = ClientPath & "\Main.exe"
        If ClientTestVersion = 1 Then
            mainfile = ClientPath & "\Maintest.exe"
        End If
        ' Must come before WriteLFile; in the other order the file would get the bytes as they
        ' were loaded, without the form's edits.
        DataUnload()
        WriteLFile(mainfile, fb)
        MsgBox("Client(Main) Updated")

        Cursor.Current = Cursors.Default
        ' Cleared so that closing right after a save does not prompt again.
        hasupdates = False
    End Sub

    ''' <summary>
    ''' Saves only when there are marked edits and PromptToSave returns True, using the same steps
    ''' as btnSave_Click. The close is never cancelled, so declining the prompt closes without
    ''' writing.
    ''' </summary>
    Private Sub ClientSerial_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If hasupdates Then
            If PromptToSave() Then
                Cursor.Current = Cursors.WaitCursor
                Dim mainfile As String = ClientPath & "\Main.exe"
                If ClientTestVersion = 1 Then
                    mainfile = ClientPath & "\Maintest.exe"
                End If
                DataUnload()
                WriteLFile(mainfile, fb)
                MsgBox("Client(Main) Updated")

                Cursor.Current = Cursors.Default
                hasupdates = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the layout branching in btnLoad_Click, using the is1x value set at load time. The
    ''' base offsets +16/+112/+224 and +16/+80/+192 must match the ones used when reading, or values
    ''' land in the wrong bytes.
    ''' </summary>
    Private Sub DataUnload()

        If is1x Then
            SetDSInfo(baseoffset + 16)
            SetBCInfo(baseoffset + 112)
            SetCCInfo(baseoffset + 224)
            ' A zero jewel offset in the 1x layout means the values came from GetJewelInfo102 and
            ' Get102Data, so their Set counterparts write them back.
            If jeweloffset <> 0 Then
                SetJewelPrices()
            Else
                SetJewelPrices102()
                Set102Data()
            End If
        Else
            SetDSInfo(baseoffset + 16)
            SetBCInfo(baseoffset + 80)
            SetCCInfo(baseoffset + 192)
            SetJewelPrices()
        End If

    End Sub

    ''' <summary>
    ''' Shows the connection fields and fills them from fb. The address is the 50 bytes from
    ''' connectoffset. The port is the 4 bytes at connectoffset+59108. The window option is a
    ''' two-byte pair at the fixed position 757880, which does not depend on any dialog offset. For
    ''' example, connectoffset = 100000 puts the port at bytes 159108..159111.
    ''' </summary>
    Private Sub Get102Data()

        Dim i As Integer
        Dim str As String
        Dim connect As Integer = connectoffset
        Dim port As Integer = connect + 59108
        Dim options As Integer = 757880
        txtAddress.Enabled = True
        txtPort.Enabled = True
        cbWindow.Enabled = True
        cbFullscreen.Enabled = True
        Label58.Enabled = True
        Label59.Enabled = True
        ' The inclusive bounds cover 50 bytes. Zero padding bytes become Chr(0) characters inside
        ' the address text.
        For i = connect To connect + 49
            str += Chr(fb(i))
        Next
        txtAddress.Text = str
        txtPort.Text = CVTByteToInteger(fb(port), fb(port + 1), fb(port + 2), fb(port + 3))
        ' One pair value checks the window box and another checks the fullscreen box. A pair
        ' matching neither leaves both unchecked if nothing else changes them.
        Dim str1 As String = Chr(fb(options)) & Chr(fb(options + 1))
        If str1 = Chr(207) & Chr(2) Then
            ' Each assignment to Checked raises the CheckStateChanged handlers at the end of this
            ' class, which set the other box to the opposite state. The tests below therefore see
            ' the state after those handlers have run.
            cbWindow.Checked = True
        Else
            cbWindow.Checked = False
        End If
        If str1 = Chr(0) & Chr(128) Then
            cbFullscreen.Checked = True
        Else
            cbFullscreen.Checked = False
        End If
        ' Both boxes are disabled when neither pattern was found. Because neither is checked then,
        ' Set102Data leaves the two option bytes as they are.
        If cbWindow.Checked = False And cbFullscreen.Checked = False Then
            cbWindow.Enabled = False
            cbFullscreen.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Writes the connection fields back into fb at the same offsets Get102Data reads. The port
    ''' goes in as 4 bytes, b(0) first. The address goes in one character code per byte.
    ''' </summary>
    Private Sub Set102Data()

        Dim b(3) As Byte
        Dim i As Integer
        Dim connect As Integer = connectoffset
        Dim port As Integer = connect + 59108
        Dim options As Integer = 757880
        b = CVTIntegerToByte(txtPort.Text)
        fb(port) = b(0)
        fb(port + 1) = b(1)
        fb(port + 2) = b(2)
        fb(port + 3) = b(3)
        ' Covers bytes connect to connect+48. Positions past the end of the text are zero-filled,
        ' so a shorter address leaves no leftover characters: "abc" fills bytes 0-2 and zeroes 3
        ' to 48. Text longer than 49 characters is cut.
        For i = 1 To 49
            If i <= Len(txtAddress.Text) Then
                fb(connect + (i - 1)) = Asc(Mid(txtAddress.Text, i, 1))
            Else
                fb(connect + (i - 1)) = 0
            End If
        Next
        ' The fullscreen check runs second, so its bytes would win if both boxes were checked.
        ' With neither checked, the option bytes stay as loaded.
        If cbWindow.Checked = True Then
            fb(options) = 207
            fb(options + 1) = 2
        End If
        If cbFullscreen.Checked = True Then
            fb(options) = 0
            fb(options + 1) = 128
        End If

    End Sub

    ''' <summary>
    ''' Shows the cofee form as a modal dialog and disposes it once it closes.
    ''' </summary>
    Private Sub lblCoffee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCoffee.Click
        Dim infoform As New cofee
        infoform.ShowDialog()
        infoform.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps the two boxes opposite. Setting the other box raises its handler, which sets this box
    ''' to the value it already has, so no further event is raised and the chain stops.
    ''' </summary>
    Private Sub cbWindow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbWindow.CheckStateChanged
        If cbWindow.Checked = False Then
            cbFullscreen.Checked = True
        Else
            cbFullscreen.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the cbWindow handler. When fullscreen is cleared, the window box is checked, and
    ''' the reverse.
    ''' </summary>
    Private Sub cbFullscreen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFullscreen.CheckStateChanged
        If cbFullscreen.Checked = False Then
            cbWindow.Checked = True
        Else
            cbWindow.Checked = False
        End If
    End Sub
End Class
