Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal dialogs while a test's call waits on them: a timer started before
''' the call clicks Yes or OK in each MessageBoxForm and keeps the texts it saw.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private WithEvents Timer As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Public Sub New()
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        For Each f As Form In forms
            If f.GetType().Name <> "MessageBoxForm" Then Continue For
            Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Texts.Add(field.GetValue(f))
            For Each b As Button In f.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                If b IsNot Nothing AndAlso (b.Text.Replace("&", "") = "Yes" Or b.Text.Replace("&", "") = "OK") Then
                    b.PerformClick()
                    Exit For
                End If
            Next
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Stop()
        Timer.Dispose()
    End Sub

    ''' <summary>
    ''' A new empty folder under the system's temporary folder.
    ''' </summary>
    Public Shared Function TempFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "fenrato-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(path)
        Return path
    End Function
End Class
