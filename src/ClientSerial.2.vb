Partial Public Class ClientSerial
    Inherits System.Windows.Forms.Form

End Class
