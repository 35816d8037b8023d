''' <summary>
''' Lets the operator edit the warps in MyGSFun.DLL (name, map number, X and Y): they are loaded
''' when the form opens and written back in place on Save.
''' </summary>
Public Class MyGSFunDllWarp
    Private m_Warpfile As MGSFWarpGridData
    Private MyGSFunWarps() As MGSFFunctions.MYGSWarp
    Private MyPath As String

    Private Sub MyGSFunDllWarp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyPath = ServerPath & "\GameServer\MyGSFun.DLL"
        MyGSFunWarps = MGSFFunctions.GetMYGSWarpInfo(MyPath)
        ' Rows cannot be added or removed: each row is written back over its own record.
        m_Warpfile = New MGSFWarpGridData With {.AllowNew = False, .AllowRemove = False}
        For Each w As MGSFFunctions.MYGSWarp In MyGSFunWarps
            m_Warpfile.Add(New MGSFWarpRow With {.Parent = m_Warpfile, .Warp = w})
        Next
        DataGrid1.DataSource = m_Warpfile

        Dim tableStyle As New DataGridTableStyle
        tableStyle.MappingName = "MGSFWarpGridData"
        For Each field As String In New String() {"Name", "Map", "X", "Y"}
            Dim col As New DataGridTextBoxColumn
            col.MappingName = field
            col.HeaderText = field
            col.Width = IIf(field = "Name", 100, 40)
            tableStyle.GridColumnStyles.Add(col)
        Next
        DataGrid1.TableStyles.Add(tableStyle)
    End Sub

    Private Sub MyGSFunDllWarp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_Warpfile.HasUpdates AndAlso CommonFunctions.PromptToSave() Then btnSave.PerformClick()
    End Sub

    Private Sub DataUnload()
        Dim recno As Integer
        For recno = 0 To m_Warpfile.Count - 1
            MyGSFunWarps(recno) = m_Warpfile(recno).Warp
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_Warpfile.HasUpdates = False
        DataUnload()
        MGSFFunctions.SetMYGSWarpInfo(MyPath, MyGSFunWarps)
        MsgBox("MyGSFun Updated")
    End Sub
End Class

''' <summary>
''' The warps shown in the grid. HasUpdates is set by any edit of a row.
''' </summary>
Public Class MGSFWarpGridData
    Inherits System.ComponentModel.BindingList(Of MGSFWarpRow)
    Public HasUpdates As Boolean
End Class

''' <summary>
''' Wraps one MYGSWarp for the grid; its Offset is kept for the write back.
''' </summary>
Public Class MGSFWarpRow
    Friend Parent As MGSFWarpGridData
    Friend Warp As MGSFFunctions.MYGSWarp

    Public Property Name() As String
        Get
            Return Warp.Name
        End Get
        Set(ByVal Value As String)
            Warp.Name = Value
            Parent.HasUpdates = True
        End Set
    End Property
    Public Property Map() As Integer
        Get
            Return Warp.Map
        End Get
        Set(ByVal Value As Integer)
            Warp.Map = Value
            Parent.HasUpdates = True
        End Set
    End Property
    Public Property X() As Integer
        Get
            Return Warp.X
        End Get
        Set(ByVal Value As Integer)
            Warp.X = Value
            Parent.HasUpdates = True
        End Set
    End Property
    Public Property Y() As Integer
        Get
            Return Warp.Y
        End Get
        Set(ByVal Value As Integer)
            Warp.Y = Value
            Parent.HasUpdates = True
        End Set
    End Property
End Class
