#Region " Imports "
Imports System.Windows.Forms
#End Region

''' <summary>
''' The grid editor that ServerMItem, ServerSkill, ServerMSkill and ServerGate share: one row R a
''' record S of the table, one column a field. Set filepath and filename before Show; Load reads
''' filepath + filename with the form's parser, Save writes the records back with its encoder.
''' </summary>
Public Class ServerTable(Of S, R As {TableRow(Of S), New})
    Inherits System.Windows.Forms.Form

    Private m_file As New TableGridData(Of S, R)
    Friend filename As String
    Friend filepath As String
    Private TableData() As S
    Private m_Parse As Func(Of String(), S())
    Private m_Encode As Func(Of S(), String())
    Private m_Columns() As String

    ''' <summary>
    ''' columns names the row properties shown, in order.
    ''' </summary>
    Protected Sub New(ByVal parse As Func(Of String(), S()), ByVal encode As Func(Of S(), String()), ByVal ParamArray columns() As String)
        InitializeComponent()
        m_Parse = parse
        m_Encode = encode
        m_Columns = columns
    End Sub

    Private Sub ServerTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Globals.Appname + " - " + filename
        TableData = m_Parse(CommonFunctions.ReadTXTFile(filepath + filename))
        ' Row i is TableData(i); SaveFile writes back by that same index.
        For recno As Integer = 0 To UBound(TableData)
            m_file.Add(New R With {.Record = TableData(recno)})
        Next
        DataGrid1.DataSource = m_file
        Dim tableStyle As DataGridTableStyle = m_file.TableStyle(m_Columns)
        If tableStyle.GridColumnStyles.Contains("Name") Then tableStyle.GridColumnStyles("Name").Width = 150
        DataGrid1.TableStyles.Add(tableStyle)
    End Sub

    ''' <summary>
    ''' The close is never cancelled, so the form closes whether or not the user saves.
    ''' </summary>
    Private Sub ServerTable_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If m_file.HasUpdates AndAlso CommonFunctions.PromptToSave() Then SaveFile()
    End Sub

    Private Sub SaveFile()
        m_file.HasUpdates = False
        For recno As Integer = 0 To m_file.Count - 1
            TableData(recno) = m_file(recno).Record
        Next
        If CommonFunctions.WriteTXTFile(filepath + filename, m_Encode(TableData)) Then
            MsgBox("File Saved")
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFile()
    End Sub
End Class
