Partial Class ClientSerial
    Inherits System.Windows.Forms.Form

    Friend WithEvents cbFullscreen As System.Windows.Forms.CheckBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents cbWindow As System.Windows.Forms.CheckBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMGDS5Min As System.Windows.Forms.TextBox
    Friend WithEvents txtMGDS5Max As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtMGDS6Min As System.Windows.Forms.TextBox
    Friend WithEvents txtMGDS6Max As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtDS6Min As System.Windows.Forms.TextBox
    Friend WithEvents txtDS6Max As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtDS5Min As System.Windows.Forms.TextBox
    Friend WithEvents txtDS5Max As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtDS1Min As System.Windows.Forms.TextBox
    Friend WithEvents txtDS1Max As System.Windows.Forms.TextBox
    Friend WithEvents txtDS2Min As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDS2Max As System.Windows.Forms.TextBox
    Friend WithEvents txtDS3Min As System.Windows.Forms.TextBox
End Class
