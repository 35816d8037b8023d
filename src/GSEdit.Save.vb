' Copies the values typed into the form back into the byte buffer fb at fixed positions, then
' writes that buffer to filename when the save button is clicked, or on closing if the user
' agrees. Most fields become one byte each at a fixed distance below baseoffset. The level table
' is instead written as four-byte values at an absolute position chosen from two recognised
' baseoffset values. TextChanged handlers raise hasupdates, which the Closing handler reads to
' decide whether to offer a save. Validating handlers keep level boxes numeric and no higher than
' the max level box before focus can leave them.
Imports System.Math
Partial Public Class GSEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the level ranges as a block of 28 four-byte values, 112 bytes in all, starting at one
    ''' absolute offset. The start is not computed from baseoffset. For &amp;H7F418 it is
    ''' &amp;HBD030, and for &amp;H80018 it is &amp;H112E30, so the two bases sit &amp;HC00 apart
    ''' while the two tables sit &amp;H55E00 apart.
    ''' </summary>
    Private Sub SetBloodCastle()
        Dim offset As Integer
        ' Only these two baseoffset values are recognised; the Case Else branch below decides what
        ' happens for any other buffer.
        Select Case baseoffset
            Case &H7F418
                offset = &HBD030
            Case &H80018
                offset = &H112E30
            Case Else
                ' For an unrecognised baseoffset nothing is written here and the table keeps the
                ' bytes it was loaded with. The single-byte setters below still write at their
                ' relative distances.
                Exit Sub
        End Select
        ' The four-element allocation is replaced by the array each CVTIntegerToByte call returns.
        ' Every block copies indexes 0 to 3, so each returned array must hold at least four bytes.
        Dim tempVal(3) As Byte
        ' Each level takes 16 bytes in a fixed order: normal min, normal max, MG min, MG max, four
        ' bytes each. Level n therefore starts at offset + 16 * (n - 1), for example level 3 at
        ' offset + 32.
        tempVal = CommonFunctions.CVTIntegerToByte(txtBC1Min.Text)
        ' Bytes go into fb in the order CVTIntegerToByte returns them, index 0 at the lowest
        ' address, so the stored byte order is whatever that function produces.
        fb(offset) = tempVal(0)
        fb(offset + 1) = tempVal(1)
        fb(offset + 2) = tempVal(2)
        fb(offset + 3) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC1Max.Text)
        fb(offset + 4) = tempVal(0)
        fb(offset + 5) = tempVal(1)
        fb(offset + 6) = tempVal(2)
        fb(offset + 7) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC1Min.Text)
        fb(offset + 8) = tempVal(0)
        fb(offset + 9) = tempVal(1)
        fb(offset + 10) = tempVal(2)
        fb(offset + 11) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC1Max.Text)
        fb(offset + 12) = tempVal(0)
        fb(offset + 13) = tempVal(1)
        fb(offset + 14) = tempVal(2)
        fb(offset + 15) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC2Min.Text)
        fb(offset + 16) = tempVal(0)
        fb(offset + 17) = tempVal(1)
        fb(offset + 18) = tempVal(2)
        fb(offset + 19) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC2Max.Text)
        fb(offset + 20) = tempVal(0)
        fb(offset + 21) = tempVal(1)
        fb(offset + 22) = tempVal(2)
        fb(offset + 23) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC2Min.Text)
        fb(offset + 24) = tempVal(0)
        fb(offset + 25) = tempVal(1)
        fb(offset + 26) = tempVal(2)
        fb(offset + 27) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC2Max.Text)
        fb(offset + 28) = tempVal(0)
        fb(offset + 29) = tempVal(1)
        fb(offset + 30) = tempVal(2)
        fb(offset + 31) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC3Min.Text)
        fb(offset + 32) = tempVal(0)
        fb(offset + 33) = tempVal(1)
        fb(offset + 34) = tempVal(2)
        fb(offset + 35) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC3Max.Text)
        fb(offset + 36) = tempVal(0)
        fb(offset + 37) = tempVal(1)
        fb(offset + 38) = tempVal(2)
        fb(offset + 39) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC3Min.Text)
        fb(offset + 40) = tempVal(0)
        fb(offset + 41) = tempVal(1)
        fb(offset + 42) = tempVal(2)
        fb(offset + 43) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC3Max.Text)
        fb(offset + 44) = tempVal(0)
        fb(offset + 45) = tempVal(1)
        fb(offset + 46) = tempVal(2)
        fb(offset + 47) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC4Min.Text)
        fb(offset + 48) = tempVal(0)
        fb(offset + 49) = tempVal(1)
        fb(offset + 50) = tempVal(2)
        fb(offset + 51) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC4Max.Text)
        fb(offset + 52) = tempVal(0)
        fb(offset + 53) = tempVal(1)
        fb(offset + 54) = tempVal(2)
        fb(offset + 55) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC4Min.Text)
        fb(offset + 56) = tempVal(0)
        fb(offset + 57) = tempVal(1)
        fb(offset + 58) = tempVal(2)
        fb(offset + 59) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC4Max.Text)
        fb(offset + 60) = tempVal(0)
        fb(offset + 61) = tempVal(1)
        fb(offset + 62) = tempVal(2)
        fb(offset + 63) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC5Min.Text)
        fb(offset + 64) = tempVal(0)
        fb(offset + 65) = tempVal(1)
        fb(offset + 66) = tempVal(2)
        fb(offset + 67) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC5Max.Text)
        fb(offset + 68) = tempVal(0)
        fb(offset + 69) = tempVal(1)
        fb(offset + 70) = tempVal(2)
        fb(offset + 71) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC5Min.Text)
        fb(offset + 72) = tempVal(0)
        fb(offset + 73) = tempVal(1)
        fb(offset + 74) = tempVal(2)
        fb(offset + 75) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC5Max.Text)
        fb(offset + 76) = tempVal(0)
        fb(offset + 77) = tempVal(1)
        fb(offset + 78) = tempVal(2)
        fb(offset + 79) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC6Min.Text)
        fb(offset + 80) = tempVal(0)
        fb(offset + 81) = tempVal(1)
        fb(offset + 82) = tempVal(2)
        fb(offset + 83) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC6Max.Text)
        fb(offset + 84) = tempVal(0)
        fb(offset + 85) = tempVal(1)
        fb(offset + 86) = tempVal(2)
        fb(offset + 87) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC6Min.Text)
        fb(offset + 88) = tempVal(0)
        fb(offset + 89) = tempVal(1)
        fb(offset + 90) = tempVal(2)
        fb(offset + 91) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC6Max.Text)
        fb(offset + 92) = tempVal(0)
        fb(offset + 93) = tempVal(1)
        fb(offset + 94) = tempVal(2)
        fb(offset + 95) = tempVal(3)

        ' Level 7 is the last one: it starts at offset + 96 and its MG max ends at offset + 111,
        ' the final byte this method touches.
        tempVal = CommonFunctions.CVTIntegerToByte(txtBC7Min.Text)
        fb(offset + 96) = tempVal(0)
        fb(offset + 97) = tempVal(1)
        fb(offset + 98) = tempVal(2)
        fb(offset + 99) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtBC7Max.Text)
        fb(offset + 100) = tempVal(0)
        fb(offset + 101) = tempVal(1)
        fb(offset + 102) = tempVal(2)
        fb(offset + 103) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC7Min.Text)
        fb(offset + 104) = tempVal(0)
        fb(offset + 105) = tempVal(1)
        fb(offset + 106) = tempVal(2)
        fb(offset + 107) = tempVal(3)

        tempVal = CommonFunctions.CVTIntegerToByte(txtMGBC7Max.Text)
        fb(offset + 108) = tempVal(0)
        fb(offset + 109) = tempVal(1)
        fb(offset + 110) = tempVal(2)
        fb(offset + 111) = tempVal(3)
    End Sub

    ''' <summary>
    ''' Each box becomes one byte at a fixed distance below baseoffset. Val reads the leading number
    ''' of the text and gives 0 for empty or non-numeric text, so "12abc" stores 12. CByte rounds
    ''' half to even ("2.5" gives 2) and throws OverflowException outside 0 to 255, which ends the
    ''' save before the file is written. With baseoffset &amp;H7F418 (521240), the first byte lands
    ''' at 521240 - 120074 = 401166.
    ''' </summary>
    Private Sub SetLevelPts()
        fb(baseoffset - 120074) = CByte(Val(txtKWElvl.Text))
        fb(baseoffset - 120097) = CByte(Val(txtMDlvl.Text))
    End Sub

    ''' <summary>
    ''' Same one-byte, Val then CByte conversion as the level points. The first three positions lie
    ''' within a few kilobytes below baseoffset, and the last four lie around 220000 bytes below it.
    ''' </summary>
    Private Sub SetRateInfo()
        fb(baseoffset - 24492) = CByte(Val(txtSRSoul.Text))
        fb(baseoffset - 24715) = CByte(Val(txtSRSoulL.Text))
        fb(baseoffset - 22941) = CByte(Val(txtSRLife.Text))

        ' These four distances are not evenly spaced: 10 and 11 are 15 bytes apart, and the two
        ' wing values are 12 bytes apart, so each position is its own constant rather than a step
        ' through a table.
        fb(baseoffset - 224683) = CByte(Val(txtCM10.Text))
        fb(baseoffset - 224668) = CByte(Val(txtCM11.Text))
        fb(baseoffset - 220574) = CByte(Val(txtCMWing1.Text))
        fb(baseoffset - 220562) = CByte(Val(txtCMWing2.Text))
    End Sub
    ''' <summary>
    ''' Seven single bytes, the deepest at 360929 below baseoffset. baseoffset must therefore be at
    ''' least 360929, or that index goes negative and the assignment throws. The three HP positions
    ''' are 41 bytes apart, and the three MP positions are 63 bytes apart.
    ''' </summary>
    Private Sub SetRegenInfo()
        fb(baseoffset - 360929) = CByte(Val(txtApple.Text))
        fb(baseoffset - 360888) = CByte(Val(txtHPsmall.Text))
        fb(baseoffset - 360847) = CByte(Val(txtHPmed.Text))
        fb(baseoffset - 360806) = CByte(Val(txtHPlarge.Text))
        fb(baseoffset - 360464) = CByte(Val(txtMPsmall.Text))
        fb(baseoffset - 360401) = CByte(Val(txtMPmed.Text))
        fb(baseoffset - 360338) = CByte(Val(txtMPlarge.Text))
    End Sub

