' Converts the setting column of the DGVMem grid into numeric memory-switch codes for each FINE
' model and writes them one at a time through WriteMemorySwitch. Each SetMemory method walks the
' grid rows in order and reads column 2 of each row. It translates a text choice into a
' position-based code, or passes a numeric cell through unchanged, and sends the result as switch
' number row index plus one. The row layout differs per model, so the same setting sits at
' different row indices, and the grid must already hold the row set for the model being written.
' Option Strict Off lets the Object cell values be compared with strings and assigned to Integer
' without explicit casts.
Option Strict Off
Option Explicit On
Partial Friend Class frmMemorySw
	Inherits System.Windows.Forms.Form

	'-----------------------------------------------------------------------
	'  Description  : Write the memory switches of the FINE-501
	'-----------------------------------------------------------------------
	Private Sub SetMemoryFINE501()

		Dim i As Short		' Counter
		' TmpData is declared once outside the loop and never cleared, so a cell text that matches
		' none of the listed choices writes the code left over from the previous row.
		Dim TmpData As Integer 'Variable to store the settings

		'Write each of the switch contents
		For i = 0 To 11
			' The row index alone decides how a cell is decoded; for this model rows 0, 4 and 8
			' have no named choices and fall to the numeric path below.
			Select Case i
				Case 1 'COM-PORT
					' Each code is the position of the choice in its list, counted from 0; for
					' example, GP-IB is the third choice and becomes 2.
					Select Case DGVMem.Item(2, i).Value
						Case "RS232C"
							TmpData = 0
						Case "USB"
							TmpData = 1
						Case "GP-IB"
							TmpData = 2
					End Select
				Case 2 'BPS
					Select Case DGVMem.Item(2, i).Value
						Case "4800"
							TmpData = 0
						Case "9600"
							TmpData = 1
						Case "19200"
							TmpData = 2
						Case "38400"
							TmpData = 3
					End Select
				Case 3 'DELIMITER
					Select Case DGVMem.Item(2, i).Value
						Case "CR"
							TmpData = 0
						Case "LF"
							TmpData = 1
						Case "CR+LF"
							TmpData = 2
						Case "EOI"
							TmpData = 3
					End Select
				Case 5 'COM-STATUS
					Select Case DGVMem.Item(2, i).Value
						Case "HOST"
							TmpData = 0
						Case "MANUAL"
							TmpData = 1
						Case "EDIT"
							TmpData = 2
						Case "REMOTE"
							TmpData = 3
						Case "LOAD"
							TmpData = 4
					End Select
				Case 6 'MAIN/SUB
					Select Case DGVMem.Item(2, i).Value
						Case "MAIN"
							TmpData = 0
						Case "SUB"
							TmpData = 1
					End Select
				Case 7 'OUTPUT
					Select Case DGVMem.Item(2, i).Value
						Case "CLOSE"
							TmpData = 0
						Case "OPEN"
							TmpData = 1
					End Select
				Case 9 'INPUT1
					Select Case DGVMem.Item(2, i).Value
						Case "VOLT"
							TmpData = 0
						Case "OTHER"
							TmpData = 1
						Case "SENSOR"
							TmpData = 2
					End Select
				Case 10 'DATA SPEED
					Select Case DGVMem.Item(2, i).Value
						Case "100"
							TmpData = 0
						Case "200"
							TmpData = 1
						Case "350"
							TmpData = 2
					End Select
				Case 11 'MEMORY LOCK
					Select Case DGVMem.Item(2, i).Value
						Case "TRAC"
							TmpData = 0
						Case "LOCK"
							TmpData = 1
					End Select
				' Rows without named choices must hold a number; the late-bound conversion to
				' Integer throws on non-numeric text, and later rows are then not written.
				Case Else  'OTHERS
					TmpData = DGVMem.Item(2, i).Value
			End Select

			' Switches are numbered from 1 while grid rows start at 0; for example, the BPS row 2
			' set to 19200 is sent as WriteMemorySwitch(3, 2). Each row is written before the next
			' is read, in ascending order.
			Call WriteMemorySwitch(i + 1, TmpData)
		Next
	End Sub

	'-----------------------------------------------------------------------
	'  Description  : Write the memory switches of the FINE-502
	'-----------------------------------------------------------------------
	Private Sub SetMemoryFINE502()

		Dim i As Short		' Loop Counter
		Dim TmpData As Integer

		'Write each of the switch contents
		For i = 0 To 15
			' Compared with FINE-501, every setting after the first row moves down one index, and
			' rows 0, 1, 5, 10 and 11 go to the numeric path.
			Select Case i
				Case 2 'COM-PORT
					Select Case DGVMem.Item(2, i).Value
						Case "RS232C"
							TmpData = 0
						Case "USB"
							TmpData = 1
						Case "GP-IB"
							TmpData = 2
					End Select
				Case 3 'BPS
					Select Case DGVMem.Item(2, i).Value
						Case "4800"
							TmpData = 0
						Case "9600"
							TmpData = 1
						Case "19200"
							TmpData = 2
						Case "38400"
							TmpData = 3
					End Select
				Case 4 'DELIMITER
					Select Case DGVMem.Item(2, i).Value
						Case "CR"
							TmpData = 0
						Case "LF"
							TmpData = 1
						Case "CR+LF"
							TmpData = 2
						Case "EOI"
							TmpData = 3
					End Select
				Case 6 'COM-STATUS
					Select Case DGVMem.Item(2, i).Value
						Case "HOST"
							TmpData = 0
						Case "MANUAL"
							TmpData = 1
						Case "EDIT"
							TmpData = 2
						Case "REMOTE"
							TmpData = 3
						Case "LOAD"
							TmpData = 4
					End Select
				Case 7 'MAIN/SUB
					Select Case DGVMem.Item(2, i).Value
						Case "MAIN"
							TmpData = 0
						Case "SUB"
							TmpData = 1
					End Select
				' Rows 8 and 9 are two output rows that share the same CLOSE/OPEN decoding.
				Case 8, 9 'OUTPUT
					Select Case DGVMem.Item(2, i).Value
						Case "CLOSE"
							TmpData = 0
						Case "OPEN"
							TmpData = 1
					End Select
				' Both input rows share the same three-way decoding, so VOLT, OTHER and SENSOR
				' give 0, 1 and 2 on either row.
				Case 12, 13 'INPUT1, 2
					Select Case DGVMem.Item(2, i).Value
						Case "VOLT"
							TmpData = 0
						Case "OTHER"
							TmpData = 1
						Case "SENSOR"
							TmpData = 2
					End Select
				Case 14 'DATA SPEED
					Select Case DGVMem.Item(2, i).Value
						Case "100"
							TmpData = 0
						Case "200"
							TmpData = 1
						Case "350"
							TmpData = 2
					End Select
				Case 15 'MEMORY LOCK
					Select Case DGVMem.Item(2, i).Value
						Case "TRAC"
							TmpData = 0
						Case "LOCK"
							TmpData = 1
					End Select
				Case Else  'OTHERS
					TmpData = DGVMem.Item(2, i).Value
			End Select

			' Switch numbers run from 1 to 16 here; for example, the DELIMITER row 4 set to CR+LF
			' is sent as WriteMemorySwitch(5, 2).
			Call WriteMemorySwitch(i + 1, TmpData)
		Next
	End Sub

	'-----------------------------------------------------------------------
	'  Description  : Write the memory switches of the FINE-503
	'-----------------------------------------------------------------------
	Private Sub SetMemoryFINE503()

		Dim i As Short		' Loop Counter
		Dim TmpData As Integer

		'Write each of the switch contents
		For i = 0 To 18
			' The layout matches FINE-502 up to row 7; after that, three output rows and three
			' input rows move the later settings, and rows 0, 1, 5, 11, 12 and 13 go to the
			' numeric path.
			Select Case i
				Case 2 'COM-PORT
					Select Case DGVMem.Item(2, i).Value
						Case "RS232C"
							TmpData = 0
						Case "USB"
							TmpData = 1
						Case "GP-IB"
							TmpData = 2
					End Select
				Case 3 'BPS
					Select Case DGVMem.Item(2, i).Value
						Case "4800"
							TmpData = 0
						Case "9600"
							TmpData = 1
						Case "19200"
							TmpData = 2
						Case "38400"
							TmpData = 3
					End Select
				Case 4 'DELIMITER
					Select Case DGVMem.Item(2, i).Value
						Case "CR"
							TmpData = 0
						Case "LF"
							TmpData = 1
						Case "CR+LF"
							TmpData = 2
						Case "EOI"
							TmpData = 3
					End Select
				Case 6 'COM-STATUS
					Select Case DGVMem.Item(2, i).Value
						Case "HOST"
							TmpData = 0
						Case "MANUAL"
							TmpData = 1
						Case "EDIT"
							TmpData = 2
						Case "REMOTE"
							TmpData = 3
						Case "LOAD"
							TmpData = 4
					End Select
				Case 7 'MAIN/SUB
					Select Case DGVMem.Item(2, i).Value
						Case "MAIN"
							TmpData = 0
						Case "SUB"
							TmpData = 1
					End Select
				Case 8, 9, 10 'OUTPUT1-3
					Select Case DGVMem.Item(2, i).Value
						Case "CLOSE"
							TmpData = 0
						Case "OPEN"
							TmpData = 1
					End Select
				Case 14, 15, 16 'INPUT1, 2, 3
					Select Case DGVMem.Item(2, i).Value
						Case "VOLT"
							TmpData = 0
						Case "OTHER"
							TmpData = 1
						Case "SENSOR"
							TmpData = 2
					End Select
				Case 17 'DATA SPEED
					Select Case DGVMem.Item(2, i).Value
						Case "100"
							TmpData = 0
						Case "200"
							TmpData = 1
						Case "350"
							TmpData = 2
					End Select
				Case 18 'MEMORY LOCK
					Select Case DGVMem.Item(2, i).Value
						Case "TRAC"
							TmpData = 0
						Case "LOCK"
							TmpData = 1
					End Select
				Case Else  'OTHERS
					TmpData = DGVMem.Item(2, i).Value
			End Select

			' The loop covers 19 rows, so the grid must hold at least that many or the cell lookup
			' throws an out-of-range exception.
			Call WriteMemorySwitch(i + 1, TmpData)
		Next
	End Sub

	'-----------------------------------------------------------------------
	'  Description  : Write the memory switches of the FINE-01
	'-----------------------------------------------------------------------
	Private Sub SetMemoryFINE01()

		Dim i As Short		' Loop Counter
		Dim TmpData As Integer

		'Write each of the switch contents
		For i = 0 To 14
			' Rows 0 and 7 are the only ones on the numeric path for this model; its COM-PORT and
			' DELIMITER lists are shorter than the FINE-50x lists and have no GP-IB or EOI entry.
			Select Case i
				Case 1 'COM-PORT
					Select Case DGVMem.Item(2, i).Value
						Case "RS232C"
							TmpData = 0
						Case "USB"
							TmpData = 1
					End Select
				Case 2 'BPS
					Select Case DGVMem.Item(2, i).Value
						Case "4800"
							TmpData = 0
						Case "9600"
							TmpData = 1
						Case "19200"
							TmpData = 2
						Case "38400"
							TmpData = 3
					End Select
				Case 3 'DELIMITER
					Select Case DGVMem.Item(2, i).Value
						Case "CR"
							TmpData = 0
						Case "LF"
							TmpData = 1
						Case "CR+LF"
							TmpData = 2
					End Select
				Case 4 'COM-STATUS
					Select Case DGVMem.Item(2, i).Value
						Case "HOST"
							TmpData = 0
						Case "MANUAL"
							TmpData = 1
						Case "EDIT"
							TmpData = 2
						Case "REMOTE"
							TmpData = 3
						Case "LOAD"
							TmpData = 4
					End Select
				Case 5 'MAIN/SUB
					Select Case DGVMem.Item(2, i).Value
						Case "MAIN"
							TmpData = 0
						Case "SUB"
							TmpData = 1
					End Select
				Case 6 'OUTPUT
					Select Case DGVMem.Item(2, i).Value
						Case "CLOSE"
							TmpData = 0
						Case "OPEN"
							TmpData = 1
					End Select
				Case 8 'INPUT1
					Select Case DGVMem.Item(2, i).Value
						Case "VOLT"
							TmpData = 0
						Case "OTHER"
							TmpData = 1
						Case "SENSOR"
							TmpData = 2
					End Select
				' DATA SPEED for this model offers 300 and 400 in place of 350, giving four codes
				' from 0 to 3.
				Case 9 'DATA SPEED
					Select Case DGVMem.Item(2, i).Value
						Case "100"
							TmpData = 0
						Case "200"
							TmpData = 1
						Case "300"
							TmpData = 2
						Case "400"
							TmpData = 3
					End Select
				Case 10 'MEMORY LOCK
					Select Case DGVMem.Item(2, i).Value
						Case "TRAC"
							TmpData = 0
						Case "LOCK"
							TmpData = 1
					End Select
				' The order of ON and OFF differs between these rows: S.ENABLE, OUTPUT2 and SWITCH
				' ON give ON the code 0, while OUTPUT1 gives OFF the code 0, so each list must
				' stay as written.
				Case 11 'S.ENABLE
					Select Case DGVMem.Item(2, i).Value
						Case "ON"
							TmpData = 0
						Case "OFF"
							TmpData = 1
					End Select
				Case 12 'OUTPUT1
					Select Case DGVMem.Item(2, i).Value
						Case "OFF"
							TmpData = 0
						Case "ON"
							TmpData = 1
					End Select
				Case 13 'OUTPUT2
					Select Case DGVMem.Item(2, i).Value
						Case "ON"
							TmpData = 0
						Case "OFF"
							TmpData = 1
					End Select
				Case 14 'SWITCH ON
					Select Case DGVMem.Item(2, i).Value
						Case "ON"
							TmpData = 0
						Case "OFF"
							TmpData = 1
					End Select
				Case Else  'OTHERS
					TmpData = DGVMem.Item(2, i).Value
			End Select

			' Fifteen rows give switch numbers 1 to 15; for example, MEMORY LOCK row 10 set to
			' LOCK is sent as WriteMemorySwitch(11, 1).
			Call WriteMemorySwitch(i + 1, TmpData)
		Next
	End Sub

	'-----------------------------------------------------------------------
	'  Description  : Write the memory switches of the FINE-01G
	'-----------------------------------------------------------------------
	Private Sub SetMemoryFINE01G()

		Dim i As Short		' Loop Counter
		Dim TmpData As Integer

		'Write each of the switch contents
		For i = 0 To 9
			' Only row 0 takes the numeric path for FINE-01G; every other row up to 9 has a named
			' choice list.
			Select Case i
				Case 1 'COM-PORT
					Select Case DGVMem.Item(2, i).Value
						Case "RS232C"
							TmpData = 0
						Case "USB"
							TmpData = 1
					End Select
				Case 2 'BPS
					Select Case DGVMem.Item(2, i).Value
						Case "4800"
							TmpData = 0
						Case "9600"
							TmpData = 1
						Case "19200"
							TmpData = 2
						Case "38400"
							TmpData = 3
					End Select
				Case 3 'DELIMITER
					Select Case DGVMem.Item(2, i).Value
						Case "CR"
							TmpData = 0
						Case "LF"
							TmpData = 1
						Case "CR+LF"
							TmpData = 2
					End Select
				' COM-STATUS here has three choices, with ANALOG as code 2 where the other models
				' use EDIT.
				Case 4 'COM-STATUS
					Select Case DGVMem.Item(2, i).Value
						Case "HOST"
							TmpData = 0
						Case "MANUAL"
							TmpData = 1
						Case "ANALOG"
							TmpData = 2
					End Select
				Case 5 'MAIN/SUB
					Select Case DGVMem.Item(2, i).Value
						Case "MAIN"
							TmpData = 0
						Case "SUB"
							TmpData = 1
					End Select
				Case 6 'OUTPUT
					Select Case DGVMem.Item(2, i).Value
						Case "CLOSE"
							TmpData = 0
						Case "OPEN"
							TmpData = 1
					End Select
				Case 7 'INPUT1
					Select Case DGVMem.Item(2, i).Value
						Case "VOLT"
							TmpData = 0
						Case "OTHER"
							TmpData = 1
						Case "SENSOR"
							TmpData = 2
					End Select
				' PANEL COMMAND treats OFF as 0, the reverse of SWITCH ON in the next row.
				Case 8 'PANEL COMMAND
					Select Case DGVMem.Item(2, i).Value
						Case "OFF"
							TmpData = 0
						Case "ON"
							TmpData = 1
					End Select
				Case 9 'SWITCH ON
					Select Case DGVMem.Item(2, i).Value
						Case "ON"
							TmpData = 0
						Case "OFF"
							TmpData = 1
					End Select
				Case Else  'OTHERS
					TmpData = DGVMem.Item(2, i).Value
			End Select

			' Ten rows give switch numbers 1 to 10; for example, PANEL COMMAND row 8 set to ON is
			' sent as WriteMemorySwitch(9, 1).
			Call WriteMemorySwitch(i + 1, TmpData)
		Next
	End Sub

End Class
