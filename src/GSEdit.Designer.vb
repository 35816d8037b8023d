Partial Class GSEdit
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Friend WithEvents txtFruit As System.Windows.Forms.TextBox
	Friend WithEvents txtMaxLvl As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents txtSBP As System.Windows.Forms.TextBox
	Friend WithEvents txtSBAD As System.Windows.Forms.TextBox
	Friend WithEvents txtSBED As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents txtSBDBS As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents txtSBDED As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents txtDS1Min As System.Windows.Forms.TextBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents txtDS1Max As System.Windows.Forms.TextBox
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents txtDS2Max As System.Windows.Forms.TextBox
	Friend WithEvents txtDS2Min As System.Windows.Forms.TextBox
	Friend WithEvents txtDS3Max As System.Windows.Forms.TextBox
	Friend WithEvents txtDS3Min As System.Windows.Forms.TextBox
	Friend WithEvents txtDS4Min As System.Windows.Forms.TextBox
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents txtBC4Min As System.Windows.Forms.TextBox
	Friend WithEvents txtBC3Max As System.Windows.Forms.TextBox
	Friend WithEvents txtBC3Min As System.Windows.Forms.TextBox
	Friend WithEvents txtBC2Max As System.Windows.Forms.TextBox
	Friend WithEvents txtBC2Min As System.Windows.Forms.TextBox
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents txtBC1Max As System.Windows.Forms.TextBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents txtBC1Min As System.Windows.Forms.TextBox
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents txtBC4Max As System.Windows.Forms.TextBox
	Friend WithEvents txtBC7Max As System.Windows.Forms.TextBox
	Friend WithEvents txtBC7Min As System.Windows.Forms.TextBox
	Friend WithEvents txtBC6Max As System.Windows.Forms.TextBox
	Friend WithEvents txtBC6Min As System.Windows.Forms.TextBox
	Friend WithEvents txtBC5Max As System.Windows.Forms.TextBox
#End Region

End Class
