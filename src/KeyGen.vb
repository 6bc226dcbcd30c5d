Module KeyGen
	
	Private Function ProcessKeyVal(ByVal cs As String, ByVal i As Integer, ByVal k As Long, ByVal PC As Boolean, ByVal VersionNo As Boolean) As String
		' ==========================================================================
		' Purpose : Process a character from the registration key
		
		Dim c As Integer
		Dim dc As Integer
		
		Try
			
			' Convert character to ascii
			c = Asc(cs)
			
			' Select magic number
			If Not PC Then
				' The constant depends on both flags, so each flag pair gives a different key.
				If Not VersionNo Then dc = 31415 Else dc = 13579
			Else
				If Not VersionNo Then dc = 92679 Else dc = 24580
			End If
			
			' With c = 65, i = 0, k = 0 and both flags False: 65 * 2 * 3 + 31415 = 31805.
			k = ((c + k) * 2 * (3 + i)) + dc + (c * i) - (k + i)
			
			' This keeps k below 65536, so the result has at most five digits.
			Do While k >= 65536
				k = k - 65536
			Loop
			
		Catch
			
		End Try
		
		' If Asc fails, k is returned unchanged.
		Return CStr(k)
		
	End Function
	
	Friend Function GetKVal(ByVal s As String, ByVal PC As Boolean, ByVal VersionNo As Boolean) As String
		' ==========================================================================
		' Purpose : Get a key number from a (registration) name
		
		Dim j As Integer
		Dim i As Long
		Dim vers As String
		
		i = 0
		
		' Treat version 4.2 as version 4.1
		If VersionNo Then
			' With VersionNo, s needs at least 9 characters, otherwise Substring throws.
			vers = s.Substring(6, 3)
			If vers = "4.1" Or vers = "4.2" Then
				vers = "4.1"
				s = s.Substring(0, 6) & "4.1"
			End If
		End If
		
		' Use the whole name if 10 characters or less, otherwise the first and last 5
		If Len(s) <= 10 Then
			
			For j = 0 To Len(s) - 1
				i = CLng(ProcessKeyVal(s(j), j, i, PC, VersionNo))
			Next j
			
		Else
			
			For j = 0 To 4
				i = CLng(ProcessKeyVal(s(j), j, i, PC, VersionNo))
			Next j
			
			For j = 5 To 9
				' For a 12-character name, j = 5 to 9 reads s(7) to s(11).
				i = CLng(ProcessKeyVal(s(Len(s) - (10 - j)), j, i, PC, VersionNo))
			Next j
			
		End If
		
		' Update with a 5 character key
		GetKVal = Right("00000" & CStr(i), 5)
		
	End Function
	
End Module