#Region "Event Procs - Private"

    ''' <summary>
    ''' When the button's CausesValidation is left on, WinForms runs the focused box's Validating
    ''' handler before this Click. A box that refuses its value then keeps focus, and the click does
    ''' not run.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' SetFormData must run first so that fb holds the current box contents before the whole
        ' buffer is written out.
        SetFormData()
        ' WriteLFile's Boolean result only decides whether the confirmation appears. A False
        ' result gives no message here.
        If CommonFunctions.WriteLFile(filename, fb) Then
            MsgBox("GameServer Updated")
        End If
    End Sub
    ''' <summary>
    ''' Offers a save on close when hasupdates is set and saving is enabled. This handler never sets
    ''' e.Cancel, so the form closes whether the user saves, declines, or the write fails.
    ''' </summary>
    Private Sub GSEdit_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' hasupdates is raised by any TextChanged handler in this class. A disabled save button
        ' suppresses the prompt even when edits exist.
        If hasupdates = True And btnSave.Enabled = True Then
            ' The same SetFormData-then-WriteLFile sequence as the save button runs only when
            ' PromptToSave returns True. Any other answer closes the form without touching the
            ' file.
            If CommonFunctions.PromptToSave() = True Then
                SetFormData()
                If CommonFunctions.WriteLFile(filename, fb) Then
                    MsgBox("GameServer Updated")
                End If
            End If
        End If
    End Sub

