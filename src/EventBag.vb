''' <summary>
''' Edits the event item bag files. The localized item list is read once into SRItemData and fills
''' the item combo box, and one bag file at a time is loaded into a fixed 256-slot SRShopData array.
''' Choosing a record copies that slot into the controls. Each control's change handler writes back
''' into the slot at csRecord.Value - 1 and raises UpdateFlg. SaveShop writes the slots out as text
''' lines to the file of currentshop, the bag they were loaded from, even after csStore already
''' shows another number.
''' </summary>
Public Class EventBag
    ''' <summary>
    ''' Set first thing on load, so csRecord_ValueChanged already fills the controls during the
    ''' first LoadShop.
    ''' </summary>
    Private LoadFlg As Boolean = False
    ''' <summary>
    ''' Raised by each edit handler and cleared after a load or save; it decides whether switching
    ''' bags or closing offers to save.
    ''' </summary>
    Private UpdateFlg As Boolean = False

    Private SRItemData() As SMitem
    Private SRShopData() As SShop
    Private currentshop As Integer

    Private Sub EventBag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFlg = True
        ' If UserLang is "EN", the file read is item(en).txt inside the folder en.
        Dim FILE_NAME As String = ServerPath & "\" & SDATA & "\" & SLANG & "\" & LCase(UserLang) & "\item(" & LCase(UserLang) & ").txt"
        Dim Line() As String = ReadTXTFile(FILE_NAME)

        SRItemData = ParseServerMItem(Line)

        LoadCBItem()
        LoadShop(1)
    End Sub

    Private Function LoadShop(ByVal shop As Integer)
        Dim csub As String
        If shop = 1 Then
            csub = ""
        Else
            csub = shop.ToString
        End If

        ' Bag 1 maps to eventitembag.txt and any other number n to eventitembagn.txt, so bag 3
        ' reads eventitembag3.txt.
        Dim FILE_NAME As String = ServerPath & "\" & SDATA & "\eventitembag" & csub & ".txt"
        Dim Line() As String = ReadTXTFile(FILE_NAME)

        currentshop = shop
        SRShopData = ParseServerShop(Line)

        Dim curcount As Integer = UBound(SRShopData)
        ' The bag always ends with 256 slots. Extra parsed entries are cut off, and if the file
        ' gave 10 entries (UBound 9), slots 10 to 255 are marked empty with Type and Num -1.
        ReDim Preserve SRShopData(255)

        If curcount < 255 Then
            For y As Integer = curcount + 1 To 255
                SRShopData(y).Type = -1
                SRShopData(y).Num = -1
            Next
        End If

        ' csRecord is set to 1 before the track bars because their handlers write into slot
        ' csRecord.Value - 1, so slot 0 of the new bag gets back its own values.
        csStore.Value = shop
        csRecord.Value = 1
        cbItems.Text = GetLookupName(SRShopData(0).Type, SRShopData(0).Num)
        tbDurability.Value = SRShopData(0).Dur
        txtDUR.Text = SRShopData(0).Dur.ToString
        tbLevel.Value = SRShopData(0).Level
        txtLevel.Text = SRShopData(0).Level.ToString
        tbOptions.Value = SRShopData(0).Options
        txtOption.Text = SRShopData(0).Options.ToString

        chSkill.Checked = (SRShopData(0).Skill <> 0)
        chLuck.Checked = (SRShopData(0).Luck <> 0)

        ' The assignments above fire the edit handlers, which raise UpdateFlg, so it is reset to
        ' mark the fresh bag as unchanged.
        UpdateFlg = False

    End Function

    Private Function SaveShop(ByVal shop As Integer)
        Dim csub As String
        If shop = 1 Then
            csub = ""
        Else
            csub = shop.ToString
        End If

        Dim FILE_NAME As String = ServerPath & "\" & SDATA & "\eventitembag" & csub & ".txt"
        Dim Line(255) As String

        For X As Integer = 0 To 255
            ' The check boxes store CInt(True), which is -1, so any nonzero flag is written as 1.
            If SRShopData(X).Luck <> 0 Then SRShopData(X).Luck = 1
            If SRShopData(X).Skill <> 0 Then SRShopData(X).Skill = 1
            If SRShopData(X).Type > -1 Then
                ' Each used slot becomes "Type Num Level Dur Luck Skill Options // name". Empty
                ' slots become Nothing.
                Line(X) = SRShopData(X).Type.ToString & " " & SRShopData(X).Num.ToString & " " & _
                    SRShopData(X).Level.ToString & " " & SRShopData(X).Dur.ToString & " " & _
                    SRShopData(X).Luck.ToString & " " & SRShopData(X).Skill.ToString & " " & SRShopData(X).Options.ToString & " // " & _
                    GetLookupName(SRShopData(X).Type, SRShopData(X).Num)
            Else
                Line(X) = Nothing
            End If
        Next

        WriteTXTFile(FILE_NAME, Line)
        UpdateFlg = False
    End Function

    Private Function GetLookupName(ByVal Type As Integer, ByVal Num As Integer)
        ' A linear scan returns the first item whose Category and ItemID both match. Otherwise
        ' "NOT FOUND" is returned, and the combo box shows that text.
        For X As Integer = 0 To UBound(SRItemData)
            If SRItemData(X).Category = Type And _
               SRItemData(X).ItemID = Num Then
                Name = SRItemData(X).Name
                Return Name
            End If
        Next

        Return "NOT FOUND"
    End Function

    Private Function GetLookupInfo(ByVal Name As String) As System.Array

        Dim info(1) As Integer
        ' No match leaves -1, -1, which marks the slot empty.
        info(0) = -1 : info(1) = -1

        ' The first item with exactly this name wins, so duplicate names resolve to the earliest
        ' entry.
        For X As Integer = 0 To UBound(SRItemData)
            If SRItemData(X).Name = Name Then
                info(0) = SRItemData(X).Category
                info(1) = SRItemData(X).ItemID
                Return info
            End If
        Next

        Return info
    End Function

    Private Sub LoadCBItem()

        For X As Integer = 0 To UBound(SRItemData)
            ' A blank name is replaced with spaces, so every item still adds one combo entry.
            If SRItemData(X).Name = vbNullString Then
                SRItemData(X).Name = "        "
            End If
            cbItems.Items.Add(SRItemData(X).Name)
        Next

    End Sub

    Private Sub csRecord_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles csRecord.ValueChanged

        If Not LoadFlg Then Exit Sub

        Dim rcd As Integer = csRecord.Value
        ' Filling the controls fires the edit handlers, which raise UpdateFlg. Restoring the saved
        ' value keeps browsing from counting as an edit. Record 1 is slot 0.
        Dim savedupdateflg As Boolean = UpdateFlg

        cbItems.Text = GetLookupName(SRShopData(rcd - 1).Type, SRShopData(rcd - 1).Num)
        tbDurability.Value = SRShopData(rcd - 1).Dur
        txtDUR.Text = SRShopData(rcd - 1).Dur.ToString
        tbLevel.Value = SRShopData(rcd - 1).Level
        txtLevel.Text = SRShopData(rcd - 1).Level.ToString
        tbOptions.Value = SRShopData(rcd - 1).Options
        txtOption.Text = SRShopData(rcd - 1).Options.ToString
        chSkill.Checked = (SRShopData(rcd - 1).Skill <> 0)
        chLuck.Checked = (SRShopData(rcd - 1).Luck <> 0)

        UpdateFlg = savedupdateflg

    End Sub

    Private Sub tbDurability_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDurability.ValueChanged
        ' Records count from 1, so record n edits slot n - 1.
        SRShopData(csRecord.Value - 1).Dur = tbDurability.Value
        txtDUR.Text = tbDurability.Value.ToString
        UpdateFlg = True
    End Sub

    Private Sub tbLevel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLevel.ValueChanged
        SRShopData(csRecord.Value - 1).Level = tbLevel.Value
        txtLevel.Text = tbLevel.Value.ToString
        UpdateFlg = True
    End Sub

    Private Sub tbOptions_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOptions.ValueChanged
        SRShopData(csRecord.Value - 1).Options = tbOptions.Value
        txtOption.Text = tbOptions.Value.ToString
        UpdateFlg = True
    End Sub

    Private Sub chLuck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chLuck.CheckedChanged
        ' A checked box stores -1, which SaveShop turns into 1.
        SRShopData(csRecord.Value - 1).Luck = CInt(chLuck.Checked)
        UpdateFlg = True
    End Sub

    Private Sub chSkill_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chSkill.CheckedChanged
        SRShopData(csRecord.Value - 1).Skill = CInt(chSkill.Checked)
        UpdateFlg = True
    End Sub

    Private Sub cbItems_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbItems.SelectedValueChanged
        ' The slot's own name, as shown when the slot is viewed, keeps its item even when another
        ' item has the same name.
        If cbItems.Text = GetLookupName(SRShopData(csRecord.Value - 1).Type, SRShopData(csRecord.Value - 1).Num) Then Exit Sub
        Dim info() As Integer = GetLookupInfo(cbItems.Text)
        SRShopData(csRecord.Value - 1).Type = info(0)
        SRShopData(csRecord.Value - 1).Num = info(1)
        UpdateFlg = True

    End Sub

    Private Sub csStore_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles csStore.ValueChanged

        If Not LoadFlg Then Exit Sub

        ' The save goes to currentshop, the bag still loaded, before LoadShop replaces the slots.
        ' Declining drops the edits.
        If UpdateFlg Then
            If PromptToSave() Then
                SaveShop(currentshop)
                MsgBox("Shop Saved")
            End If
        End If

        LoadShop(csStore.Value)
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveShop(currentshop)
        MsgBox("Shop Saved")
    End Sub

    Private Sub EventBag_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The close itself is never cancelled. The prompt only offers a save.
        If UpdateFlg Then
            If PromptToSave() Then
                SaveShop(currentshop)
                MsgBox("Shop Saved")
            End If
        End If
    End Sub

End Class
