''' <summary>
''' Asks for the offsets of the opened Main.exe. Each box takes a decimal number or &amp;H hex; a box
''' left empty gives 0, which ClientSerial reads as 'not there'.
''' </summary>
Public Class loadmain
    Public serialoffset, baseoffset, jeweloffset, jeweloffset102, connectoffset As Integer

    ''' <summary>
    ''' btnOK's DialogResult closes the dialog after this.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        serialoffset = Val(txtSerial.Text)
        baseoffset = Val(txtBase.Text)
        jeweloffset = Val(txtJewel.Text)
        jeweloffset102 = Val(txtJewel102.Text)
        connectoffset = Val(txtConnect.Text)
    End Sub
End Class
