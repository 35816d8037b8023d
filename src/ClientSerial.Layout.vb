Partial Public Class ClientSerial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plain layout: serial and version on top, then one tab each for Devil Square, Blood Castle
    ''' and Chaos Castle (the level ranges beside the MG ranges), the jewel prices and the 1.02
    ''' connection settings, and Load and Save below. The 1.02 settings start disabled;
    ''' Get102Data enables them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1 = Caption(Me, "Serial", 8, 11)
        Me.txtClientSerial = Box(Me, 60, 8, 130)
        Me.Label2 = Caption(Me, "Version", 205, 11)
        Me.txtVersion = Box(Me, 260, 8, 70)
        ' Serial and version are shown only; Save writes neither.
        Me.txtClientSerial.ReadOnly = True
        Me.txtVersion.ReadOnly = True
        ' A click on this label shows cofee.
        Me.lblCoffee = Caption(Me, "Coffee", 400, 11)

        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabControl1.Location = New System.Drawing.Point(8, 36)
        Me.TabControl1.Size = New System.Drawing.Size(454, 300)
        Me.TabPage1 = Page("Devil Square")
        Me.TabPage2 = Page("Blood Castle")
        Me.TabPage3 = Page("Chaos Castle")
        Me.TabPage4 = Page("Jewels")
        Me.TabPage5 = Page("Connection")

        Me.GroupBox1 = Group(TabPage1, "Devil Square levels", 8)
        Me.GroupBox2 = Group(TabPage1, "Devil Square levels (MG)", 226)
        Me.GroupBox3 = Group(TabPage2, "Blood Castle levels", 8)
        Me.GroupBox4 = Group(TabPage2, "Blood Castle levels (MG)", 226)
        Me.GroupBox5 = Group(TabPage3, "Chaos Castle levels", 8)
        Me.GroupBox6 = Group(TabPage3, "Chaos Castle levels (MG)", 226)
        Me.GroupBox7 = Group(TabPage4, "Jewel prices", 8)
        Me.GroupBox8 = Group(TabPage5, "Connection (1.02 clients)", 8)
        Me.Label3 = Caption(GroupBox1, MinMax, 80, 20)
        Me.Label18 = Caption(GroupBox2, MinMax, 80, 20)
        Me.Label25 = Caption(GroupBox3, MinMax, 80, 20)
        Me.Label33 = Caption(GroupBox4, MinMax, 80, 20)
        Me.Label41 = Caption(GroupBox5, MinMax, 80, 20)
        Me.Label48 = Caption(GroupBox6, MinMax, 80, 20)
        Me.Label10 = Caption(GroupBox7, "Price", 80, 20)

        Range(GroupBox1, "Square", 1, Label4, txtDS1Min, txtDS1Max)
        Range(GroupBox1, "Square", 2, Label5, txtDS2Min, txtDS2Max)
        Range(GroupBox1, "Square", 3, Label6, txtDS3Min, txtDS3Max)
        Range(GroupBox1, "Square", 4, Label7, txtDS4Min, txtDS4Max)
        Range(GroupBox1, "Square", 5, Label8, txtDS5Min, txtDS5Max)
        Range(GroupBox1, "Square", 6, Label9, txtDS6Min, txtDS6Max)
        Range(GroupBox2, "Square", 1, Label19, txtMGDS1Min, txtMGDS1Max)
        Range(GroupBox2, "Square", 2, Label20, txtMGDS2Min, txtMGDS2Max)
        Range(GroupBox2, "Square", 3, Label21, txtMGDS3Min, txtMGDS3Max)
        Range(GroupBox2, "Square", 4, Label22, txtMGDS4Min, txtMGDS4Max)
        Range(GroupBox2, "Square", 5, Label23, txtMGDS5Min, txtMGDS5Max)
        Range(GroupBox2, "Square", 6, Label24, txtMGDS6Min, txtMGDS6Max)
        Range(GroupBox3, "Castle", 1, Label26, txtBC1Min, txtBC1Max)
        Range(GroupBox3, "Castle", 2, Label27, txtBC2Min, txtBC2Max)
        Range(GroupBox3, "Castle", 3, Label28, txtBC3Min, txtBC3Max)
        Range(GroupBox3, "Castle", 4, Label29, txtBC4Min, txtBC4Max)
        Range(GroupBox3, "Castle", 5, Label30, txtBC5Min, txtBC5Max)
        Range(GroupBox3, "Castle", 6, Label31, txtBC6Min, txtBC6Max)
        Range(GroupBox3, "Castle", 7, Label32, txtBC7Min, txtBC7Max)
        Range(GroupBox4, "Castle", 1, Label34, txtMGBC1Min, txtMGBC1Max)
        Range(GroupBox4, "Castle", 2, Label35, txtMGBC2Min, txtMGBC2Max)
        Range(GroupBox4, "Castle", 3, Label36, txtMGBC3Min, txtMGBC3Max)
        Range(GroupBox4, "Castle", 4, Label37, txtMGBC4Min, txtMGBC4Max)
        Range(GroupBox4, "Castle", 5, Label38, txtMGBC5Min, txtMGBC5Max)
        Range(GroupBox4, "Castle", 6, Label39, txtMGBC6Min, txtMGBC6Max)
        Range(GroupBox4, "Castle", 7, Label40, txtMGBC7Min, txtMGBC7Max)
        Range(GroupBox5, "Castle", 1, Label42, txtCC1Min, txtCC1Max)
        Range(GroupBox5, "Castle", 2, Label43, txtCC2Min, txtCC2Max)
        Range(GroupBox5, "Castle", 3, Label44, txtCC3Min, txtCC3Max)
        Range(GroupBox5, "Castle", 4, Label45, txtCC4Min, txtCC4Max)
        Range(GroupBox5, "Castle", 5, Label46, txtCC5Min, txtCC5Max)
        Range(GroupBox5, "Castle", 6, Label47, txtCC6Min, txtCC6Max)
        Range(GroupBox6, "Castle", 1, Label49, txtMGCC1Min, txtMGCC1Max)
        Range(GroupBox6, "Castle", 2, Label50, txtMGCC2Min, txtMGCC2Max)
        Range(GroupBox6, "Castle", 3, Label51, txtMGCC3Min, txtMGCC3Max)
        Range(GroupBox6, "Castle", 4, Label52, txtMGCC4Min, txtMGCC4Max)
        Range(GroupBox6, "Castle", 5, Label53, txtMGCC5Min, txtMGCC5Max)
        Range(GroupBox6, "Castle", 6, Label54, txtMGCC6Min, txtMGCC6Max)
        Price(1, "Bless", Label11, txtBless)
        Price(2, "Soul", Label12, txtSoul)
        Price(3, "Chaos", Label13, txtChaos)
        Price(4, "Creation", Label14, txtCreation)
        Price(5, "Life", Label15, txtLife)

        Me.Label58 = Caption(GroupBox8, "Address", 8, 27)
        Me.txtAddress = Box(GroupBox8, 80, 24, 120)
        Me.Label59 = Caption(GroupBox8, "Port", 8, 53)
        Me.txtPort = Box(GroupBox8, 80, 50, 60)
        Me.Label17 = Caption(GroupBox8, "Screen", 8, 79)
        Me.cbWindow = New System.Windows.Forms.CheckBox
        Me.cbFullscreen = New System.Windows.Forms.CheckBox
        Me.cbWindow.Text = "Window"
        Me.cbFullscreen.Text = "Fullscreen"
        Me.cbWindow.Location = New System.Drawing.Point(80, 75)
        Me.cbFullscreen.Location = New System.Drawing.Point(80, 99)
        Me.GroupBox8.Controls.Add(Me.cbWindow)
        Me.GroupBox8.Controls.Add(Me.cbFullscreen)
        For Each c As System.Windows.Forms.Control In New System.Windows.Forms.Control() {txtAddress, txtPort, cbWindow, cbFullscreen, Label58, Label59}
            c.Enabled = False
        Next

        Me.btnLoad = New System.Windows.Forms.Button
        Me.btnLoad.Text = "Load"
        Me.btnLoad.Location = New System.Drawing.Point(8, 344)
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnSave.Text = "Save"
        Me.btnSave.Location = New System.Drawing.Point(90, 344)

        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(470, 376)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "ClientSerial"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Makes an auto-sized label at (x, y) inside parent and returns it already added, so callers
    ''' only need to keep the reference.
    ''' </summary>
    Private Function Caption(ByVal parent As System.Windows.Forms.Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer) As System.Windows.Forms.Label
        Caption = New System.Windows.Forms.Label
        Caption.AutoSize = True
        Caption.Text = text
        Caption.Location = New System.Drawing.Point(x, y)
        parent.Controls.Add(Caption)
    End Function

    Private Function Box(ByVal parent As System.Windows.Forms.Control, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer) As System.Windows.Forms.TextBox
        Box = New System.Windows.Forms.TextBox
        Box.Location = New System.Drawing.Point(x, y)
        Box.Width = width
        parent.Controls.Add(Box)
    End Function

    ''' <summary>
    ''' Adds the page to TabControl1 at once, so TabControl1 must exist before the first call, and
    ''' the tabs appear in call order.
    ''' </summary>
    Private Function Page(ByVal text As String) As System.Windows.Forms.TabPage
        Page = New System.Windows.Forms.TabPage
        Page.Text = text
        TabControl1.TabPages.Add(Page)
    End Function

    ''' <summary>
    ''' Header of a range group, over its Min and Max columns.
    ''' </summary>
    Private Const MinMax As String = "Min                  Max"

    ''' <summary>
    ''' Every group sits at y 8 with size 210 by 250, and x picks the column: 8 for the left group,
    ''' 226 for the right one (226 + 210 = 436 in a 454-wide tab control).
    ''' </summary>
    Private Function Group(ByVal page As System.Windows.Forms.TabPage, ByVal text As String, ByVal x As Integer) As System.Windows.Forms.GroupBox
        Group = New System.Windows.Forms.GroupBox
        Group.Text = text
        Group.Location = New System.Drawing.Point(x, 8)
        Group.Size = New System.Drawing.Size(210, 250)
        page.Controls.Add(Group)
    End Function

    ''' <summary>
    ''' Row n of a range group: its label and the boxes of the lowest and highest level.
    ''' </summary>
    Private Sub Range(ByVal group As System.Windows.Forms.GroupBox, ByVal text As String, ByVal n As Integer, ByRef name As System.Windows.Forms.Label, ByRef min As System.Windows.Forms.TextBox, ByRef max As System.Windows.Forms.TextBox)
        ' Rows are 26 apart, and the label is 3 lower than its boxes. For example, n = 1 puts the
        ' label at y 41 and the boxes at y 38, and n = 7 puts them at 197 and 194.
        name = Caption(group, text & " " & n, 8, 15 + 26 * n)
        min = Box(group, 80, 12 + 26 * n, 55)
        max = Box(group, 140, 12 + 26 * n, 55)
    End Sub

    ''' <summary>
    ''' Uses the same row spacing as Range, always in GroupBox7, with one 100-wide box. Life (n = 5)
    ''' lands at label y 145 and box y 142.
    ''' </summary>
    Private Sub Price(ByVal n As Integer, ByVal text As String, ByRef name As System.Windows.Forms.Label, ByRef value As System.Windows.Forms.TextBox)
        name = Caption(GroupBox7, text, 8, 15 + 26 * n)
        value = Box(GroupBox7, 80, 12 + 26 * n, 100)
    End Sub
End Class
