Partial Class loadmain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents txtBase As System.Windows.Forms.TextBox
    Friend WithEvents txtJewel As System.Windows.Forms.TextBox
    Friend WithEvents txtJewel102 As System.Windows.Forms.TextBox
    Friend WithEvents txtConnect As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

    ''' <summary>
    ''' One labelled box per offset, in the order serial, base, jewel, 1.02 jewel table, connect,
    ''' and OK below.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.txtBase = New System.Windows.Forms.TextBox
        Me.txtJewel = New System.Windows.Forms.TextBox
        Me.txtJewel102 = New System.Windows.Forms.TextBox
        Me.txtConnect = New System.Windows.Forms.TextBox
        Dim names() As String = {"Serial offset", "Base offset", "Jewel offset", "Jewel offset (1.02)", "Connect offset"}
        Dim boxes() As System.Windows.Forms.TextBox = {txtSerial, txtBase, txtJewel, txtJewel102, txtConnect}
        Dim i As Integer
        Me.SuspendLayout()
        For i = 0 To 4
            Dim name As New System.Windows.Forms.Label
            name.AutoSize = True
            name.Text = names(i)
            name.Location = New System.Drawing.Point(8, 11 + 28 * i)
            boxes(i).Location = New System.Drawing.Point(130, 8 + 28 * i)
            boxes(i).Width = 100
            Me.Controls.Add(name)
            Me.Controls.Add(boxes(i))
        Next
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnOK.Text = "OK"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(155, 150)
        Me.Controls.Add(Me.btnOK)
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 182)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "loadmain"
        Me.Text = "Main.exe offsets"
        Me.ResumeLayout(False)
    End Sub
End Class