#End Region
#Region "  Validating Events  "
    Private Sub txtBC1Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC1Max.Validating
        ' A box left empty or not numeric, for example after the user clears it, is refused; a
        ' max level box without a number checks nothing else. The max level is read fresh at each
        ' check, so lowering it later does not re-check values already accepted. A value equal to
        ' the max level passes.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC1Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC1Min.Validating
        ' AndAlso binds tighter than OrElse, so the test reads: not numeric, or (max is numeric
        ' and value > max). With a max of 400, "401" is refused, "400" and "12" pass, and "abc" is
        ' refused whatever the max holds.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC2Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC2Max.Validating
        ' CInt rounds half to even before comparing, so with a max of 10 the text "10.5" becomes
        ' 10 and passes, while "11.5" becomes 12 and is refused.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC2Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC2Min.Validating
        ' Setting e.Cancel keeps focus in this box until its text passes the same test, so the
        ' user cannot tab away from a refused value.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC3Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC3Max.Validating
        ' IsNumeric and CInt both follow the current culture's number format, so the decimal
        ' separator accepted here depends on the machine's settings.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC3Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC3Min.Validating
        ' Only the upper bound is checked. A negative number or a min above its matching max
        ' passes this test.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC4Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC4Max.Validating
        ' The comparison is against txtMaxLvl.Text as it is at this moment; changing the max box
        ' does not revisit boxes already accepted.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC4Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC4Min.Validating
        ' The message text mentions only the max level, but the same message also appears for
        ' non-numeric input, because both cases share one If.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC5Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC5Max.Validating
        ' This box is written by SetBloodCastle into the level 5 normal-range slots. It is checked
        ' independently of the level 5 MG boxes.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC5Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC5Min.Validating
        ' Same rule as the other level boxes: numeric, and no higher than txtMaxLvl when that box
        ' holds a number.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC6Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC6Max.Validating
        ' Level 6 values land at offset + 80 through offset + 87 in the block SetBloodCastle
        ' writes.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC6Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC6Min.Validating
        ' A refused value shows the message box before focus returns, so each refused attempt
        ' produces one dialog.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC7Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC7Max.Validating
        ' Level 7 is the last level in the table, at offset + 96 and up.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtBC7Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBC7Min.Validating
        ' An empty txtMaxLvl skips the upper check entirely, so any number passes while that box
        ' is blank.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
