Partial Public Class GSEdit
    Inherits System.Windows.Forms.Form

#Region "Level and Price Events"

#Region "Validating and TextChanged Events"
    ''' <summary>
    ''' Rejects a level above txtMaxLvl but accepts an equal one: with a max of 400, 400 passes and
    ''' 401 is refused. sender is Object, so .Text is bound late and this compiles only with Option
    ''' Strict Off.
    ''' </summary>
    Private Sub txtMGBC6Max_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC6Max.Validating
        ' Both conversions use VB rounding, so "400.5" becomes 400 and passes. Empty or
        ' non-numeric text in this box is refused; in the max level box it leaves nothing to
        ' compare with.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            ' Empty or non-numeric text also gets this message, even though it is not too high.
            ' For "abc", IsNumeric fails and OrElse stops there, so CType never runs and no
            ' conversion exception can occur.
            MsgBox("Value Must Not Be Higher Than Max Level")
            ' Cancelling keeps focus in this box until the value is brought down. By then
            ' TextChanged has already set hasupdates.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the Max box. The Min value is compared only with txtMaxLvl, never with its
    ''' paired Max box.
    ''' </summary>
    Private Sub txtMGBC6Min_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC6Min.Validating
        ' AndAlso binds tighter than OrElse, so this reads: not numeric, or else (max is numeric
        ' and value > max). If txtMaxLvl shows ERR, the second half is False and any numeric value
        ' passes.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The check has no lower bound. "-5" is numeric and below a max of 400, so it is accepted.
    ''' </summary>
    Private Sub txtMGBC7Max_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC7Max.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' IsNumeric also accepts exponent forms. "1e3" passes that test and CType turns it into 1000,
    ''' which is then refused under a max of 400.
    ''' </summary>
    Private Sub txtMGBC7Min_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMGBC7Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' TextChanged fires for text assigned from code as well as for typing, so filling this box
    ''' from code also sets hasupdates.
    ''' </summary>
    Private Sub txtMGBC1Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC1Max.TextChanged
        ' The flag is set on any edit, even one undone right away. Typing a digit and deleting it
        ' still leaves hasupdates True.
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC2Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC2Max.TextChanged
        ' GSEdit_Load and btnReLoad_Click fill these boxes from code, which fires this handler.
        ' That is why both set hasupdates = False after LoadFormData runs.
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC3Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC3Max.TextChanged
        ' These handlers set the flag to True. In the code shown, it goes back to False only after
        ' a load or reload.
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC4Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC4Max.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC5Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC5Max.TextChanged
        Me.hasupdates = True
    End Sub

    ''' <summary>
    ''' If GetBloodCastle exits early for an unnamed version, it fills none of the MGBC boxes, and
    ''' so this handler is not fired during load.
    ''' </summary>
    Private Sub txtMGBC6Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC6Max.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC7Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC7Max.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC1Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC1Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC2Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC2Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC3Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC3Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC4Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC4Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC5Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC5Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC6Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC6Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtMGBC7Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMGBC7Min.TextChanged
        Me.hasupdates = True
    End Sub

    ''' <summary>
    ''' Same check as the MGBC handlers above, applied to the DS level boxes.
    ''' </summary>
    Private Sub txtDS1Max_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS1Max.Validating
        ' Passing here does not make the value fit the single byte that SetDevilSquare writes. 300
        ' under a max of 400 passes this check, then overflows when it is stored as a Byte.
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The Min box is checked alone. With a max of 400, a DS1 Min of 350 and a Max of 100 both
    ''' pass.
    ''' </summary>
    Private Sub txtDS1Min_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS1Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDS2Max_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS2Max.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDS2Min_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS2Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDS3Max_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS3Max.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    Private Sub txtDS3Min_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS3Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' DS4 has only a Min box here. GetDevilSquare and SetDevilSquare fill and write txtDS4Min at
    ''' baseoffset - 354258, and there is no matching Max.
    ''' </summary>
    Private Sub txtDS4Min_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDS4Min.Validating
        If Not IsNumeric(sender.Text) OrElse IsNumeric(txtMaxLvl.Text) AndAlso CType(sender.Text, Integer) > CInt(txtMaxLvl.Text) Then
            MsgBox("Value Must Not Be Higher Than Max Level")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' GetDevilSquare assigns a Byte to Text, which converts it to a string. That assignment raises
    ''' TextChanged just as typing does.
    ''' </summary>
    Private Sub txtDS1Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS1Max.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDS2Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS2Max.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDS3Max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3Max.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDS1Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS1Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDS2Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS2Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDS3Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS3Min.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDS4Min_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDS4Min.TextChanged
        Me.hasupdates = True
    End Sub

    ''' <summary>
    ''' The rate boxes from here on only mark the settings as changed. No range check is made on
    ''' them here.
    ''' </summary>
    Private Sub txtChaos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChaos.TextChanged
        ' This text is first converted when CInt runs in SetJewelPrices. A value outside the
        ' Integer range, or one that is not a number, is caught there and not here.
        Me.hasupdates = True
    End Sub

    Private Sub txtBless_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBless.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtSoul_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSoul.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtCreation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCreation.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtLife_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLife.TextChanged
        Me.hasupdates = True
    End Sub

    ''' <summary>
    ''' Fruit, Feather and Dino are written by SetExtraItemPrices, each as a 4-byte field at
    ''' baseoffset + 142, + 169 and + 195.
    ''' </summary>
    Private Sub txtFruit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFruit.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtFeather_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFeather.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtDino_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDino.TextChanged
        Me.hasupdates = True
    End Sub
#End Region

    ''' <summary>
    ''' Changing the maximum does not run the Validating handlers again. Event levels accepted
    ''' earlier stay as they are, even if they now exceed the new maximum.
    ''' </summary>
    Private Sub txtMaxLvl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxLvl.TextChanged
        ' When GetMaxLevel writes ERR here, IsNumeric(txtMaxLvl.Text) is False in every Validating
        ' handler. Event levels of any size are then accepted until a number is entered.
        Me.hasupdates = True
    End Sub
#End Region

#Region "Soul Barrier"
    ''' <summary>
    ''' Soul barrier values only set the change flag. Their content is not checked.
    ''' </summary>
    Private Sub txtSBP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSBP.TextChanged
        ' A value such as 300 is accepted here without any message. The 0 to 255 limit applies
        ' only when SetSoulBarrierInfo stores the box as a byte.
        Me.hasupdates = True
    End Sub

    Private Sub txtSBED_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSBED.TextChanged
        Me.hasupdates = True
    End Sub

    ''' <summary>
    ''' txtSBDED maps to baseoffset - 161899, eight bytes before txtSBDBS at - 161891, although
    ''' GetSoulBarrierInfo fills SBDBS first. Each is a separate byte, so the order of reads and
    ''' writes does not change the result.
    ''' </summary>
    Private Sub txtSBDED_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSBDED.TextChanged
        Me.hasupdates = True
    End Sub

    Private Sub txtSBDBS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSBDBS.TextChanged
        Me.hasupdates = True
    End Sub

    ''' <summary>
    ''' txtSBAD maps to baseoffset - 161950, while txtSBP is far below it at - 168065. The fields
    ''' are not laid out in the order their boxes are listed.
    ''' </summary>
    Private Sub txtSBAD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSBAD.TextChanged
        Me.hasupdates = True
    End Sub
#End Region

End Class
