''' <summary>
''' Closes this form when its picture box is clicked.
''' </summary>
Public Class cofee


    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
End Class
