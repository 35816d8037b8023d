<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServerMItem

    ''' <summary>
    ''' The grid and the Save button come from ServerTable; the size is wide enough for the columns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'ServerMItem
        '
        Me.ClientSize = New System.Drawing.Size(340, 366)
        Me.Name = "ServerMItem"

    End Sub

End Class
