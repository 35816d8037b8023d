<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServerMSkill

    ''' <summary>
    ''' The grid and the Save button come from ServerTable; the size is wide enough for the columns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'ServerMSkill
        '
        Me.ClientSize = New System.Drawing.Size(280, 366)
        Me.Name = "ServerMSkill"

    End Sub

End Class
