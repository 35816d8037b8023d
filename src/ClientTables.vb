Option Strict Off
Imports System.ComponentModel

''' <summary>
''' What the client table editors share: reading and saving a table file record by record, the
''' layout of their window, and the grid list and row classes that their own list and row classes
''' inherit.
''' </summary>
Public Module ClientTables

    ''' <summary>
    ''' The start index that DecryptSBMD and EncryptSBMD add at each record boundary so that the
    ''' mask restarts at index 0 with every record: 52 gives 2, 60 gives 0, 76 gives 2, 80 gives 1.
    ''' </summary>
    Public Function RecordJump(ByVal recordsize As Integer) As Integer
        Return (3 - recordsize Mod 3) Mod 3
    End Function

    ''' <summary>
    ''' The file at path, decrypted record by record.
    ''' </summary>
    Public Function ReadTable(ByVal path As String, ByVal recordsize As Integer) As Array
        Return BMDFuntions.DecryptSBMD(ReadLFile(path), recordsize, 0, RecordJump(recordsize))
    End Function

    ''' <summary>
    ''' Encrypts data record by record and writes it to filepath &amp; filename, the old file kept
    ''' as .bak. With crc the data ends in the 4 trailing bytes, and FixCRC then fills them with
    ''' the file's checksum.
    ''' </summary>
    Public Sub SaveTable(ByVal filepath As String, ByVal filename As String, ByVal data As Array, ByVal recordsize As Integer, ByVal crc As Boolean)
        Dim d() As Byte = BMDFuntions.EncryptSBMD(data, recordsize, 0, RecordJump(recordsize))
        If WriteLFile(filepath & filename, d) Then
            If Not crc OrElse FixCRC(filepath, filename) Then MsgBox("File Saved")
        End If
    End Sub

    ''' <summary>
    ''' A client table editor's window: the grid fills it above a Save button.
    ''' </summary>
    Public Sub LayOutTable(ByVal form As Form, ByVal grid As DataGrid, ByVal save As Button)
        CType(grid, ISupportInitialize).BeginInit()
        form.SuspendLayout()
        grid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grid.CaptionVisible = False
        grid.Location = New Point(0, 0)
        grid.Size = New Size(400, 250)
        grid.Name = "DataGrid1"
        save.Anchor = AnchorStyles.Bottom
        save.Location = New Point(152, 260)
        save.Size = New Size(96, 24)
        save.Name = "btnSave"
        save.Text = "Save"
        form.ClientSize = New Size(400, 294)
        form.Controls.Add(save)
        form.Controls.Add(grid)
        CType(grid, ISupportInitialize).EndInit()
        form.ResumeLayout(False)
    End Sub
End Module
