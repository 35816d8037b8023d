Imports System.Math

Public Class Shop

    Private LoadFlg As Boolean = False
    Private UpdateFlg As Boolean = False

    Private SRItemData() As SMitem
    Private SRShopData() As SShop

    Private currentshop As Integer

    Private Sub Shop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FileData() As String
        Dim FileName As String

        LoadFlg = True

        'load item.txt data into array
        FileName = ServerPath & "\" & SDATA & "\" & SLANG & "\" & LCase(UserLang) & "\item(" & LCase(UserLang) & ").txt"
        FileData = ReadTXTFile(FileName)
        ' The item list has to be loaded before any shop, since slot names are looked up in it.
        SRItemData = ParseServerMItem(FileData)

        'load drop info
        Call LoadCBItem()

        'Load shop
        Call LoadShop(0)

    End Sub

    Private Function LoadShop(ByVal shop As Integer)
        Dim FileData() As String
        Dim FileName As String
        Dim i As Integer
        Dim l As Integer

        ' The shop number picks the file, e.g. shop 3 reads shop3.txt from the data folder.
        FileName = ServerPath & "\" & SDATA & "\shop" & shop.ToString & ".txt"
        FileData = ReadTXTFile(FileName)

        currentshop = shop

        SRShopData = ParseServerShop(FileData)
        l = UBound(SRShopData)

        ' A shop always holds exactly 60 slots (0-59). Entries past 60 are dropped, and missing
        ' ones are marked empty with Type and Num set to -1.
        ReDim Preserve SRShopData(59)
        If l < 59 Then
            For i = l + 1 To 59
                SRShopData(i).Type = -1
                SRShopData(i).Num = -1
            Next
        End If

        ' When called from csStore's handler the value is already equal, so setting it does not
        ' load the shop again.
        csStore.Value = shop
        ' Slot 1 must be selected before the controls below are set, because their handlers write
        ' into the selected slot.
        csRecord.Value = 1

        cbItems.Text = GetLookupName(SRShopData(0).Type, SRShopData(0).Num)

        ' Durability must be 0-255, level 0-15 and options 0-7 to fit the track bars, or the
        ' assignment throws.
        tbDurability.Value = SRShopData(0).Dur
        txtDUR.Text = SRShopData(0).Dur.ToString

        tbLevel.Value = SRShopData(0).Level
        txtLevel.Text = SRShopData(0).Level.ToString

        tbOptions.Value = SRShopData(0).Options
        txtOption.Text = SRShopData(0).Options.ToString

        chSkill.Checked = SRShopData(0).Skill
        chLuck.Checked = SRShopData(0).Luck

        ' The assignments above fire the change handlers, which set UpdateFlg, so loading alone
        ' must not count as an edit.
        UpdateFlg = False

    End Function

    Private Function SaveShop(ByVal shop As Integer)
        Dim i As Integer
        Dim FileName As String
        Dim strLine(59) As String

        FileName = ServerPath & "\" & SDATA & "\shop" & shop.ToString & ".txt"

        For i = 0 To 59
            ' Forces a set flag to 1 before it is written.
            If SRShopData(i).Luck Then SRShopData(i).Luck = 1
            If SRShopData(i).Skill Then SRShopData(i).Skill = 1
            ' Line layout is type, number, level, durability, luck, skill, options, then the item
            ' name after //. Empty slots (Type -1) get no text.
            If SRShopData(i).Type > -1 Then
                strLine(i) = SRShopData(i).Type.ToString & " " & SRShopData(i).Num.ToString & " " & SRShopData(i).Level.ToString & " " & SRShopData(i).Dur.ToString & " " & SRShopData(i).Luck.ToString & " " & SRShopData(i).Skill.ToString & " " & SRShopData(i).Options.ToString & " " & "// " & GetLookupName(SRShopData(i).Type, SRShopData(i).Num)
            Else
                strLine(i) = Nothing
            End If
        Next
        Call WriteTXTFile(FileName, strLine)

        UpdateFlg = False

    End Function

    Private Function GetLookupName(ByVal Type As Integer, ByVal Num As Integer)

        Dim i As Integer

        ' First match wins, and a pair missing from the item list yields NOT FOUND.
        For i = 0 To UBound(SRItemData)
            If SRItemData(i).Category = Type And SRItemData(i).ItemID = Num Then
                Name = SRItemData(i).Name
                Return Name
            End If
        Next i

        Return "NOT FOUND"

    End Function

    Private Function GetLookupInfo(ByVal Name As String) As System.Array

        Dim i As Integer
        Dim info(1) As Integer

        info(0) = -1
        info(1) = -1

        ' The first item with this name wins, so duplicate names all map to one item. No match
        ' leaves -1, -1, which marks the slot empty.
        For i = 0 To UBound(SRItemData)
            If SRItemData(i).Name = Name Then
                info(0) = SRItemData(i).Category
                info(1) = SRItemData(i).ItemID
                Return info
            End If
        Next i

        Return info

    End Function

    Private Sub LoadCBItem()
        Dim i As Integer

        For i = 0 To UBound(SRItemData)

            ' ComboBox items cannot be Nothing, so blank names are replaced with spaces.
            If SRItemData(i).Name = Nothing Then SRItemData(i).Name = "        "

            cbItems.Items.Add(SRItemData(i).Name)

        Next i
    End Sub

    Private Sub csRecord_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles csRecord.ValueChanged
        'When the user changes the Record number in the numeric up down box, this sub gets executed
        'Updates the textboxes and trackbars to contain the values for the requested record

        Dim rcd As Integer
        Dim savedupdateflg As Boolean

        If Not LoadFlg Then
            Exit Sub
        End If

        ' csRecord runs 1-60, so rcd - 1 indexes slots 0-59.
        rcd = csRecord.Value

        ' Showing a slot fires the edit handlers below, so the flag is restored afterwards and
        ' viewing is not counted as a change.
        savedupdateflg = UpdateFlg


        cbItems.Text = GetLookupName(SRShopData(rcd - 1).Type, SRShopData(rcd - 1).Num)

        tbDurability.Value = SRShopData(rcd - 1).Dur
        txtDUR.Text = SRShopData(rcd - 1).Dur.ToString

        tbLevel.Value = SRShopData(rcd - 1).Level
        txtLevel.Text = SRShopData(rcd - 1).Level.ToString

        tbOptions.Value = SRShopData(rcd - 1).Options
        txtOption.Text = SRShopData(rcd - 1).Options.ToString

        chSkill.Checked = SRShopData(rcd - 1).Skill
        chLuck.Checked = SRShopData(rcd - 1).Luck

        UpdateFlg = savedupdateflg

    End Sub
    Private Sub tbDurability_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDurability.ValueChanged
        'When tbDurability is updated, execute this sub
        'Updates internal data array with the value the user has selected in tbDurability

        SRShopData(csRecord.Value - 1).Dur = tbDurability.Value
        txtDUR.Text = tbDurability.Value.ToString

        UpdateFlg = True
    End Sub

    Private Sub tbLevel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbLevel.ValueChanged
        'When tbLevel is updated, execute this sub
        'Updates internal data array with the value the user has selected in tbLevel

        SRShopData(csRecord.Value - 1).Level = tbLevel.Value
        txtLevel.Text = tbLevel.Value.ToString

        UpdateFlg = True
    End Sub

    Private Sub tbOptions_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbOptions.ValueChanged
        'When tbOptions is updated, execute this sub
        'Updates internal data array with the value the user has selected in tbOptions

        SRShopData(csRecord.Value - 1).Options = tbOptions.Value
        txtOption.Text = tbOptions.Value.ToString

        UpdateFlg = True
    End Sub

    Private Sub chLuck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chLuck.CheckedChanged
        'When chLuck is updated, execute this sub
        'Updates internal data array with the value the user has selected in chLuck

        SRShopData(csRecord.Value - 1).Luck = chLuck.Checked

        UpdateFlg = True
    End Sub

    Private Sub chSkill_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chSkill.CheckedChanged
        'When chSkill is updated, execute this sub
        'Updates internal data array with the value the user has selected in chSkill

        SRShopData(csRecord.Value - 1).Skill = chSkill.Checked

        UpdateFlg = True
    End Sub

    Private Sub cbItems_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbItems.SelectedValueChanged
        'When cbItems is updated, execute this sub
        'Updates internal data array with the type and number of the item selected in cbItems

        Dim info() As Integer

        ' The slot's own name, as shown when the slot is viewed, keeps its item even when another
        ' item has the same name.
        If cbItems.Text = GetLookupName(SRShopData(csRecord.Value - 1).Type, SRShopData(csRecord.Value - 1).Num) Then Exit Sub
        info = GetLookupInfo(cbItems.Text)
        SRShopData(csRecord.Value - 1).Type = info(0)
        SRShopData(csRecord.Value - 1).Num = info(1)

        UpdateFlg = True
    End Sub

    Private Sub csStore_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles csStore.ValueChanged
        If UpdateFlg = True Then
            ' currentshop still holds the shop being left, so its changes are saved to its own
            ' file before the new one loads.
            If PromptToSave() Then
                SaveShop(currentshop)
                MsgBox("Shop Saved")
            End If
        End If
        LoadShop(csStore.Value)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'User pressed save button

        SaveShop(currentshop)
        MsgBox("Shop Saved")
    End Sub

    Private Sub Shop_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Declining the prompt does not cancel closing, so unsaved changes are dropped.
        If UpdateFlg = True Then
            If PromptToSave() Then
                SaveShop(currentshop)
                MsgBox("Shop Saved")
            End If
        End If

    End Sub

End Class