#End Region
#Region "TextChanged Events"
    ''' <summary>
    ''' TextChanged also fires when code assigns Text, so filling the boxes from code raises
    ''' hasupdates as well as typing does. This code never clears the flag.
    ''' </summary>
    Private Sub txtBC1Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC1Max.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC2Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC2Max.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC3Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC3Max.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC4Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC4Max.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC5Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC5Max.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC6Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC6Max.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC7Max_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC7Max.TextChanged
        hasupdates = True
    End Sub
    ''' <summary>
    ''' Each min box raises the same shared flag as the max boxes. Closing cannot tell which field
    ''' changed, only that one did.
    ''' </summary>
    Private Sub txtBC1Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC1Min.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC2Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC2Min.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC3Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC3Min.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC4Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC4Min.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC5Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC5Min.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC6Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC6Min.TextChanged
        hasupdates = True
    End Sub
    Private Sub txtBC7Min_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBC7Min.TextChanged
        hasupdates = True
    End Sub
#End Region
#Region "  Validating Events  "
    ''' <summary>
    ''' The MG boxes follow the normal-range rule exactly: numeric, and no higher than the max level
    ''' box when that box is numeric.
    ''' </summary>
    Private Sub txtMGBC1Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC1Max.Validating
        ' MG values occupy the third and fourth slots of each level's 16 bytes, for example level
        ' 1 MG max at offset + 12.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC1Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC1Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC2Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC2Max.Validating
        ' A refused MG value keeps focus in its box, just as the normal-range boxes do.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC2Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC2Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC3Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC3Max.Validating
        ' Level 3 MG values land at offset + 40 and offset + 44 when SetBloodCastle writes the
        ' table.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC3Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC3Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC4Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC4Max.Validating
        ' The check sees only this box's text, not the matching MG min or max.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC4Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC4Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC5Max_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC5Max.Validating
        ' Level 5 MG max is written at offset + 76 through offset + 79.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
    Private Sub txtMGBC5Min_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC5Min.Validating
        ' Same combined test: "abc" is refused, and with a max of 400, "399" passes.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CInt(sender.Text) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub
#End Region

End Class
