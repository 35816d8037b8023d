Partial Public Class ClientSerial
    Inherits System.Windows.Forms.Form

    Private Sub ClientSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Appname & " - Client(Main)"
    End Sub

    ''' <summary>
    ''' Shows the 4-byte integers at at, at + stride, ... in the boxes in the order given, read as
    ''' the Set methods write them.
    ''' </summary>
    Private Sub ReadBoxes(ByVal at As Integer, ByVal stride As Integer, ByVal ParamArray boxes() As System.Windows.Forms.TextBox)
        For Each box As System.Windows.Forms.TextBox In boxes
            box.Text = CVTByteToInteger(fb(at), fb(at + 1), fb(at + 2), fb(at + 3))
            at += stride
        Next
    End Sub

    ''' <summary>
    ''' The 16 characters at serialoffset; empty when serialoffset is 0 (not there).
    ''' </summary>
    Private Function GetSerial() As String
        If serialoffset = 0 Then Return ""
        Return System.Text.Encoding.ASCII.GetString(fb, serialoffset, 16)
    End Function

    ''' <summary>
    ''' The version text sits just before the serial, in the 8 bytes serialoffset - 8 to
    ''' serialoffset - 1, padded with zero bytes, which are dropped.
    ''' </summary>
    Private Function GetVersion() As String
        If serialoffset = 0 Then Return ""
        Return System.Text.Encoding.ASCII.GetString(fb, serialoffset - 8, 8).TrimEnd(Chr(0))
    End Function

    ''' <summary>
    ''' Reads what SetDSInfo writes: 4 pairs (6 under is1x), then as many MG pairs.
    ''' </summary>
    Private Sub GetDSInfo(ByVal dsbase As Integer)
        If baseoffset = 0 Then Exit Sub
        Dim intva As Integer = dsbase + 32
        ReadBoxes(dsbase, 4, txtDS1Min, txtDS1Max, txtDS2Min, txtDS2Max, txtDS3Min, txtDS3Max, txtDS4Min, txtDS4Max)
        If is1x Then
            ReadBoxes(dsbase + 32, 4, txtDS5Min, txtDS5Max, txtDS6Min, txtDS6Max)
            intva = dsbase + 48
        End If
        ReadBoxes(intva, 4, txtMGDS1Min, txtMGDS1Max, txtMGDS2Min, txtMGDS2Max, txtMGDS3Min, txtMGDS3Max, txtMGDS4Min, txtMGDS4Max)
        If is1x Then ReadBoxes(intva + 32, 4, txtMGDS5Min, txtMGDS5Max, txtMGDS6Min, txtMGDS6Max)
    End Sub

    ''' <summary>
    ''' Reads what SetBCInfo writes: seven pairs, then seven MG pairs at bcbase + 56.
    ''' </summary>
    Private Sub GetBCInfo(ByVal bcbase As Integer)
        If baseoffset = 0 Then Exit Sub
        ReadBoxes(bcbase, 4, txtBC1Min, txtBC1Max, txtBC2Min, txtBC2Max, txtBC3Min, txtBC3Max, txtBC4Min, txtBC4Max, txtBC5Min, txtBC5Max, txtBC6Min, txtBC6Max, txtBC7Min, txtBC7Max)
        ReadBoxes(bcbase + 56, 4, txtMGBC1Min, txtMGBC1Max, txtMGBC2Min, txtMGBC2Max, txtMGBC3Min, txtMGBC3Max, txtMGBC4Min, txtMGBC4Max, txtMGBC5Min, txtMGBC5Max, txtMGBC6Min, txtMGBC6Max, txtMGBC7Min, txtMGBC7Max)
    End Sub

    ''' <summary>
    ''' Reads what SetCCInfo writes: six pairs, then six MG pairs at ccbase + 48.
    ''' </summary>
    Private Sub GetCCInfo(ByVal ccbase As Integer)
        If baseoffset = 0 Then Exit Sub
        ReadBoxes(ccbase, 4, txtCC1Min, txtCC1Max, txtCC2Min, txtCC2Max, txtCC3Min, txtCC3Max, txtCC4Min, txtCC4Max, txtCC5Min, txtCC5Max, txtCC6Min, txtCC6Max)
        ReadBoxes(ccbase + 48, 4, txtMGCC1Min, txtMGCC1Max, txtMGCC2Min, txtMGCC2Max, txtMGCC3Min, txtMGCC3Max, txtMGCC4Min, txtMGCC4Max, txtMGCC5Min, txtMGCC5Max, txtMGCC6Min, txtMGCC6Max)
    End Sub

    ''' <summary>
    ''' Reads what SetJewelPrices writes: the first price at jeweloffset + 8, the next ones 16
    ''' bytes apart, or 17 under is1x.
    ''' </summary>
    Private Sub GetJewelInfo()
        If jeweloffset = 0 Then Exit Sub
        Dim stride As Integer = 16
        If is1x Then stride = 17
        ReadBoxes(jeweloffset + 8, stride, txtBless, txtSoul, txtChaos, txtCreation, txtLife)
    End Sub

    ''' <summary>
    ''' Reads what SetJewelPrices102 writes: five prices 17 bytes apart from jeweloffset102.
    ''' </summary>
    Private Sub GetJewelInfo102()
        If jeweloffset102 = 0 Then Return
        ReadBoxes(jeweloffset102, 17, txtBless, txtSoul, txtChaos, txtCreation, txtLife)
    End Sub
End Class
