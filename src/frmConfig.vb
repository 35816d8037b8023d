' Settings dialog that keeps the server path, client path, language and test-version flag in
' shared globals and persists them under HKLM\SOFTWARE\VeldaRen. On load it reads the registry
' into the globals and copies them into the controls. OK copies the controls back and writes the
' registry, while Cancel rereads it. The test flag is the one value the checkbox handler writes to
' its global directly.
Option Explicit On 

Public Class frmConfig

	Public Sub New()
		Me.InitializeComponent()
    End Sub

    Dim regkey As Microsoft.Win32.RegistryKey

    Private Sub frmConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        For i = 0 To UBound(ConfLangs)
            cbLang.Items.Add(ConfLangs(i))
        Next
        ' The registry is read first so the globals hold stored values, or the defaults, before
        ' they are copied into the controls.
        Call CheckBaseReg()
        cbLang.Text = UserLang
        ConfigServerPath.Text = ServerPath
        ConfigClientPath.Text = ClientPath
        ' Setting Checked raises clienttest_CheckedChanged whenever the state changes, and any
        ' stored value other than 1 unchecks the box.
        If ClientTestVersion = 1 Then
            clienttest.Checked = True
        Else : clienttest.Checked = False
        End If

    End Sub

	Private Sub btnServerPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServerPath.Click
		Dim g As DialogResult
		g = FolderBrowserDialog1.ShowDialog()
		If g = DialogResult.OK Then ConfigServerPath.Text = FolderBrowserDialog1.SelectedPath
	End Sub

	Private Sub btnClientPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientPath.Click
		Dim h As DialogResult
        h = FolderBrowserDialog2.ShowDialog()
		If h = DialogResult.OK Then ConfigClientPath.Text = FolderBrowserDialog2.SelectedPath
	End Sub

	Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Update Globals
        ServerPath = ConfigServerPath.Text
        ' ClientTestVersion is not copied here because the checkbox handler has already set it.
        ClientPath = ConfigClientPath.Text
        UserLang = cbLang.Text

        'Save them to registry
        Call UpdateReg()

        'Destroy dialog
        Me.Close()
    End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Rereads the stored settings, so a toggled test-version box is undone in memory too.
        Call CheckBaseReg()
        ' Destroy dialog
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ensures the key exists, then loads all four settings into the globals; Load and Cancel both
    ''' depend on it.
    ''' </summary>
    Private Sub CheckBaseReg()

        Dim keyFound As Boolean
        Dim RegNames() As String
        Dim i As Integer

        ' Reading needs no rights to change the machine-wide hive; only creating the key does.
        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE")

        RegNames = regkey.GetSubKeyNames()
        For i = 0 To UBound(RegNames)
            If RegNames(i) = "VeldaRen" Then keyFound = True
        Next

        ' Without this, UpdateReg's writable open of the key would find nothing on a first run.
        If keyFound = False Then
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\VeldaRen").Close()
        End If

        regkey.Close()

        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\VeldaRen")

        'ReRead values
        ServerPath = regkey.GetValue("Serverpath", "")
        ClientPath = regkey.GetValue("Clientpath", "")
        UserLang = regkey.GetValue("UserLang", "kor")
        ClientTestVersion = regkey.GetValue("ClientTest", 0)

        regkey.Close()
    End Sub


    Private Sub UpdateReg()

        ' Opened writable, relying on CheckBaseReg having created the key when the form loaded.
        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\VeldaRen", True)
        regkey.SetValue("Serverpath", ServerPath)
        regkey.SetValue("Clientpath", ClientPath)
        regkey.SetValue("UserLang", UserLang)
        regkey.SetValue("ClientTest", ClientTestVersion)

        regkey.Close()

    End Sub

    ''' <summary>
    ''' The flag changes as soon as the box is toggled; Cancel puts back the stored one.
    ''' </summary>
    Private Sub clienttest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clienttest.CheckedChanged
        If clienttest.Checked = True Then
            ClientTestVersion = 1
        Else
            ClientTestVersion = 0
        End If
    End Sub
End Class
