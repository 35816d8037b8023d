' A Windows Forms window that pairs many numbered Min/Max text boxes with single fields for a
' version, a client serial and five named values, plus Load and Save buttons and group boxes. Its
' private state is five integer offsets, a byte array and two Boolean flags, shared by whatever
' handlers the class declares.
Partial Public Class ClientSerial
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The WithEvents fields below stay Nothing until InitializeComponent has run, so any setup
    ''' code that touches them must come after that call.
    ''' </summary>
    Public Sub New()
        ' Form's own construction runs first, before any designer controls are created and added
        ' to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call; on the finalizer path it is False,
        ' and managed objects such as the component container must not be touched then.
        If disposing Then
            ' components can stay Nothing when the designer added no non-visual components, so the
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so Form always gets to release its window handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these with WithEvents lets Handles clauses in the class bind to their events; the
    ''' BC boxes come in Min/Max pairs numbered 1 to 7.
    ''' </summary>
    Friend WithEvents txtBC4Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC4Min As System.Windows.Forms.TextBox
    Friend WithEvents txtBC3Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC3Min As System.Windows.Forms.TextBox
    Friend WithEvents txtBC2Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC2Min As System.Windows.Forms.TextBox
    Friend WithEvents txtBC1Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC1Min As System.Windows.Forms.TextBox
    Friend WithEvents txtBC5Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC5Min As System.Windows.Forms.TextBox
    Friend WithEvents txtBC6Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC6Min As System.Windows.Forms.TextBox
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents txtBC7Max As System.Windows.Forms.TextBox
    Friend WithEvents txtBC7Min As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The CC boxes follow the same Min/Max pairing, numbered 1 to 6.
    ''' </summary>
    Friend WithEvents txtCC6Max As System.Windows.Forms.TextBox
    Friend WithEvents txtCC6Min As System.Windows.Forms.TextBox
    Friend WithEvents txtCC5Max As System.Windows.Forms.TextBox
    Friend WithEvents txtCC5Min As System.Windows.Forms.TextBox
    Friend WithEvents txtCC4Max As System.Windows.Forms.TextBox
    Friend WithEvents txtCC4Min As System.Windows.Forms.TextBox
    Friend WithEvents txtCC3Max As System.Windows.Forms.TextBox
    Friend WithEvents txtCC3Min As System.Windows.Forms.TextBox
    Friend WithEvents txtCC2Max As System.Windows.Forms.TextBox
    Friend WithEvents txtCC2Min As System.Windows.Forms.TextBox
    Friend WithEvents txtClientSerial As System.Windows.Forms.TextBox
    Friend WithEvents txtCC1Max As System.Windows.Forms.TextBox
    Friend WithEvents txtCC1Min As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Five single text boxes stand apart from the Min/Max pairs: txtLife, txtCreation, txtBless,
    ''' txtSoul and txtChaos.
    ''' </summary>
    Friend WithEvents txtLife As System.Windows.Forms.TextBox
    Friend WithEvents txtCreation As System.Windows.Forms.TextBox
    Friend WithEvents txtBless As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtSoul As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtChaos As System.Windows.Forms.TextBox
    ''' <summary>
    ''' btnLoad and btnSave are the form's two buttons; their Click handlers, if any, attach through
    ''' WithEvents.
    ''' </summary>
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' The MGDS boxes use the same Min/Max naming, numbered up to 4.
    ''' </summary>
    Friend WithEvents txtMGDS4Max As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtMGDS4Min As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtMGDS3Max As System.Windows.Forms.TextBox
    Friend WithEvents txtMGDS3Min As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtMGDS2Max As System.Windows.Forms.TextBox
    Friend WithEvents txtMGDS2Min As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtMGDS1Max As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblCoffee As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' One statement declares all five offsets as Integer, and each starts at 0 when the form is
    ''' created.
    ''' </summary>
    Private serialoffset, baseoffset, jeweloffset, jeweloffset102, connectoffset As Integer
    Private fb() As Byte
    ''' <summary>
    ''' hasupdates starts False, the default for a Boolean field.
    ''' </summary>
    Private hasupdates As Boolean
    ''' <summary>
    ''' The explicit False initializer matches the Boolean default, so is1x starts with the same
    ''' value it would have without it.
    ''' </summary>
    Private is1x As Boolean = False
End Class
