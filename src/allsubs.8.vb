Option Strict Off
Option Explicit On
Partial Module allsubs

	Private j As Integer
	
	''' <summary>
	''' Encodes each character with code 32 to 126 as three characters. A random position r (1..52)
	''' in forcode goes to the first third, code-30-r wrapped into 1..52 picks a forcode character
	''' for the middle third, and a marker in the last third records the wrap. Other characters are
	''' dropped, so the output is three times the kept count. Because of Rnd, output differs between
	''' calls; reverseEmailPassword2 decodes it.
	''' </summary>
	Public Function transEmailPassword2(ByVal txt As String) As String
		On Error Resume Next
		Dim for1, for_Renamed, asc_Renamed As Integer
		Dim newfor1, newfor2, newfor3, Outputtxt As String
		Dim rnd1 As Integer
		Dim forcode As String
		Dim lowcode, upcode, bet As String
		Dim ct, txtLen As Integer

		If txt = "" Then
			transEmailPassword2 = txt
			Exit Function
		End If

		forcode = "JdePFGHaYcigMwsylzASBqCrQhOZxLEXfpVDIjkKmvtTnUuNobWR"
		lowcode = "jklmnopqrstuvwxyz"
		upcode = "JKLMNOPQRSTUVWXYZ"
		' bet holds only a..i and A..I, outside the j..z and J..Z ranges the decoder tests, so a
		' bet marker means no wrap.
		bet = "aIfgCDEbcABhiFGHde"

		txtLen = Len(txt)
		For ct = 1 To txtLen
			asc_Renamed = Asc(Mid(txt, ct, 1))
			If asc_Renamed > 31 And asc_Renamed < 127 Then
				rnd1 = CInt(Int(Rnd() * 52)) + 1
				If rnd1 > 52 Then rnd1 = 52
				' for1 in 1..16 only varies which marker character is used; decoding looks only at
				' which set the marker belongs to.
				for1 = CInt(Int(Rnd() * 16)) + 1
				newfor1 = newfor1 & Mid(forcode, rnd1, 1)
				for_Renamed = asc_Renamed - 30 - rnd1
				' Before wrapping the value runs from -50 (code 32, r=52) to 95 (code 126, r=1);
				' adding or subtracting 52 yields 2..52 or 1..43, always a valid forcode position.
				' Example: code 65 with r=10 gives 25, no wrap.
				If for_Renamed < 1 Then
					for_Renamed = for_Renamed + 52
					newfor2 = newfor2 & Mid(lowcode, for1, 1)
				ElseIf for_Renamed > 52 Then 
					for_Renamed = for_Renamed - 52
					newfor2 = newfor2 & Mid(upcode, for1, 1)
				Else
					newfor2 = newfor2 & Mid(bet, for1, 1)
				End If
				newfor3 = newfor3 & Mid(forcode, for_Renamed, 1)
			End If
		Next ct
		Outputtxt = newfor1 & newfor3 & newfor2
		transEmailPassword2 = Outputtxt
		
	End Function
	
	''' <summary>
	''' Inverts transEmailPassword2 by splitting the trimmed input into equal thirds and rebuilding
	''' each character as position1 + position2 + 30. Example: positions 10 and 25 with a bet marker
	''' give code 65.
	''' </summary>
	Public Function reverseEmailPassword2(ByVal txt1 As String) As String
		On Error Resume Next
		Dim for1, for_Renamed, asc_Renamed, txtLen As Integer
		Dim txtCharArr As String
		Dim ct As Integer
		Dim part1, part2, part3 As String
		Dim newfor1, newfor3 As String
		Dim txt As String
		txt = Trim(txt1)
		' A blank input after trimming returns the argument exactly as passed, untrimmed.
		If txt = "" Then
			reverseEmailPassword2 = txt1
			Exit Function
		End If
		txtCharArr = "JdePFGHaYcigMwsylzASBqCrQhOZxLEXfpVDIjkKmvtTnUuNobWR"
		txtLen = Len(txt)
		' Encoder output is always a multiple of three characters, so any other length returns an
		' empty string.
		If Int(txtLen / 3) <> txtLen / 3 Then
			reverseEmailPassword2 = ""
			Exit Function
		End If
		txtLen = txtLen / 3
		part1 = Mid(txt, 1, txtLen)
		part2 = Mid(txt, txtLen + 1, txtLen)
		part3 = Mid(txt, (txtLen * 2) + 1)
		For ct = 1 To txtLen
			for1 = InStr(txtCharArr, Mid(part1, ct, 1))
			for_Renamed = InStr(txtCharArr, Mid(part2, ct, 1))
			newfor3 = Mid(part3, ct, 1)
			asc_Renamed = for1 + for_Renamed + 30
			' A j..z marker means the encoder added 52, and a J..Z marker means it subtracted 52,
			' so the opposite correction is applied here.
			If newfor3 <= "z" And newfor3 >= "j" Then
				asc_Renamed = asc_Renamed - 52
			ElseIf newfor3 <= "Z" And newfor3 >= "J" Then 
				asc_Renamed = asc_Renamed + 52
			End If
			newfor1 = newfor1 & Chr(asc_Renamed)
		Next ct
		reverseEmailPassword2 = newfor1
	End Function
	
	''' <summary>
	''' Same scheme as transEmailPassword2 with a different alphabet and offset 31. The pre-wrap
	''' range becomes -51..94, which wraps to 1..52. Only reverseEmailPassword decodes this output.
	''' </summary>
	Public Function transEmailPassword(ByVal txt As String) As String
		On Error Resume Next
		Dim for1, for_Renamed, asc_Renamed As Integer
		Dim newfor1, newfor2, newfor3, Outputtxt As String
		Dim rnd1 As Integer
		Dim forcode As String
		Dim lowcode, upcode, bet As String
		Dim ct, txtLen As Integer
		
		If txt = "" Then
			transEmailPassword = txt
			Exit Function
		End If
		
		forcode = "ZuNopqFGHaYbWRJdePrQSxcylzABiCUvtTDmnLEXfgMwsIjkVKhO"
		lowcode = "jklmnopqrstuvwxyz"
		upcode = "JKLMNOPQRSTUVWXYZ"
		bet = "aIfgCDEbcABhiFGHde"
		
		txtLen = Len(txt)
		For ct = 1 To txtLen
			asc_Renamed = Asc(Mid(txt, ct, 1))
			If asc_Renamed > 31 And asc_Renamed < 127 Then
				rnd1 = CInt(Int(Rnd() * 52)) + 1
				If rnd1 > 52 Then rnd1 = 52
				for1 = CInt(Int(Rnd() * 16)) + 1
				newfor1 = newfor1 & Mid(forcode, rnd1, 1)
				for_Renamed = asc_Renamed - 31 - rnd1
				If for_Renamed < 1 Then
					for_Renamed = for_Renamed + 52
					newfor2 = newfor2 & Mid(lowcode, for1, 1)
				ElseIf for_Renamed > 52 Then 
					for_Renamed = for_Renamed - 52
					newfor2 = newfor2 & Mid(upcode, for1, 1)
				Else
					newfor2 = newfor2 & Mid(bet, for1, 1)
				End If
				newfor3 = newfor3 & Mid(forcode, for_Renamed, 1)
			End If
		Next ct
		Outputtxt = newfor1 & newfor3 & newfor2
		transEmailPassword = Outputtxt
		
	End Function
	
	''' <summary>
	''' Mirror of reverseEmailPassword2 using offset 31; its alphabet must match the one in
	''' transEmailPassword character for character.
	''' </summary>
	Public Function reverseEmailPassword(ByVal txt1 As String) As String
		On Error Resume Next
		Dim for1, for_Renamed, asc_Renamed, txtLen As Integer
		Dim txtCharArr As String
		Dim ct As Integer
		Dim part1, part2, part3 As String
		Dim newfor1, newfor3 As String
		Dim txt As String
		txt = Trim(txt1)
		If txt = "" Then
			reverseEmailPassword = txt1
			Exit Function
		End If
		txtCharArr = "ZuNopqFGHaYbWRJdePrQSxcylzABiCUvtTDmnLEXfgMwsIjkVKhO"
		txtLen = Len(txt)
		If Int(txtLen / 3) <> txtLen / 3 Then
			reverseEmailPassword = ""
			Exit Function
		End If
		txtLen = txtLen / 3
		part1 = Mid(txt, 1, txtLen)
		part2 = Mid(txt, txtLen + 1, txtLen)
		part3 = Mid(txt, (txtLen * 2) + 1)
		For ct = 1 To txtLen
			for1 = InStr(txtCharArr, Mid(part1, ct, 1))
			for_Renamed = InStr(txtCharArr, Mid(part2, ct, 1))
			newfor3 = Mid(part3, ct, 1)
			asc_Renamed = for1 + for_Renamed + 31
			If newfor3 <= "z" And newfor3 >= "j" Then
				asc_Renamed = asc_Renamed - 52
			ElseIf newfor3 <= "Z" And newfor3 >= "J" Then 
				asc_Renamed = asc_Renamed + 52
			End If
			newfor1 = newfor1 & Chr(asc_Renamed)
		Next ct
		reverseEmailPassword = newfor1
	End Function
	
	''' <summary>
	''' Copies each item's ToString into a string array, sorts it through SortArray, then clears the
	''' list and re-adds the strings, so non-string items come back as their text.
	''' </summary>
	Public Sub sortListBox(ByVal thelstbox As Object, ByVal ascend As Boolean)
		If thelstbox.items.count <= 1 Then Exit Sub
		Dim elements As Object
		Dim ct As Object
		Dim sortArr As Object
		elements = thelstbox.items.count - 1
		Dim arr(elements) As String
		For ct = 0 To elements
			arr(ct) = thelstbox.items(ct).ToString
		Next ct
		' Arrays are reference types, so SortArray reorders arr itself through sortArr.
		sortArr = arr
		SortArray(sortArr, ascend)
		arr = sortArr
		' Output your sorted array.
		thelstbox.items.clear()
		For ct = 0 To elements
			thelstbox.items.add(arr(ct))
		Next ct
	End Sub
	
	''' <summary>
	''' Bubble sort that repeats adjacent-swap passes until a pass makes no swap. Comparison is
	''' late-bound, so strings compare as text ("10" sorts before "9"). Equal neighbours are never
	''' swapped, and arrays with fewer than two elements skip the inner loop.
	''' </summary>
	Public Sub SortArray(ByRef TheArray As Object, ByVal sortAscend As Boolean)
		Dim AllDone As Boolean
		Do Until AllDone = True
			AllDone = True
			For ct As Integer = 0 To UBound(TheArray) - 1
				If sortAscend = True Then
					If TheArray(ct) > TheArray(ct + 1) Then
						Dim TempHolder As Object
						TempHolder = TheArray(ct + 1)
						TheArray(ct + 1) = TheArray(ct)
						TheArray(ct) = TempHolder
						AllDone = False
					End If
				Else
					If TheArray(ct) < TheArray(ct + 1) Then
						Dim TempHolder As Object
						TempHolder = TheArray(ct + 1)
						TheArray(ct + 1) = TheArray(ct)
						TheArray(ct) = TempHolder
						AllDone = False
					End If
				End If
			Next
		Loop
	End Sub
	
	''' <summary>
	''' Walks rows from last to first so RemoveAt never shifts a row not yet visited. Column 3 holds
	''' a count compared with ncatg, and column 2 names the variable. Names of removed rows are
	''' gathered and reported in one message.
	''' </summary>
	Public Sub removeListViewVarByType(ByRef theListView As Object, ByVal vtext As String, ByVal removeType As Integer, ByVal ncatg As Integer)
		If theListView.items.count <= 0 Then Exit Sub
		Dim msg1 As String = ""
		Dim leftnumb As Integer = 0
		Dim vnomi As String = ""
		Dim ct As Object
		For ct = theListView.items.count - 1 To 0 Step -1
			' Code rows shown under a variable (blank column 1) are folded away, as hideTableListviewAllVarCode does.
			If theListView.items(ct).subitems(1).text.trim = "" Then theListView.Items.RemoveAt(ct) : Continue For
			' The count text is converted implicitly and must be numeric, since this routine has
			' no error handler.
			leftnumb = theListView.items(ct).subitems(3).text
			vnomi = theListView.items(ct).subitems(2).text
			' With removeType 0, a count of 0 is removed, and a count of ncatg or more is removed
			' only on Yes. Anything between stays: with ncatg 5, a count of 3 is kept.
			If removeType = 0 Then
				If leftnumb = 0 Then
					msg1 = msg1 & vbCrLf & vnomi
					theListView.Items.RemoveAt(ct)
				ElseIf leftnumb >= ncatg Then 
					Dim vartext As Object = theListView.items(ct).subitems(0).text
					' The coding shown is the third Chr(0)-separated field of the value looked up
					' by the column 0 text, with tabs turned into spaces.
					Dim templine As String = Replace(Split(a0.vtxt(vartext), Chr(0))(2), Chr(9), " ")
					If MsgBox(vnomi & " has following coding: " & templine & vbCrLf & "Do you want to treat it as continuous variable?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
						msg1 = msg1 & vbCrLf & vnomi
						theListView.Items.RemoveAt(ct)
					End If
				End If
			Else
				' For other removeType values, a count of ncatg or more is removed on No, a count
				' from 1 up to ncatg-1 is always removed, and a count of 0 is kept.
				If leftnumb >= ncatg Then
					Dim vartext As Object = theListView.items(ct).subitems(0).text
					Dim templine As String = Replace(Split(a0.vtxt(vartext), Chr(0))(2), Chr(9), " ")
					If MsgBox(vnomi & " has following coding: " & templine & vbCrLf & "Do you want to treat it as continuous variable?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
						msg1 = msg1 & vbCrLf & vnomi
						theListView.Items.RemoveAt(ct)
					End If
				ElseIf leftnumb > 0 Then 
					msg1 = msg1 & vbCrLf & vnomi
					theListView.Items.RemoveAt(ct)
				End If
			End If
		Next ct
		' msg1 grows only when a named row is removed; blank-column rows removed earlier never
		' appear in it.
		If msg1 > "" Then MsgBox("Following variables are invalid entry for " & vtext & "." & msg1)
	End Sub
End Module
