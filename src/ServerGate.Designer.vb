<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServerGate

    ''' <summary>
    ''' The grid and the Save button come from ServerTable; the size is wide enough for the columns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'ServerGate
        '
        Me.ClientSize = New System.Drawing.Size(660, 366)
        Me.Name = "ServerGate"

    End Sub

End Class
