Public Module GSFunctions
    Function GetGSVersion(ByVal fb As Array) As Integer
        Dim ver As Integer
        Dim pattern() As Byte = {&HCD, &H1, &H0, &H0, &H75, &HC, &HC7, &H45, &HF0}
        Dim i, j As Integer
        Dim matched As Boolean

        ' Every offset is tested, as the signature may begin at any byte.
        For i = 0 To UBound(fb)
            ' Stops before fb(i + j) would read past the array's end.
            If i + UBound(pattern) > UBound(fb) Then
                matched = False
                Exit For
            End If
            matched = True
            For j = 0 To UBound(pattern)
                If pattern(j) <> fb(i + j) Then matched = False : Exit For
            Next
            If matched Then
                ver = i
                Exit For
            End If
        Next
        ' Zero means either no match or a match at offset 0.
        Return ver
    End Function
End Module
