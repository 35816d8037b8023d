' Writes integer values typed into the form's text boxes into the shared byte buffer fb, four
' bytes per value, so that fb mirrors what the user entered. SetDSInfo, SetBCInfo and SetCCInfo
' each write a run of min/max pairs starting at the base passed in, then an MG run of the same
' shape directly after it. SetJewelPrices writes five single values at fixed distances from
' jeweloffset. All four read class-level state (fb, baseoffset, jeweloffset, is1x), so fb must
' already be sized and those offsets set before any of them is called. When the relevant offset is
' zero, the method returns without writing anything.
Option Strict Off
Option Explicit On
Partial Public Class ClientSerial
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Lays out 8 bytes per DS row (min at +0, max at +4), then the MG rows at intva. For example,
	''' with dsbase = 1000 and is1x False, DS occupies 1000..1031 and MG 1032..1063 (64 bytes). With
	''' is1x True, DS occupies 1000..1047 and MG 1048..1095 (96 bytes).
	''' </summary>
	Private Sub SetDSInfo(ByVal dsbase As Integer)
		
		' Start of the MG block; it depends on how many DS rows were written before it.
		Dim intva As Integer
		
		Dim tBArr() As Byte
		' The guard tests the class-level baseoffset, not dsbase, so a nonzero dsbase is still
		' skipped whenever baseoffset is 0.
		If baseoffset = 0 Then
			Exit Sub
		End If
		
		ReDim tBArr(3)
		' Default for four DS rows (4 × 8 bytes). It is moved to +48 below when two extra rows are
		' written.
		intva = dsbase + 32
		' CInt throws if the text is empty or not numeric, or if the value overflows Integer, and
		' it rounds any fraction. Bytes already copied into fb stay changed when a later box
		' fails. Element 0 of the converted array goes to the lowest address of each 4-byte slot.
		tBArr = CVTIntegerToByte(CInt(txtDS1Min.Text))
		fb(dsbase) = tBArr(0)
		fb(dsbase + 1) = tBArr(1)
		fb(dsbase + 2) = tBArr(2)
		fb(dsbase + 3) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtDS1Max.Text))
		fb(dsbase + 4) = tBArr(0)
		fb(dsbase + 5) = tBArr(1)
		fb(dsbase + 6) = tBArr(2)
		fb(dsbase + 7) = tBArr(3)
		
		
		tBArr = CVTIntegerToByte(CInt(txtDS2Min.Text))
		fb(dsbase + 8) = tBArr(0)
		fb(dsbase + 9) = tBArr(1)
		fb(dsbase + 10) = tBArr(2)
		fb(dsbase + 11) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtDS2Max.Text))
		fb(dsbase + 12) = tBArr(0)
		fb(dsbase + 13) = tBArr(1)
		fb(dsbase + 14) = tBArr(2)
		fb(dsbase + 15) = tBArr(3)
		
		
		tBArr = CVTIntegerToByte(CInt(txtDS3Min.Text))
		fb(dsbase + 16) = tBArr(0)
		fb(dsbase + 17) = tBArr(1)
		fb(dsbase + 18) = tBArr(2)
		fb(dsbase + 19) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtDS3Max.Text))
		fb(dsbase + 20) = tBArr(0)
		fb(dsbase + 21) = tBArr(1)
		fb(dsbase + 22) = tBArr(2)
		fb(dsbase + 23) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtDS4Min.Text))
		fb(dsbase + 24) = tBArr(0)
		fb(dsbase + 25) = tBArr(1)
		fb(dsbase + 26) = tBArr(2)
		fb(dsbase + 27) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtDS4Max.Text))
		fb(dsbase + 28) = tBArr(0)
		fb(dsbase + 29) = tBArr(1)
		fb(dsbase + 30) = tBArr(2)
		fb(dsbase + 31) = tBArr(3)
		
		' Rows 5 and 6 exist only in the is1x layout. Without them the MG block follows row 4
		' directly.
		If is1x Then
			tBArr = CVTIntegerToByte(CInt(txtDS5Min.Text))
			fb(dsbase + 32) = tBArr(0)
			fb(dsbase + 33) = tBArr(1)
			fb(dsbase + 34) = tBArr(2)
			fb(dsbase + 35) = tBArr(3)
			
			tBArr = CVTIntegerToByte(CInt(txtDS5Max.Text))
			fb(dsbase + 36) = tBArr(0)
			fb(dsbase + 37) = tBArr(1)
			fb(dsbase + 38) = tBArr(2)
			fb(dsbase + 39) = tBArr(3)
			
			tBArr = CVTIntegerToByte(CInt(txtDS6Min.Text))
			fb(dsbase + 40) = tBArr(0)
			fb(dsbase + 41) = tBArr(1)
			fb(dsbase + 42) = tBArr(2)
			fb(dsbase + 43) = tBArr(3)
			
			tBArr = CVTIntegerToByte(CInt(txtDS6Max.Text))
			fb(dsbase + 44) = tBArr(0)
			fb(dsbase + 45) = tBArr(1)
			fb(dsbase + 46) = tBArr(2)
			fb(dsbase + 47) = tBArr(3)
			
			' Shifts the MG block past the two extra rows. Without this line, MG rows 1 and 2
			' would overwrite DS rows 5 and 6.
			intva = dsbase + 48
		End If
		
		
		' MG rows reuse the same 8-byte min/max pattern, relative to intva instead of dsbase.
		tBArr = CVTIntegerToByte(CInt(txtMGDS1Min.Text))
		fb(intva) = tBArr(0)
		fb(intva + 1) = tBArr(1)
		fb(intva + 2) = tBArr(2)
		fb(intva + 3) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS1Max.Text))
		fb(intva + 4) = tBArr(0)
		fb(intva + 5) = tBArr(1)
		fb(intva + 6) = tBArr(2)
		fb(intva + 7) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS2Min.Text))
		fb(intva + 8) = tBArr(0)
		fb(intva + 9) = tBArr(1)
		fb(intva + 10) = tBArr(2)
		fb(intva + 11) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS2Max.Text))
		fb(intva + 12) = tBArr(0)
		fb(intva + 13) = tBArr(1)
		fb(intva + 14) = tBArr(2)
		fb(intva + 15) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS3Min.Text))
		fb(intva + 16) = tBArr(0)
		fb(intva + 17) = tBArr(1)
		fb(intva + 18) = tBArr(2)
		fb(intva + 19) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS3Max.Text))
		fb(intva + 20) = tBArr(0)
		fb(intva + 21) = tBArr(1)
		fb(intva + 22) = tBArr(2)
		fb(intva + 23) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS4Min.Text))
		fb(intva + 24) = tBArr(0)
		fb(intva + 25) = tBArr(1)
		fb(intva + 26) = tBArr(2)
		fb(intva + 27) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGDS4Max.Text))
		fb(intva + 28) = tBArr(0)
		fb(intva + 29) = tBArr(1)
		fb(intva + 30) = tBArr(2)
		fb(intva + 31) = tBArr(3)
		
		' The two extra MG rows follow the same is1x rule as the extra DS rows, so both halves
		' always have the same row count.
		If is1x Then
			tBArr = CVTIntegerToByte(CInt(txtMGDS5Min.Text))
			fb(intva + 32) = tBArr(0)
			fb(intva + 33) = tBArr(1)
			fb(intva + 34) = tBArr(2)
			fb(intva + 35) = tBArr(3)
			
			tBArr = CVTIntegerToByte(CInt(txtMGDS5Max.Text))
			fb(intva + 36) = tBArr(0)
			fb(intva + 37) = tBArr(1)
			fb(intva + 38) = tBArr(2)
			fb(intva + 39) = tBArr(3)
			
			tBArr = CVTIntegerToByte(CInt(txtMGDS6Min.Text))
			fb(intva + 40) = tBArr(0)
			fb(intva + 41) = tBArr(1)
			fb(intva + 42) = tBArr(2)
			fb(intva + 43) = tBArr(3)
			
			tBArr = CVTIntegerToByte(CInt(txtMGDS6Max.Text))
			fb(intva + 44) = tBArr(0)
			fb(intva + 45) = tBArr(1)
			fb(intva + 46) = tBArr(2)
			fb(intva + 47) = tBArr(3)
		End If
		
	End Sub
	
	
	''' <summary>
	''' Always writes seven BC rows and then seven MG rows, with no is1x variant. For example,
	''' bcbase = 2000 fills 2000..2055 with BC and 2056..2111 with MG, 112 bytes in total.
	''' </summary>
	Private Sub SetBCInfo(ByVal bcbase As Integer)
		Dim intva As Integer
		
		Dim tBArr() As Byte
		' Same guard as SetDSInfo: baseoffset, not bcbase, decides whether anything is written.
		If baseoffset = 0 Then
			Exit Sub
		End If
		
		ReDim tBArr(3)
		' Seven rows × 8 bytes = 56, so the MG block starts right after BC row 7's max at
		' +52..+55.
		intva = bcbase + 56
		tBArr = CVTIntegerToByte(CInt(txtBC1Min.Text))
		fb(bcbase) = tBArr(0)
		fb(bcbase + 1) = tBArr(1)
		fb(bcbase + 2) = tBArr(2)
		fb(bcbase + 3) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC1Max.Text))
		fb(bcbase + 4) = tBArr(0)
		fb(bcbase + 5) = tBArr(1)
		fb(bcbase + 6) = tBArr(2)
		fb(bcbase + 7) = tBArr(3)
		
		
		tBArr = CVTIntegerToByte(CInt(txtBC2Min.Text))
		fb(bcbase + 8) = tBArr(0)
		fb(bcbase + 9) = tBArr(1)
		fb(bcbase + 10) = tBArr(2)
		fb(bcbase + 11) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC2Max.Text))
		fb(bcbase + 12) = tBArr(0)
		fb(bcbase + 13) = tBArr(1)
		fb(bcbase + 14) = tBArr(2)
		fb(bcbase + 15) = tBArr(3)
		
		
		tBArr = CVTIntegerToByte(CInt(txtBC3Min.Text))
		fb(bcbase + 16) = tBArr(0)
		fb(bcbase + 17) = tBArr(1)
		fb(bcbase + 18) = tBArr(2)
		fb(bcbase + 19) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC3Max.Text))
		fb(bcbase + 20) = tBArr(0)
		fb(bcbase + 21) = tBArr(1)
		fb(bcbase + 22) = tBArr(2)
		fb(bcbase + 23) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC4Min.Text))
		fb(bcbase + 24) = tBArr(0)
		fb(bcbase + 25) = tBArr(1)
		fb(bcbase + 26) = tBArr(2)
		fb(bcbase + 27) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC4Max.Text))
		fb(bcbase + 28) = tBArr(0)
		fb(bcbase + 29) = tBArr(1)
		fb(bcbase + 30) = tBArr(2)
		fb(bcbase + 31) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC5Min.Text))
		fb(bcbase + 32) = tBArr(0)
		fb(bcbase + 33) = tBArr(1)
		fb(bcbase + 34) = tBArr(2)
		fb(bcbase + 35) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC5Max.Text))
		fb(bcbase + 36) = tBArr(0)
		fb(bcbase + 37) = tBArr(1)
		fb(bcbase + 38) = tBArr(2)
		fb(bcbase + 39) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC6Min.Text))
		fb(bcbase + 40) = tBArr(0)
		fb(bcbase + 41) = tBArr(1)
		fb(bcbase + 42) = tBArr(2)
		fb(bcbase + 43) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC6Max.Text))
		fb(bcbase + 44) = tBArr(0)
		fb(bcbase + 45) = tBArr(1)
		fb(bcbase + 46) = tBArr(2)
		fb(bcbase + 47) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC7Min.Text))
		fb(bcbase + 48) = tBArr(0)
		fb(bcbase + 49) = tBArr(1)
		fb(bcbase + 50) = tBArr(2)
		fb(bcbase + 51) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtBC7Max.Text))
		fb(bcbase + 52) = tBArr(0)
		fb(bcbase + 53) = tBArr(1)
		fb(bcbase + 54) = tBArr(2)
		fb(bcbase + 55) = tBArr(3)
		
		
		' MG row k occupies intva + 8(k−1) for min and intva + 8(k−1) + 4 for max, mirroring the
		' BC rows.
		tBArr = CVTIntegerToByte(CInt(txtMGBC1Min.Text))
		fb(intva) = tBArr(0)
		fb(intva + 1) = tBArr(1)
		fb(intva + 2) = tBArr(2)
		fb(intva + 3) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC1Max.Text))
		fb(intva + 4) = tBArr(0)
		fb(intva + 5) = tBArr(1)
		fb(intva + 6) = tBArr(2)
		fb(intva + 7) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC2Min.Text))
		fb(intva + 8) = tBArr(0)
		fb(intva + 9) = tBArr(1)
		fb(intva + 10) = tBArr(2)
		fb(intva + 11) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC2Max.Text))
		fb(intva + 12) = tBArr(0)
		fb(intva + 13) = tBArr(1)
		fb(intva + 14) = tBArr(2)
		fb(intva + 15) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC3Min.Text))
		fb(intva + 16) = tBArr(0)
		fb(intva + 17) = tBArr(1)
		fb(intva + 18) = tBArr(2)
		fb(intva + 19) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC3Max.Text))
		fb(intva + 20) = tBArr(0)
		fb(intva + 21) = tBArr(1)
		fb(intva + 22) = tBArr(2)
		fb(intva + 23) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC4Min.Text))
		fb(intva + 24) = tBArr(0)
		fb(intva + 25) = tBArr(1)
		fb(intva + 26) = tBArr(2)
		fb(intva + 27) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC4Max.Text))
		fb(intva + 28) = tBArr(0)
		fb(intva + 29) = tBArr(1)
		fb(intva + 30) = tBArr(2)
		fb(intva + 31) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC5Min.Text))
		fb(intva + 32) = tBArr(0)
		fb(intva + 33) = tBArr(1)
		fb(intva + 34) = tBArr(2)
		fb(intva + 35) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC5Max.Text))
		fb(intva + 36) = tBArr(0)
		fb(intva + 37) = tBArr(1)
		fb(intva + 38) = tBArr(2)
		fb(intva + 39) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC6Min.Text))
		fb(intva + 40) = tBArr(0)
		fb(intva + 41) = tBArr(1)
		fb(intva + 42) = tBArr(2)
		fb(intva + 43) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC6Max.Text))
		fb(intva + 44) = tBArr(0)
		fb(intva + 45) = tBArr(1)
		fb(intva + 46) = tBArr(2)
		fb(intva + 47) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC7Min.Text))
		fb(intva + 48) = tBArr(0)
		fb(intva + 49) = tBArr(1)
		fb(intva + 50) = tBArr(2)
		fb(intva + 51) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGBC7Max.Text))
		fb(intva + 52) = tBArr(0)
		fb(intva + 53) = tBArr(1)
		fb(intva + 54) = tBArr(2)
		fb(intva + 55) = tBArr(3)
		
	End Sub
	
	''' <summary>
	''' Six CC rows and six MG rows, with no is1x variant. For example, ccbase = 3000 fills
	''' 3000..3047 with CC and 3048..3095 with MG, 96 bytes in total.
	''' </summary>
	Private Sub SetCCInfo(ByVal ccbase As Integer)
		Dim intva As Integer
		
		Dim tBArr() As Byte
		' Same guard as the other range writers; ccbase itself is not checked.
		If baseoffset = 0 Then
			Exit Sub
		End If
		
		ReDim tBArr(3)
		' Six rows × 8 bytes = 48 places the MG block immediately after CC row 6's max at
		' +44..+47.
		intva = ccbase + 48
		tBArr = CVTIntegerToByte(CInt(txtCC1Min.Text))
		fb(ccbase) = tBArr(0)
		fb(ccbase + 1) = tBArr(1)
		fb(ccbase + 2) = tBArr(2)
		fb(ccbase + 3) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC1Max.Text))
		fb(ccbase + 4) = tBArr(0)
		fb(ccbase + 5) = tBArr(1)
		fb(ccbase + 6) = tBArr(2)
		fb(ccbase + 7) = tBArr(3)
		
		
		tBArr = CVTIntegerToByte(CInt(txtCC2Min.Text))
		fb(ccbase + 8) = tBArr(0)
		fb(ccbase + 9) = tBArr(1)
		fb(ccbase + 10) = tBArr(2)
		fb(ccbase + 11) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC2Max.Text))
		fb(ccbase + 12) = tBArr(0)
		fb(ccbase + 13) = tBArr(1)
		fb(ccbase + 14) = tBArr(2)
		fb(ccbase + 15) = tBArr(3)
		
		
		tBArr = CVTIntegerToByte(CInt(txtCC3Min.Text))
		fb(ccbase + 16) = tBArr(0)
		fb(ccbase + 17) = tBArr(1)
		fb(ccbase + 18) = tBArr(2)
		fb(ccbase + 19) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC3Max.Text))
		fb(ccbase + 20) = tBArr(0)
		fb(ccbase + 21) = tBArr(1)
		fb(ccbase + 22) = tBArr(2)
		fb(ccbase + 23) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC4Min.Text))
		fb(ccbase + 24) = tBArr(0)
		fb(ccbase + 25) = tBArr(1)
		fb(ccbase + 26) = tBArr(2)
		fb(ccbase + 27) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC4Max.Text))
		fb(ccbase + 28) = tBArr(0)
		fb(ccbase + 29) = tBArr(1)
		fb(ccbase + 30) = tBArr(2)
		fb(ccbase + 31) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC5Min.Text))
		fb(ccbase + 32) = tBArr(0)
		fb(ccbase + 33) = tBArr(1)
		fb(ccbase + 34) = tBArr(2)
		fb(ccbase + 35) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC5Max.Text))
		fb(ccbase + 36) = tBArr(0)
		fb(ccbase + 37) = tBArr(1)
		fb(ccbase + 38) = tBArr(2)
		fb(ccbase + 39) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC6Min.Text))
		fb(ccbase + 40) = tBArr(0)
		fb(ccbase + 41) = tBArr(1)
		fb(ccbase + 42) = tBArr(2)
		fb(ccbase + 43) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtCC6Max.Text))
		fb(ccbase + 44) = tBArr(0)
		fb(ccbase + 45) = tBArr(1)
		fb(ccbase + 46) = tBArr(2)
		fb(ccbase + 47) = tBArr(3)
		
		' As in the other methods, a non-numeric box here aborts partway, leaving the CC rows
		' already written in fb.
		tBArr = CVTIntegerToByte(CInt(txtMGCC1Min.Text))
		fb(intva) = tBArr(0)
		fb(intva + 1) = tBArr(1)
		fb(intva + 2) = tBArr(2)
		fb(intva + 3) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC1Max.Text))
		fb(intva + 4) = tBArr(0)
		fb(intva + 5) = tBArr(1)
		fb(intva + 6) = tBArr(2)
		fb(intva + 7) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC2Min.Text))
		fb(intva + 8) = tBArr(0)
		fb(intva + 9) = tBArr(1)
		fb(intva + 10) = tBArr(2)
		fb(intva + 11) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC2Max.Text))
		fb(intva + 12) = tBArr(0)
		fb(intva + 13) = tBArr(1)
		fb(intva + 14) = tBArr(2)
		fb(intva + 15) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC3Min.Text))
		fb(intva + 16) = tBArr(0)
		fb(intva + 17) = tBArr(1)
		fb(intva + 18) = tBArr(2)
		fb(intva + 19) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC3Max.Text))
		fb(intva + 20) = tBArr(0)
		fb(intva + 21) = tBArr(1)
		fb(intva + 22) = tBArr(2)
		fb(intva + 23) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC4Min.Text))
		fb(intva + 24) = tBArr(0)
		fb(intva + 25) = tBArr(1)
		fb(intva + 26) = tBArr(2)
		fb(intva + 27) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC4Max.Text))
		fb(intva + 28) = tBArr(0)
		fb(intva + 29) = tBArr(1)
		fb(intva + 30) = tBArr(2)
		fb(intva + 31) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC5Min.Text))
		fb(intva + 32) = tBArr(0)
		fb(intva + 33) = tBArr(1)
		fb(intva + 34) = tBArr(2)
		fb(intva + 35) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC5Max.Text))
		fb(intva + 36) = tBArr(0)
		fb(intva + 37) = tBArr(1)
		fb(intva + 38) = tBArr(2)
		fb(intva + 39) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC6Min.Text))
		fb(intva + 40) = tBArr(0)
		fb(intva + 41) = tBArr(1)
		fb(intva + 42) = tBArr(2)
		fb(intva + 43) = tBArr(3)
		
		tBArr = CVTIntegerToByte(CInt(txtMGCC6Max.Text))
		fb(intva + 44) = tBArr(0)
		fb(intva + 45) = tBArr(1)
		fb(intva + 46) = tBArr(2)
		fb(intva + 47) = tBArr(3)
		
	End Sub
	
	''' <summary>
	''' Writes five 4-byte values relative to jeweloffset, one per jewel text box. The values are 16
	''' bytes apart, or 17 when is1x is set, because each later field shifts by one more byte.
	''' </summary>
	Private Sub SetJewelPrices()
		' This guard tests jeweloffset, unlike the range writers, which test baseoffset.
		If jeweloffset = 0 Then Exit Sub
		Dim is1xOffset As Integer
		Dim tmpBArr() As Byte
		ReDim tmpBArr(3)
		
		is1xOffset = 0
		' is1xOffset is 0 or 1. It is multiplied by the field's position (1 to 4) to add a growing
		' shift to each later field.
		If is1x Then is1xOffset = 1
		
		' Bless sits at +8 in both layouts, so its position is not multiplied.
		tmpBArr = CVTIntegerToByte(CInt(txtBless.Text))
		fb(jeweloffset + 8) = tmpBArr(0)
		fb(jeweloffset + 9) = tmpBArr(1)
		fb(jeweloffset + 10) = tmpBArr(2)
		fb(jeweloffset + 11) = tmpBArr(3)
		
		tmpBArr = CVTIntegerToByte(CInt(txtSoul.Text))
		' With jeweloffset = 500: Soul starts at 524 normally, or 525 under is1x. Chaos starts at
		' 540 or 542, and Creation at 556 or 559.
		fb(jeweloffset + 24 + (is1xOffset * 1)) = tmpBArr(0)
		fb(jeweloffset + 25 + (is1xOffset * 1)) = tmpBArr(1)
		fb(jeweloffset + 26 + (is1xOffset * 1)) = tmpBArr(2)
		fb(jeweloffset + 27 + (is1xOffset * 1)) = tmpBArr(3)
		
		tmpBArr = CVTIntegerToByte(CInt(txtChaos.Text))
		fb(jeweloffset + 40 + (is1xOffset * 2)) = tmpBArr(0)
		fb(jeweloffset + 41 + (is1xOffset * 2)) = tmpBArr(1)
		fb(jeweloffset + 42 + (is1xOffset * 2)) = tmpBArr(2)
		fb(jeweloffset + 43 + (is1xOffset * 2)) = tmpBArr(3)
		
		tmpBArr = CVTIntegerToByte(CInt(txtCreation.Text))
		fb(jeweloffset + 56 + (is1xOffset * 3)) = tmpBArr(0)
		fb(jeweloffset + 57 + (is1xOffset * 3)) = tmpBArr(1)
		fb(jeweloffset + 58 + (is1xOffset * 3)) = tmpBArr(2)
		fb(jeweloffset + 59 + (is1xOffset * 3)) = tmpBArr(3)
		
		' Life is the last field: +72 normally, or +76 under is1x. Its bytes therefore end at
		' jeweloffset + 75 or + 79, so fb must extend at least that far.
		tmpBArr = CVTIntegerToByte(CInt(txtLife.Text))
		fb(jeweloffset + 72 + (is1xOffset * 4)) = tmpBArr(0)
		fb(jeweloffset + 73 + (is1xOffset * 4)) = tmpBArr(1)
		fb(jeweloffset + 74 + (is1xOffset * 4)) = tmpBArr(2)
		fb(jeweloffset + 75 + (is1xOffset * 4)) = tmpBArr(3)
		
	End Sub
End Class
