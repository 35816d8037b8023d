#Region " Imports "
Imports System.Windows.Forms
#End Region

''' <summary>
''' Monster spawns by map. frmMain sets only filepath; the file is filepath + "monstersetbase.txt".
''' The grid shows the spawns of the map chosen in nudMap; Save writes the spawns of every map.
''' </summary>
Public Class ServerMSB
    Inherits System.Windows.Forms.Form

    Private m_SMSBfile As New SMSBGridData
    Friend filename As String = "monstersetbase.txt"
    Friend filepath As String
    Friend SMSBData() As Globals.SMonSB

    Private Sub ServerMSB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Globals.Appname + " - " + filename
        SMSBData = TXTFunctions.ParseServerMSB(CommonFunctions.ReadTXTFile(filepath + filename))
        ShowMap()
        Dim tableStyle As DataGridTableStyle = m_SMSBfile.TableStyle("Type", "Number", "Map", "Distance", "X1", "Y1", "X2", "Y2", "Direction", "Count")
        DataGrid1.TableStyles.Add(tableStyle)
    End Sub

    ''' <summary>
    ''' Puts the grid's edits back into SMSBData, then fills the grid with the chosen map's spawns.
    ''' </summary>
    Private Sub ShowMap()
        ' Ending the current row's edit raises HasUpdates, as leaving the row would.
        Me.BindingContext(m_SMSBfile).EndCurrentEdit()
        DataUnload()
        ' The list is refilled unbound, so the grid takes the new rows all at once.
        DataGrid1.DataSource = Nothing
        m_SMSBfile.Clear()
        For recno As Integer = 0 To UBound(SMSBData)
            If SMSBData(recno).Map = nudMap.Value Then
                m_SMSBfile.Add(New SMSBRow With {.Record = SMSBData(recno)})
            End If
        Next
        DataGrid1.DataSource = m_SMSBfile
    End Sub

    Private Sub nudMap_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMap.ValueChanged
        ShowMap()
    End Sub

    ''' <summary>
    ''' Each row goes back to the record it was made from, found by the record's Index.
    ''' </summary>
    Private Sub DataUnload()
        For Each row As SMSBRow In m_SMSBfile
            SMSBData(row.Record.Index) = row.Record
        Next
    End Sub

    ''' <summary>
    ''' The close is never cancelled, so the form closes whether or not the user saves.
    ''' </summary>
    Private Sub ServerMSB_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_SMSBfile.HasUpdates AndAlso CommonFunctions.PromptToSave() Then SaveFile()
    End Sub

    Private Sub SaveFile()
        m_SMSBfile.HasUpdates = False
        DataUnload()
        If CommonFunctions.WriteTXTFile(filepath + filename, TXTFunctions.EncodeServerMSB(SMSBData)) Then
            MsgBox("File Saved")
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFile()
    End Sub
End Class

Public Class SMSBGridData
    Inherits TableGridData(Of Globals.SMonSB, SMSBRow)
End Class

''' <summary>
''' Type is the section the spawn stands in; Save writes the records section by section.
''' </summary>
Public Class SMSBRow
    Inherits TableRow(Of Globals.SMonSB)

    Public ReadOnly Property Type() As Integer
        Get
            Return m_MyData.Type
        End Get
    End Property
    Public Property Number() As Integer
        Get
            Return m_MyData.Number
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Number = Value
        End Set
    End Property
    Public Property Map() As Integer
        Get
            Return m_MyData.Map
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Map = Value
        End Set
    End Property
    Public Property Distance() As Integer
        Get
            Return m_MyData.Distance
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Distance = Value
        End Set
    End Property
    Public Property X1() As Integer
        Get
            Return m_MyData.X1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X1 = Value
        End Set
    End Property
    Public Property Y1() As Integer
        Get
            Return m_MyData.Y1
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y1 = Value
        End Set
    End Property
    Public Property X2() As Integer
        Get
            Return m_MyData.X2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.X2 = Value
        End Set
    End Property
    Public Property Y2() As Integer
        Get
            Return m_MyData.Y2
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Y2 = Value
        End Set
    End Property
    Public Property Direction() As Integer
        Get
            Return m_MyData.Direction
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Direction = Value
        End Set
    End Property
    Public Property Count() As Integer
        Get
            Return m_MyData.Count
        End Get
        Set(ByVal Value As Integer)
            m_MyData.Count = Value
        End Set
    End Property
End Class
