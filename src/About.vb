''' <summary>
''' Shows the program's name. frmMain opens it with ShowDialog; OK closes it.
''' </summary>
Public Class About
End Class
