''' <summary>
''' Lets the user rename commands stored in GameServer\MyGSFun.DLL under ServerPath. On load, the
''' command array is read from that file into a field, and its names are shown in text boxes txtCmd1
''' to txtCmd40, where box N shows index N-1. Saving copies the box text back into the same array
''' and writes the whole array to the same file. The field is the only state shared between loading
''' and saving, so SaveCmds relies on Load having filled it first. Indexes 0 to 28 are always used,
''' and indexes 29 to 39 are used only when the array's upper bound is not 28.
''' </summary>
Public Class MyGSFunDLLCmd
    ''' <summary>
    ''' Filled once in Load and changed in place by SaveCmds, so any parts of each entry other than
    ''' Name keep the values read from the file.
    ''' </summary>
    Private MyGSFunCmds() As MGSFFunctions.MYGSCommand
    Private Sub MyGSFunDLLCmd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' SaveCmds builds this same path, so reading and writing target the same file.
        Dim MyPath As String = ServerPath & "\GameServer\MyGSFun.DLL"
        MyGSFunCmds = MGSFFunctions.GetMYGSCmdInfo(MyPath)
        ' Indexes 0 to 28 are read without a bounds check, so this code expects at least 29
        ' entries.
        txtCmd1.Text = MyGSFunCmds(0).Name
        txtCmd2.Text = MyGSFunCmds(1).Name
        txtCmd3.Text = MyGSFunCmds(2).Name
        txtCmd4.Text = MyGSFunCmds(3).Name
        txtCmd5.Text = MyGSFunCmds(4).Name
        txtCmd6.Text = MyGSFunCmds(5).Name
        txtCmd7.Text = MyGSFunCmds(6).Name
        txtCmd8.Text = MyGSFunCmds(7).Name
        txtCmd9.Text = MyGSFunCmds(8).Name
        txtCmd10.Text = MyGSFunCmds(9).Name
        txtCmd11.Text = MyGSFunCmds(10).Name
        txtCmd12.Text = MyGSFunCmds(11).Name
        txtCmd13.Text = MyGSFunCmds(12).Name
        txtCmd14.Text = MyGSFunCmds(13).Name
        txtCmd15.Text = MyGSFunCmds(14).Name
        txtCmd16.Text = MyGSFunCmds(15).Name
        txtCmd17.Text = MyGSFunCmds(16).Name
        txtCmd18.Text = MyGSFunCmds(17).Name
        txtCmd19.Text = MyGSFunCmds(18).Name
        txtCmd20.Text = MyGSFunCmds(19).Name
        txtCmd21.Text = MyGSFunCmds(20).Name
        txtCmd22.Text = MyGSFunCmds(21).Name
        txtCmd23.Text = MyGSFunCmds(22).Name
        txtCmd24.Text = MyGSFunCmds(23).Name
        txtCmd25.Text = MyGSFunCmds(24).Name
        txtCmd26.Text = MyGSFunCmds(25).Name
        txtCmd27.Text = MyGSFunCmds(26).Name
        txtCmd28.Text = MyGSFunCmds(27).Name
        txtCmd29.Text = MyGSFunCmds(28).Name
        ' An upper bound of 28 means 29 entries. In that case boxes 30 to 40 stay empty and
        ' disabled. Any other upper bound reads indexes 29 to 39.
        If UBound(MyGSFunCmds) = 28 Then
            txtCmd30.Enabled = False
            txtCmd31.Enabled = False
            txtCmd32.Enabled = False
            txtCmd33.Enabled = False
            txtCmd34.Enabled = False
            txtCmd35.Enabled = False
            txtCmd36.Enabled = False
            txtCmd37.Enabled = False
            txtCmd38.Enabled = False
            txtCmd39.Enabled = False
            txtCmd40.Enabled = False
        Else
            txtCmd30.Text = MyGSFunCmds(29).Name
            txtCmd31.Text = MyGSFunCmds(30).Name
            txtCmd32.Text = MyGSFunCmds(31).Name
            txtCmd33.Text = MyGSFunCmds(32).Name
            txtCmd34.Text = MyGSFunCmds(33).Name
            txtCmd35.Text = MyGSFunCmds(34).Name
            txtCmd36.Text = MyGSFunCmds(35).Name
            txtCmd37.Text = MyGSFunCmds(36).Name
            txtCmd38.Text = MyGSFunCmds(37).Name
            txtCmd39.Text = MyGSFunCmds(38).Name
            txtCmd40.Text = MyGSFunCmds(39).Name
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The file is written before the confirmation box appears, so the message follows a
        ' completed SetMYGSCmdInfo call.
        SaveCmds()
        MsgBox("MyGSFun Updated")
    End Sub
    Private Sub SaveCmds()
        ' Only Name is overwritten on each entry, and the text is copied exactly as typed,
        ' including empty text.
        MyGSFunCmds(0).Name = txtCmd1.Text
        MyGSFunCmds(1).Name = txtCmd2.Text
        MyGSFunCmds(2).Name = txtCmd3.Text
        MyGSFunCmds(3).Name = txtCmd4.Text
        MyGSFunCmds(4).Name = txtCmd5.Text
        MyGSFunCmds(5).Name = txtCmd6.Text
        MyGSFunCmds(6).Name = txtCmd7.Text
        MyGSFunCmds(7).Name = txtCmd8.Text
        MyGSFunCmds(8).Name = txtCmd9.Text
        MyGSFunCmds(9).Name = txtCmd10.Text
        MyGSFunCmds(10).Name = txtCmd11.Text
        MyGSFunCmds(11).Name = txtCmd12.Text
        MyGSFunCmds(12).Name = txtCmd13.Text
        MyGSFunCmds(13).Name = txtCmd14.Text
        MyGSFunCmds(14).Name = txtCmd15.Text
        MyGSFunCmds(15).Name = txtCmd16.Text
        MyGSFunCmds(16).Name = txtCmd17.Text
        MyGSFunCmds(17).Name = txtCmd18.Text
        MyGSFunCmds(18).Name = txtCmd19.Text
        MyGSFunCmds(19).Name = txtCmd20.Text
        MyGSFunCmds(20).Name = txtCmd21.Text
        MyGSFunCmds(21).Name = txtCmd22.Text
        MyGSFunCmds(22).Name = txtCmd23.Text
        MyGSFunCmds(23).Name = txtCmd24.Text
        MyGSFunCmds(24).Name = txtCmd25.Text
        MyGSFunCmds(25).Name = txtCmd26.Text
        MyGSFunCmds(26).Name = txtCmd27.Text
        MyGSFunCmds(27).Name = txtCmd28.Text
        MyGSFunCmds(28).Name = txtCmd29.Text
        ' This mirrors Load's check. With 29 entries, boxes 30 to 40 are skipped, so their
        ' disabled text never reaches the array.
        If UBound(MyGSFunCmds) > 28 Then
            MyGSFunCmds(29).Name = txtCmd30.Text
            MyGSFunCmds(30).Name = txtCmd31.Text
            MyGSFunCmds(31).Name = txtCmd32.Text
            MyGSFunCmds(32).Name = txtCmd33.Text
            MyGSFunCmds(33).Name = txtCmd34.Text
            MyGSFunCmds(34).Name = txtCmd35.Text
            MyGSFunCmds(35).Name = txtCmd36.Text
            MyGSFunCmds(36).Name = txtCmd37.Text
            MyGSFunCmds(37).Name = txtCmd38.Text
            MyGSFunCmds(38).Name = txtCmd39.Text
            MyGSFunCmds(39).Name = txtCmd40.Text
        End If
        Dim MyPath As String = ServerPath & "\GameServer\MyGSFun.DLL"
        ' The whole array goes back to the file, including entries whose names were not changed.
        MGSFFunctions.SetMYGSCmdInfo(MyPath, MyGSFunCmds)
    End Sub
End Class
