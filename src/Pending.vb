''' <summary>
''' Empty placeholder forms for the editors that frmMain opens and that are not written yet. Each
''' issue that writes the real class removes its placeholder here.
''' </summary>
Public Class ClientDialog
    Inherits System.Windows.Forms.Form
    Friend filename As String, filepath As String
End Class

Public Class ClientItem
    Inherits System.Windows.Forms.Form
    Friend filename As String, filepath As String
End Class

Public Class ClientQuest
    Inherits System.Windows.Forms.Form
End Class

Public Class ClientSlide
    Inherits System.Windows.Forms.Form
    Friend filename As String, filepath As String
End Class
