''' <summary>
''' Reads and writes the command table and the warp table of MyGSFun.DLL. Both tables are found by
''' their content; each entry is written back over its own bytes, so the file keeps its length and
''' every byte outside the entries.
'''
''' Command table: a run of slots of one fixed length, starting at the first "/" byte in the file.
''' Each slot holds a command name that begins with "/", ends with a zero byte and is padded with
''' zeros to the end of the slot. The slot length is the distance from the first "/" to the next
''' "/" after the first name's zero byte. The run ends at the first slot that does not begin with
''' "/" (or at the end of the file). MyGSFunDLLCmd expects 29 or 40 slots.
'''
''' Warp table: starts right after the last command slot. Each record is 28 bytes: the warp name
''' in 16 bytes (zero-terminated, zero-padded), then the map number, X and Y, each a 32-bit
''' little-endian integer. The table ends at a record whose name is empty (first byte zero) or at
''' the end of the file.
''' </summary>
Public Module MGSFFunctions
    Public Structure MYGSCommand
        Dim Name As String
        Dim Offset As Integer
        Dim Length As Integer
    End Structure

    Public Structure MYGSWarp
        Dim Name As String
        Dim Map As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim Offset As Integer
    End Structure

    Const WarpName As Integer = 16
    Const WarpLength As Integer = WarpName + 12

    Function GetMYGSCmdInfo(ByVal path As String) As MYGSCommand()
        Return ParseCmds(ReadLFile(path))
    End Function

    ''' <summary>
    ''' Each Name is cut to its slot length less one, so the slot keeps its zero byte.
    ''' </summary>
    Sub SetMYGSCmdInfo(ByVal path As String, ByVal cmds() As MYGSCommand)
        Dim fb() As Byte = ReadLFile(path)
        For Each c As MYGSCommand In cmds
            PutName(fb, c.Offset, c.Length, c.Name)
        Next
        WriteLFile(path, fb)
    End Sub

    Function GetMYGSWarpInfo(ByVal path As String) As MYGSWarp()
        Dim fb() As Byte = ReadLFile(path)
        Dim cmds() As MYGSCommand = ParseCmds(fb)
        Dim i As Integer = cmds(UBound(cmds)).Offset + cmds(UBound(cmds)).Length
        Dim warps(-1) As MYGSWarp
        While i < fb.Length AndAlso fb(i) <> 0
            ReDim Preserve warps(warps.Length)
            With warps(UBound(warps))
                .Offset = i
                .Name = GetName(fb, i, WarpName)
                .Map = BitConverter.ToInt32(fb, i + WarpName)
                .X = BitConverter.ToInt32(fb, i + WarpName + 4)
                .Y = BitConverter.ToInt32(fb, i + WarpName + 8)
            End With
            i += WarpLength
        End While
        Return warps
    End Function

    Sub SetMYGSWarpInfo(ByVal path As String, ByVal warps() As MYGSWarp)
        Dim fb() As Byte = ReadLFile(path)
        For Each w As MYGSWarp In warps
            PutName(fb, w.Offset, WarpName, w.Name)
            BitConverter.GetBytes(w.Map).CopyTo(fb, w.Offset + WarpName)
            BitConverter.GetBytes(w.X).CopyTo(fb, w.Offset + WarpName + 4)
            BitConverter.GetBytes(w.Y).CopyTo(fb, w.Offset + WarpName + 8)
        Next
        WriteLFile(path, fb)
    End Sub

    Private Function ParseCmds(ByVal fb() As Byte) As MYGSCommand()
        Dim i As Integer = Array.IndexOf(fb, CByte(47))
        Dim slot As Integer = Array.IndexOf(fb, CByte(47), Array.IndexOf(fb, CByte(0), i)) - i
        Dim cmds(-1) As MYGSCommand
        While i < fb.Length AndAlso fb(i) = 47
            ReDim Preserve cmds(cmds.Length)
            cmds(UBound(cmds)).Name = GetName(fb, i, slot)
            cmds(UBound(cmds)).Offset = i
            cmds(UBound(cmds)).Length = slot
            i += slot
        End While
        Return cmds
    End Function

    ''' <summary>
    ''' The bytes up to the first zero, or the whole field when it has none.
    ''' </summary>
    Private Function GetName(ByVal fb() As Byte, ByVal offset As Integer, ByVal length As Integer) As String
        Dim name As String = ""
        Dim j As Integer
        For j = offset To offset + length - 1
            If fb(j) = 0 Then Exit For
            name = name & Chr(fb(j))
        Next
        Return name
    End Function

    Private Sub PutName(ByVal fb() As Byte, ByVal offset As Integer, ByVal length As Integer, ByVal name As String)
        Dim j As Integer
        For j = 0 To length - 1
            If j < Len(name) And j < length - 1 Then fb(offset + j) = Asc(Mid(name, j + 1, 1)) Else fb(offset + j) = 0
        Next
    End Sub
End Module
