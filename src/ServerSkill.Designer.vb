<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServerSkill

    ''' <summary>
    ''' The grid and the Save button come from ServerTable; the size is wide enough for the columns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'ServerSkill
        '
        Me.ClientSize = New System.Drawing.Size(870, 366)
        Me.Name = "ServerSkill"

    End Sub

End Class
