Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal dialogs while a test's call waits on them: a timer started before
''' the call clicks Yes or OK in each MessageBoxForm and keeps the texts it saw. Any other modal
''' form of the program is handed once to OtherDialog, which fills and confirms it.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Private WithEvents Timer As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)
    Public OtherDialog As Action(Of Form)
    Private ReadOnly handled As New HashSet(Of Form)

    Public Sub New()
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        For Each f As Form In forms
            If f.GetType().Name <> "MessageBoxForm" Then
                If f.Modal AndAlso OtherDialog IsNot Nothing AndAlso handled.Add(f) Then OtherDialog(f)
                Continue For
            End If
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
    ''' Opens an editor as a user does: the main window starts (its Load reads the registry), the
    ''' folders and flags the test set in the globals stand as Preferences would have set them, and
    ''' the menu item is clicked. Returns the newest open form of the editor's type.
    ''' </summary>
    Public Shared Function OpenFromMenu(Of T As Form)(ByVal item As Func(Of FenraTo.frmMain, MenuItem)) As T
        Dim server As String = FenraTo.ServerPath, client As String = FenraTo.ClientPath
        Dim lang As String = FenraTo.UserLang, test As Integer = FenraTo.ClientTestVersion
        Dim opened As T = Nothing
        Using main As New FenraTo.frmMain
            main.Show()
            FenraTo.ServerPath = server : FenraTo.ClientPath = client
            FenraTo.UserLang = lang : FenraTo.ClientTestVersion = test
            item(main).PerformClick()
        End Using
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T Then opened = f
        Next
        Return opened
    End Function

    ''' <summary>
    ''' A new empty folder under the system's temporary folder.
    ''' </summary>
    Public Shared Function TempFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "fenrato-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(path)
        Return path
    End Function
End Class
