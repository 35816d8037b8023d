Option Strict Off

''' <summary>
''' What the client table editors share: reading and saving a table file record by record. Their
''' window layout and grid classes are in TableGrid.vb.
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
End Module
