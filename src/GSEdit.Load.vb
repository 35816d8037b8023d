' Reads a game server file into the byte array fb, finds an anchor offset in it, and links fixed
' byte positions around that anchor to the editor's text boxes. The Load handler reads the file,
' resolves the anchor and a version label, then fills the boxes through LoadFormData. Each Get
' routine reads either a four-byte integer or a single byte at an offset relative to baseoffset;
' Blood Castle instead uses absolute positions chosen for each known anchor. SetFormData runs the
' matching Set routines, which write box values back into fb at the same positions the Get
' routines read. fb, baseoffset, GSver and hasupdates are shared form state, and baseoffset must
' be set before any Get or Set runs.
Imports FenraTo.GSFunctions
Imports FenraTo.CommonFunctions

Partial Public Class GSEdit
    Inherits System.Windows.Forms.Form

#Region "Events"
    Private Sub GSEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers the file read and the box filling, and is restored at the end of
        ' the handler.
        Cursor.Current = Cursors.WaitCursor
        ' fb holds the whole file, and every offset in this class indexes into it.
        fb = ReadLFile(filename)
        ' GetGSVersion returns the anchor position that all relative reads and writes use; 0 means
        ' no anchor was found.
        baseoffset = GetGSVersion(fb)
        Select Case baseoffset
            Case &H80018
                GSver = "97d"
            Case &H7F418
                GSver = "99B"
            Case Else
                ' An unrecognised but nonzero anchor is shown as its hex value, so an anchor of
                ' &H81000 displays as "81000". Such a file still loads the relative fields, but
                ' Blood Castle is skipped and the ValidateChildren override bypasses validation.
                GSver = Hex(baseoffset)
        End Select
        txtGSVersion.Text = GSver

        ' With an anchor of 0, the negative offsets below would index before the start of fb, so
        ' loading is skipped and saving and reloading are blocked.
        If baseoffset <> 0 Then
            LoadFormData()
        Else
            btnSave.Enabled = False
            btnReLoad.Enabled = False
            MsgBox("GameServer is either Packed or Corrupt")
        End If
        ' Reset once the boxes are filled, so the form starts with no pending changes.
        hasupdates = False
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Mono validates every field when the form closes (.NET only the active one); the level boxes
    ''' that the Validating handlers read hold no numbers unless a known version was loaded.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        ' Return True reports every child as valid without running any Validating handler; only
        ' the two known anchors run normal validation.
        If baseoffset <> &H80018 And baseoffset <> &H7F418 Then Return True
        Return MyBase.ValidateChildren()
    End Function
    Private Sub btnReLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReLoad.Click
        ' LoadFormData reads from the in-memory fb rather than from disk, so each box reverts to
        ' whatever fb currently holds.
        LoadFormData()
        hasupdates = False

    End Sub
#End Region
#Region "Form Setup"
    ''' <summary>
    ''' Each Get here has a Set counterpart in SetFormData that uses the same offsets and widths, so
    ''' a field added to one list needs a matching entry in the other.
    ''' </summary>
    Private Sub LoadFormData()
        GetJewelPrices()
        GetExtraItemPrices()
        GetMaxLevel()
        GetSoulBarrierInfo()
        GetDevilSquare()
        GetBloodCastle()
        GetLevelPts()
        GetRegenInfo()
        GetRateInfo()
    End Sub
    Private Sub SetFormData()
        SetJewelPrices()
        SetExtraItemPrices()
        SetMaxLevel()
        SetSoulBarrierInfo()
        SetDevilSquare()
        SetBloodCastle()
        SetLevelPts()
        SetRegenInfo()
        SetRateInfo()
    End Sub
#End Region
#Region "Loading"
    Private Sub GetJewelPrices()
        ' Five four-byte values, spaced 26 or 27 bytes apart, are read from anchor+9 to
        ' anchor+118. For the 97d anchor &H80018, the Bless price occupies bytes &H80021 through
        ' &H80024.
        txtBless.Text = CVTByteToInteger(fb(baseoffset + 9), fb(baseoffset + 10), fb(baseoffset + 11), fb(baseoffset + 12))
        txtSoul.Text = CVTByteToInteger(fb(baseoffset + 35), fb(baseoffset + 36), fb(baseoffset + 37), fb(baseoffset + 38))
        txtChaos.Text = CVTByteToInteger(fb(baseoffset + 62), fb(baseoffset + 63), fb(baseoffset + 64), fb(baseoffset + 65))
        txtLife.Text = CVTByteToInteger(fb(baseoffset + 89), fb(baseoffset + 90), fb(baseoffset + 91), fb(baseoffset + 92))
        txtCreation.Text = CVTByteToInteger(fb(baseoffset + 115), fb(baseoffset + 116), fb(baseoffset + 117), fb(baseoffset + 118))
    End Sub
    Private Sub GetExtraItemPrices()
        ' These continue the same price table after Creation, at anchor+142, +169 and +195.
        txtFruit.Text = CVTByteToInteger(fb(baseoffset + 142), fb(baseoffset + 143), fb(baseoffset + 144), fb(baseoffset + 145))
        txtFeather.Text = CVTByteToInteger(fb(baseoffset + 169), fb(baseoffset + 170), fb(baseoffset + 171), fb(baseoffset + 172))
        txtDino.Text = CVTByteToInteger(fb(baseoffset + 195), fb(baseoffset + 196), fb(baseoffset + 197), fb(baseoffset + 198))
    End Sub
    Private Sub GetMaxLevel()
        Dim lvl1, lvl2, lvl3, lvl4 As Integer
        ' The max level is stored in four separate places, two before the anchor and two after it.
        ' For the 99B anchor &H7F418, the first copy starts at &H58FA5.
        lvl1 = CVTByteToInteger(fb(baseoffset - 156787), fb(baseoffset - 156786), fb(baseoffset - 156785), fb(baseoffset - 156784))
        lvl2 = CVTByteToInteger(fb(baseoffset - 120291), fb(baseoffset - 120290), fb(baseoffset - 120289), fb(baseoffset - 120288))
        lvl3 = CVTByteToInteger(fb(baseoffset + 41618), fb(baseoffset + 41619), fb(baseoffset + 41620), fb(baseoffset + 41621))
        lvl4 = CVTByteToInteger(fb(baseoffset + 93564), fb(baseoffset + 93565), fb(baseoffset + 93566), fb(baseoffset + 93567))
        ' A single number is shown only when all four copies agree; otherwise the box shows "ERR".
        If lvl1 = lvl2 And lvl2 = lvl3 And lvl3 = lvl4 Then
            txtMaxLvl.Text = lvl1
        Else
            txtMaxLvl.Text = "ERR"
        End If
    End Sub
    Private Sub GetSoulBarrierInfo()
        ' Each of these fields is a single byte, so the box shows a decimal value from 0 to 255.
        txtSBP.Text = fb(baseoffset - 168065)
        txtSBAD.Text = fb(baseoffset - 161950)
        txtSBED.Text = fb(baseoffset - 161930)
        txtSBDBS.Text = fb(baseoffset - 161891)
        txtSBDED.Text = fb(baseoffset - 161899)
    End Sub
    Private Sub GetDevilSquare()
        ' Devil Square levels 1 to 3 each have a max byte and a min byte; level 4 reads only a min
        ' byte.
        txtDS1Max.Text = fb(baseoffset - 354395)
        txtDS1Min.Text = fb(baseoffset - 354382)
        txtDS2Max.Text = fb(baseoffset - 354349)
        txtDS2Min.Text = fb(baseoffset - 354331)
        txtDS3Max.Text = fb(baseoffset - 354298)
        txtDS3Min.Text = fb(baseoffset - 354280)
        txtDS4Min.Text = fb(baseoffset - 354258)
    End Sub
    Private Sub GetBloodCastle()
        Dim Offset As Integer
        ' Blood Castle positions are absolute file offsets, not offsets from baseoffset. Any other
        ' anchor exits here and leaves these boxes unchanged.
        Select Case baseoffset
            Case &H7F418
                Offset = &HBD030
            Case &H80018
                Offset = &H112E30
            Case Else
                Exit Sub
        End Select

        ' Each of the seven levels takes a 16-byte record, with Min at +0 and Max at +4. For 99B,
        ' BC2 Min is read at &HBD040.
        txtBC1Min.Text = CVTByteToInteger(fb(Offset), fb(Offset + &H1), fb(Offset + &H2), fb(Offset + &H3))
        txtBC1Max.Text = CVTByteToInteger(fb(Offset + &H4), fb(Offset + &H5), fb(Offset + &H6), fb(Offset + &H7))
        txtBC2Min.Text = CVTByteToInteger(fb(Offset + &H10), fb(Offset + &H11), fb(Offset + &H12), fb(Offset + &H13))
        txtBC2Max.Text = CVTByteToInteger(fb(Offset + &H14), fb(Offset + &H15), fb(Offset + &H16), fb(Offset + &H17))
        txtBC3Min.Text = CVTByteToInteger(fb(Offset + &H20), fb(Offset + &H21), fb(Offset + &H22), fb(Offset + &H23))
        txtBC3Max.Text = CVTByteToInteger(fb(Offset + &H24), fb(Offset + &H25), fb(Offset + &H26), fb(Offset + &H27))
        txtBC4Min.Text = CVTByteToInteger(fb(Offset + &H30), fb(Offset + &H31), fb(Offset + &H32), fb(Offset + &H33))
        txtBC4Max.Text = CVTByteToInteger(fb(Offset + &H34), fb(Offset + &H35), fb(Offset + &H36), fb(Offset + &H37))
        txtBC5Min.Text = CVTByteToInteger(fb(Offset + &H40), fb(Offset + &H41), fb(Offset + &H42), fb(Offset + &H43))
        txtBC5Max.Text = CVTByteToInteger(fb(Offset + &H44), fb(Offset + &H45), fb(Offset + &H46), fb(Offset + &H47))
        txtBC6Min.Text = CVTByteToInteger(fb(Offset + &H50), fb(Offset + &H51), fb(Offset + &H52), fb(Offset + &H53))
        txtBC6Max.Text = CVTByteToInteger(fb(Offset + &H54), fb(Offset + &H55), fb(Offset + &H56), fb(Offset + &H57))
        txtBC7Min.Text = CVTByteToInteger(fb(Offset + &H60), fb(Offset + &H61), fb(Offset + &H62), fb(Offset + &H63))
        txtBC7Max.Text = CVTByteToInteger(fb(Offset + &H64), fb(Offset + &H65), fb(Offset + &H66), fb(Offset + &H67))

        ' The MG values sit 8 bytes into each record, so for 99B, MGBC1 Min is at &HBD038 and
        ' MGBC1 Max at &HBD03C.
        Offset = Offset + 8
        txtMGBC1Min.Text = CVTByteToInteger(fb(Offset), fb(Offset + &H1), fb(Offset + &H2), fb(Offset + &H3))
        txtMGBC1Max.Text = CVTByteToInteger(fb(Offset + &H4), fb(Offset + &H5), fb(Offset + &H6), fb(Offset + &H7))
        txtMGBC2Min.Text = CVTByteToInteger(fb(Offset + &H10), fb(Offset + &H11), fb(Offset + &H12), fb(Offset + &H13))
        txtMGBC2Max.Text = CVTByteToInteger(fb(Offset + &H14), fb(Offset + &H15), fb(Offset + &H16), fb(Offset + &H17))
        txtMGBC3Min.Text = CVTByteToInteger(fb(Offset + &H20), fb(Offset + &H21), fb(Offset + &H22), fb(Offset + &H23))
        txtMGBC3Max.Text = CVTByteToInteger(fb(Offset + &H24), fb(Offset + &H25), fb(Offset + &H26), fb(Offset + &H27))
        txtMGBC4Min.Text = CVTByteToInteger(fb(Offset + &H30), fb(Offset + &H31), fb(Offset + &H32), fb(Offset + &H33))
        txtMGBC4Max.Text = CVTByteToInteger(fb(Offset + &H34), fb(Offset + &H35), fb(Offset + &H36), fb(Offset + &H37))
        txtMGBC5Min.Text = CVTByteToInteger(fb(Offset + &H40), fb(Offset + &H41), fb(Offset + &H42), fb(Offset + &H43))
        txtMGBC5Max.Text = CVTByteToInteger(fb(Offset + &H44), fb(Offset + &H45), fb(Offset + &H46), fb(Offset + &H47))
        txtMGBC6Min.Text = CVTByteToInteger(fb(Offset + &H50), fb(Offset + &H51), fb(Offset + &H52), fb(Offset + &H53))
        txtMGBC6Max.Text = CVTByteToInteger(fb(Offset + &H54), fb(Offset + &H55), fb(Offset + &H56), fb(Offset + &H57))
        txtMGBC7Min.Text = CVTByteToInteger(fb(Offset + &H60), fb(Offset + &H61), fb(Offset + &H62), fb(Offset + &H63))
        txtMGBC7Max.Text = CVTByteToInteger(fb(Offset + &H64), fb(Offset + &H65), fb(Offset + &H66), fb(Offset + &H67))
    End Sub
    Private Sub GetLevelPts()
        ' These single bytes lie about 200 bytes after the second max-level copy (anchor-120291).
        txtKWElvl.Text = fb(baseoffset - 120074)
        txtMDlvl.Text = fb(baseoffset - 120097)
    End Sub
    Private Sub GetRateInfo()
        ' These are single bytes, grouped into two clusters well apart from each other in the
        ' file.
        txtSRSoul.Text = fb(baseoffset - 24492)
        txtSRSoulL.Text = fb(baseoffset - 24715)
        txtSRLife.Text = fb(baseoffset - 22941)
        txtCM10.Text = fb(baseoffset - 224683)
        txtCM11.Text = fb(baseoffset - 224668)
        txtCMWing1.Text = fb(baseoffset - 220574)
        txtCMWing2.Text = fb(baseoffset - 220562)
    End Sub
    Private Sub GetRegenInfo()
        ' These are single bytes; the HP values are 41 bytes apart and the MP values 63 bytes
        ' apart.
        txtApple.Text = fb(baseoffset - 360929)
        txtHPsmall.Text = fb(baseoffset - 360888)
        txtHPmed.Text = fb(baseoffset - 360847)
        txtHPlarge.Text = fb(baseoffset - 360806)
        txtMPsmall.Text = fb(baseoffset - 360464)
        txtMPmed.Text = fb(baseoffset - 360401)
        txtMPlarge.Text = fb(baseoffset - 360338)
    End Sub
#End Region
#Region "Save"
    Private Sub SetJewelPrices()
        Dim tempbyte(3) As Byte
        ' CInt requires the text to convert to an Integer: empty or non-numeric text throws, and a
        ' fractional value is rounded. The four bytes from CVTIntegerToByte go back in the same
        ' order that CVTByteToInteger reads them.
        tempbyte = CVTIntegerToByte(CInt(txtBless.Text))
        fb(baseoffset + 9) = tempbyte(0)
        fb(baseoffset + 10) = tempbyte(1)
        fb(baseoffset + 11) = tempbyte(2)
        fb(baseoffset + 12) = tempbyte(3)
        tempbyte = CVTIntegerToByte(CInt(txtSoul.Text))
        fb(baseoffset + 35) = tempbyte(0)
        fb(baseoffset + 36) = tempbyte(1)
        fb(baseoffset + 37) = tempbyte(2)
        fb(baseoffset + 38) = tempbyte(3)
        tempbyte = CVTIntegerToByte(CInt(txtChaos.Text))
        fb(baseoffset + 62) = tempbyte(0)
        fb(baseoffset + 63) = tempbyte(1)
        fb(baseoffset + 64) = tempbyte(2)
        fb(baseoffset + 65) = tempbyte(3)
        tempbyte = CVTIntegerToByte(CInt(txtLife.Text))
        fb(baseoffset + 89) = tempbyte(0)
        fb(baseoffset + 90) = tempbyte(1)
        fb(baseoffset + 91) = tempbyte(2)
        fb(baseoffset + 92) = tempbyte(3)
        tempbyte = CVTIntegerToByte(CInt(txtCreation.Text))
        fb(baseoffset + 115) = tempbyte(0)
        fb(baseoffset + 116) = tempbyte(1)
        fb(baseoffset + 117) = tempbyte(2)
        fb(baseoffset + 118) = tempbyte(3)
    End Sub
    Private Sub SetExtraItemPrices()
        Dim tempbyte(3) As Byte
        ' Follows the same pattern as SetJewelPrices, at the offsets GetExtraItemPrices reads.
        tempbyte = CVTIntegerToByte(CInt(txtFruit.Text))
        fb(baseoffset + 142) = tempbyte(0)
        fb(baseoffset + 143) = tempbyte(1)
        fb(baseoffset + 144) = tempbyte(2)
        fb(baseoffset + 145) = tempbyte(3)
        tempbyte = CVTIntegerToByte(CInt(txtFeather.Text))
        fb(baseoffset + 169) = tempbyte(0)
        fb(baseoffset + 170) = tempbyte(1)
        fb(baseoffset + 171) = tempbyte(2)
        fb(baseoffset + 172) = tempbyte(3)
        tempbyte = CVTIntegerToByte(CInt(txtDino.Text))
        fb(baseoffset + 195) = tempbyte(0)
        fb(baseoffset + 196) = tempbyte(1)
        fb(baseoffset + 197) = tempbyte(2)
        fb(baseoffset + 198) = tempbyte(3)
    End Sub
    Private Sub SetMaxLevel()
        Dim tempbyte(3) As Byte
        ' One value is written to all four copies, which keeps them equal so that GetMaxLevel
        ' shows a number again after a reload.
        tempbyte = CVTIntegerToByte(CInt(txtMaxLvl.Text))
        fb(baseoffset - 156787) = tempbyte(0)
        fb(baseoffset - 156786) = tempbyte(1)
        fb(baseoffset - 156785) = tempbyte(2)
        fb(baseoffset - 156784) = tempbyte(3)
        fb(baseoffset - 120291) = tempbyte(0)
        fb(baseoffset - 120290) = tempbyte(1)
        fb(baseoffset - 120289) = tempbyte(2)
        fb(baseoffset - 120288) = tempbyte(3)
        fb(baseoffset + 41618) = tempbyte(0)
        fb(baseoffset + 41619) = tempbyte(1)
        fb(baseoffset + 41620) = tempbyte(2)
        fb(baseoffset + 41621) = tempbyte(3)
        fb(baseoffset + 93564) = tempbyte(0)
        fb(baseoffset + 93565) = tempbyte(1)
        fb(baseoffset + 93566) = tempbyte(2)
        fb(baseoffset + 93567) = tempbyte(3)
    End Sub
    Private Sub SetSoulBarrierInfo()
        ' Val turns empty text into 0 and stops at the first non-numeric character, so "12x"
        ' becomes 12. The resulting Double is narrowed to a Byte, so a value outside 0 to 255
        ' throws, and any bytes already written stay changed.
        fb(baseoffset - 168065) = Val(txtSBP.Text)
        fb(baseoffset - 161950) = Val(txtSBAD.Text)
        fb(baseoffset - 161930) = Val(txtSBED.Text)
        fb(baseoffset - 161891) = Val(txtSBDBS.Text)
        fb(baseoffset - 161899) = Val(txtSBDED.Text)
    End Sub
    Private Sub SetDevilSquare()
        ' The write order differs from GetDevilSquare, which has no effect because every offset is
        ' distinct.
        fb(baseoffset - 354395) = Val(txtDS1Max.Text)
        fb(baseoffset - 354349) = Val(txtDS2Max.Text)
        fb(baseoffset - 354298) = Val(txtDS3Max.Text)
        fb(baseoffset - 354258) = Val(txtDS4Min.Text)
        fb(baseoffset - 354382) = Val(txtDS1Min.Text)
        fb(baseoffset - 354331) = Val(txtDS2Min.Text)
        fb(baseoffset - 354280) = Val(txtDS3Min.Text)
    End Sub
#End Region


End Class
