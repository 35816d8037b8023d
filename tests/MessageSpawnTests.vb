''' <summary>
''' The message .wtf editor (ServerWTF) and the monster spawns by map editor (ServerMSB).
''' </summary>
Public Class MessageSpawnTests

    Private Shared ReadOnly Header() As Byte = Text.Encoding.ASCII.GetBytes("WTF message header 28 bytes!")

    ''' <summary>
    ''' Writes message.wtf in a new ServerPath\Data: the header, then per message Number, Type, the
    ''' length low byte first and the text masked with Xor 202.
    ''' </summary>
    Private Shared Function WriteWTF(ByVal ParamArray messages() As String) As String
        FenraTo.ServerPath = Dialogs.TempFolder()
        Dim data As New List(Of Byte)(Header)
        For i As Integer = 0 To messages.Length - 1
            data.AddRange({CByte(i + 1), CByte(i + 10), CByte(messages(i).Length Mod 256), CByte(messages(i).Length \ 256)})
            data.AddRange(messages(i).Select(Function(c) CByte(AscW(c) Xor 202)))
        Next
        Dim path As String = IO.Path.Combine(FenraTo.ServerPath, "Data", "message.wtf")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllBytes(path, data.ToArray())
        Return path
    End Function

    Private Shared Function OpenWTF() As FenraTo.ServerWTF
        Return Dialogs.OpenFromMenu(Of FenraTo.ServerWTF)(Function(main) main.menuWTFSM)
    End Function

    ''' <summary>
    ''' Types a value into a grid cell as the user does: the cell is made current first.
    ''' </summary>
    Private Shared Sub EditCell(ByVal grid As DataGrid, ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
        grid.CurrentCell = New DataGridCell(row, col)
        grid(row, col) = value
    End Sub

    <Fact>
    Public Sub MessageEditedLongerIsSavedAndReopens()
        Dim path As String = WriteWTF("Hello", "Welcome to the server", "Bye")
        Dim longer As String = New String("x"c, 290) & " longer"
        Using answers As New Dialogs
            Dim editor = OpenWTF()
            Assert.Equal({"Hello", "Welcome to the server", "Bye"}, editor.SWTFData.Select(Function(m) m.Message))
            Assert.Equal(3, editor.DataGrid1.BindingContext(editor.DataGrid1.DataSource).Count)
            EditCell(editor.DataGrid1, 1, 3, longer)
            editor.btnSave.PerformClick()
            editor.Close()
            Assert.Equal({"File Saved"}, answers.Texts)

            editor = OpenWTF()
            Assert.Equal({"Hello", longer, "Bye"}, editor.SWTFData.Select(Function(m) m.Message))
            Assert.Equal({5, 297, 3}, editor.SWTFData.Select(Function(m) m.Length))
            Assert.Equal({1, 2, 3}, editor.SWTFData.Select(Function(m) m.Number))
            Assert.Equal({10, 11, 12}, editor.SWTFData.Select(Function(m) m.Type))
            editor.Close()
        End Using
        ' The whole file, the 28-character header first, is as a file written with the new text.
        Assert.Equal(IO.File.ReadAllBytes(WriteWTF("Hello", longer, "Bye")), IO.File.ReadAllBytes(path))
    End Sub

    ''' <summary>
    ''' A second save finds the .bak of the first in place and still replaces the whole file.
    ''' </summary>
    <Fact>
    Public Sub SavingShorterAgainLeavesNothingOfTheOldFile()
        Dim path As String = WriteWTF("A long first message", "B")
        Using answers As New Dialogs
            For Each message In {"A shorter one", "A"}
                Dim editor = OpenWTF()
                EditCell(editor.DataGrid1, 0, 3, message)
                editor.btnSave.PerformClick()
                editor.Close()
            Next
        End Using
        Assert.Equal(IO.File.ReadAllBytes(WriteWTF("A", "B")), IO.File.ReadAllBytes(path))
    End Sub

    ''' <summary>
    ''' A file that can be neither moved nor written (made immutable) is not reported saved.
    ''' </summary>
    <Fact>
    Public Sub SavingALockedFileSaysNothingSaved()
        Dim path As String = WriteWTF("Hello")
        Try
            Using answers As New Dialogs
                Dim editor = OpenWTF()
                Process.Start("chattr", "+i " & path).WaitForExit()
                EditCell(editor.DataGrid1, 0, 3, "Changed")
                editor.btnSave.PerformClick()
                Assert.DoesNotContain("File Saved", answers.Texts)
                editor.Close()
            End Using
        Finally
            Process.Start("chattr", "-i " & path).WaitForExit()
        End Try
        Assert.Equal(IO.File.ReadAllBytes(WriteWTF("Hello")), IO.File.ReadAllBytes(path))
    End Sub

    ''' <summary>
    ''' Closing without an edit asks nothing; closing after one asks to save and saves on Yes.
    ''' </summary>
    <Fact>
    Public Sub ClosingAfterAnEditPromptsAndSaves()
        Dim path As String = WriteWTF("One", "Two", "Three")
        Using answers As New Dialogs
            Dim editor = OpenWTF()
            editor.Close()
            Assert.Empty(answers.Texts)
            editor = OpenWTF()
            EditCell(editor.DataGrid1, 2, 3, "Three and more")
            EditCell(editor.DataGrid1, 0, 3, "One")
            editor.Close()
            Assert.Equal({"     You Have Made Changes" & vbCrLf & "             Save Changes?", "File Saved"}, answers.Texts)
        End Using
        Assert.Equal(IO.File.ReadAllBytes(WriteWTF("One", "Two", "Three and more")), IO.File.ReadAllBytes(path))

        ' An edit is also noted when the user turns to another map.
        path = WriteMSB()
        Using answers As New Dialogs
            Dim editor = OpenMSB()
            EditCell(editor.DataGrid1, 0, 9, 7)
            editor.nudMap.Value = 2
            editor.Close()
            Assert.Equal(2, answers.Texts.Count)
        End Using
        Assert.Equal("3	0	30	50	51	60	61	-1	7", IO.File.ReadAllLines(path)(5))
    End Sub

    Private Const Spawns As String =
        "// monsters" & vbCrLf & "1" & vbCrLf &
        "0" & vbTab & "1" & vbTab & "30" & vbTab & "100" & vbTab & "110" & vbTab & "120" & vbTab & "130" & vbTab & "-1" & vbTab & "5" & vbCrLf &
        "2  2  30  10  11  20  21  -1  3 // spot" & vbCrLf & "end" & vbCrLf & "2" & vbCrLf &
        "3 0 30 50 51 60 61 -1 4" & vbCrLf & "4 2 30 70 71 80 81 -1 2" & vbCrLf & "end" & vbCrLf

    Private Shared Function OpenMSB() As FenraTo.ServerMSB
        Return Dialogs.OpenFromMenu(Of FenraTo.ServerMSB)(Function(main) main.menuMSBMap)
    End Function

    ''' <summary>
    ''' The grid's rows, each as "Type Number Map Distance X1 Y1 X2 Y2 Direction Count".
    ''' </summary>
    Private Shared Function Shown(ByVal editor As FenraTo.ServerMSB) As String
        Dim rows As New List(Of String)
        For Each row As FenraTo.SMSBRow In editor.DataGrid1.DataSource
            rows.Add(String.Join(" ", row.Type, row.Number, row.Map, row.Distance, row.X1, row.Y1, row.X2, row.Y2, row.Direction, row.Count))
        Next
        Return String.Join(", ", rows)
    End Function

    Private Shared Function WriteMSB() As String
        FenraTo.ServerPath = Dialogs.TempFolder()
        Dim path As String = IO.Path.Combine(FenraTo.ServerPath, "Data", "monstersetbase.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, Spawns)
        Return path
    End Function

    <Fact>
    Public Sub SpawnsOfTheChosenMapAreEditedAndSavedWithTheOthers()
        Dim path As String = WriteMSB()
        Using answers As New Dialogs
            Dim editor = OpenMSB()
            editor.nudMap.Value = 2
            Assert.Equal("1 2 2 30 10 11 20 21 -1 3, 2 4 2 30 70 71 80 81 -1 2", Shown(editor))
            EditCell(editor.DataGrid1, 1, 9, 9)
            editor.nudMap.Value = 0
            Assert.Equal("2 3 0 30 50 51 60 61 -1 4", Shown(editor))
            editor.btnSave.PerformClick()
            editor.Close()
            Assert.Equal({"File Saved"}, answers.Texts)

            editor = OpenMSB()
            Assert.Equal("2 3 0 30 50 51 60 61 -1 4", Shown(editor))
            editor.nudMap.Value = 2
            Assert.Equal("1 2 2 30 10 11 20 21 -1 3, 2 4 2 30 70 71 80 81 -1 9", Shown(editor))
            editor.Close()
        End Using
        Assert.Equal({"1", "0	1	30	100	110	120	130	-1	5", "2	2	30	10	11	20	21	-1	3", "end",
                      "2", "3	0	30	50	51	60	61	-1	4", "4	2	30	70	71	80	81	-1	9", "end"}, IO.File.ReadAllLines(path))
    End Sub
End Class
