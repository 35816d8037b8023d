''' <summary>
''' Lets the operator edit the warps in MyGSFun.DLL (name, map number, X and Y): they are loaded
''' when the form opens and written back in place on Save.
''' </summary>
Public Class MyGSFunDllWarp
    Private m_Warpfile As New MGSFWarpGridData
    Private MyGSFunWarps() As MGSFFunctions.MYGSWarp
    Private MyPath As String

    Private Sub MyGSFunDllWarp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MyPath = ServerPath & "\GameServer\MyGSFun.DLL"
        MyGSFunWarps = MGSFFunctions.GetMYGSWarpInfo(MyPath)
        ' Rows cannot be added or removed: each row is written back over its own record.
        m_Warpfile.Bind(DataGrid1, MyGSFunWarps, "Name", "Map", "X", "Y")
        For Each col As DataGridColumnStyle In DataGrid1.TableStyles(0).GridColumnStyles
            col.Width = IIf(col.MappingName = "Name", 100, 40)
        Next
    End Sub

    Private Sub MyGSFunDllWarp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_Warpfile.HasUpdates AndAlso CommonFunctions.PromptToSave() Then btnSave.PerformClick()
    End Sub

    Private Sub DataUnload()
        MyGSFunWarps = m_Warpfile.Records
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
    Inherits TableGridData(Of MGSFFunctions.MYGSWarp, MGSFWarpRow)
End Class

''' <summary>
''' Wraps one MYGSWarp for the grid; its Offset is kept for the write back.
''' </summary>
Public Class MGSFWarpRow
    Inherits TableRow(Of MGSFFunctions.MYGSWarp)

    Public Property Name() As String
        Get
            Return m_MyData.Name
        End Get
        Set(ByVal Value As String)
            m_MyData.Name = Value
            Parent.HasUpdates = True
        End Set
    End Property
    Public Property Map() As Integer
        Get
            Return m_MyData.Map
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Map = Value
            Parent.HasUpdates = True
        End Set
    End Property
    Public Property X() As Integer
        Get
            Return m_MyData.X
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X = Value
            Parent.HasUpdates = True
        End Set
    End Property
    Public Property Y() As Integer
        Get
            Return m_MyData.Y
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y = Value
            Parent.HasUpdates = True
        End Set
    End Property
End Class
