<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ClientQuest
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid3 As System.Windows.Forms.DataGrid
    Friend WithEvents btnSave As System.Windows.Forms.Button

    ''' <summary>
    ''' The table layout with the quests' grid kept at its height, and the rewards and requirements
    ''' grids between it and the Save button.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGrid2 = New System.Windows.Forms.DataGrid
        Me.DataGrid3 = New System.Windows.Forms.DataGrid
        Me.btnSave = New System.Windows.Forms.Button
        TableGrid.LayOutTable(Me, Me.DataGrid1, Me.btnSave)
        Me.DataGrid1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Me.ClientSize = New System.Drawing.Size(400, 654)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.CaptionText = "Rewards"
        Me.DataGrid2.Location = New System.Drawing.Point(0, 250)
        Me.DataGrid3.Name = "DataGrid3"
        Me.DataGrid3.CaptionText = "Requirements"
        Me.DataGrid3.Location = New System.Drawing.Point(0, 430)
        For Each grid As System.Windows.Forms.DataGrid In {Me.DataGrid2, Me.DataGrid3}
            grid.Size = New System.Drawing.Size(400, 180)
            grid.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Me.Controls.Add(grid)
        Next
        Me.DataGrid3.Anchor = Me.DataGrid3.Anchor Or AnchorStyles.Bottom
        Me.Name = "ClientQuest"
    End Sub
End Class
