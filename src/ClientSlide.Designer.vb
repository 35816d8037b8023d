<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ClientSlide
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents btnSave As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.btnSave = New System.Windows.Forms.Button
        TableGrid.LayOutTable(Me, Me.DataGrid1, Me.btnSave)
        Me.Name = "ClientSlide"
    End Sub
End Class
