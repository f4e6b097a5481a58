' Moves memory-switch settings between the DGVMem grid and the device, with one routine for each
' switch layout. The two SetMemory routines read column 2 of fixed grid rows and pass each value
' to WriteMemorySwitch under a fixed switch number. Each ReadyInput routine works on the currently
' selected grid row. It places the shared CmbInput drop-down over that row, fills it with the
' choices for that row's switch, preselects the value returned by ReadMemorySwitch, and then shows
' and focuses it. Every ReadyInput call resets CmbInput and CmbInputDispFlg first, so a row
' without a list leaves the drop-down hidden and the flag False.
Option Strict Off
Option Explicit On

Partial Friend Class frmMemorySw
	Inherits System.Windows.Forms.Form
	
	' Flag to indicate the visibility of "CmbInput" was set to "True"
	
	Private Sub SetMemoryPKAID02()
		' Copies column 2 of the first four grid rows to switches 1, 2, 5 and 6. The mapping is
		' not consecutive, so row 2 goes to switch 5, not 3. Each cell goes through CInt, so a
		' cell that cannot be converted raises an error only after the earlier rows have already
		' been passed to WriteMemorySwitch.
		Dim Data As Integer
		
		Data = CInt(DGVMem(2, 0).Value)
		WriteMemorySwitch(1, Data)
		Data = CInt(DGVMem(2, 1).Value)
		WriteMemorySwitch(2, Data)
		Data = CInt(DGVMem(2, 2).Value)
		WriteMemorySwitch(5, Data)
		Data = CInt(DGVMem(2, 3).Value)
		WriteMemorySwitch(6, Data)
		
	End Sub
	
	''' <summary>
	''' Follows the same pattern as SetMemoryPKAID02, but rows 0 to 3 go to switches 1, 2, 3 and 6,
	''' and row 4 holds text rather than a number.
	''' </summary>
	Private Sub SetMemoryPDMID02()
		Dim Data As Integer
		Dim PosLimit As String
		
		Data = CInt(DGVMem(2, 0).Value)
		WriteMemorySwitch(1, Data)
		Data = CInt(DGVMem(2, 1).Value)
		WriteMemorySwitch(2, Data)
		Data = CInt(DGVMem(2, 2).Value)
		WriteMemorySwitch(3, Data)
		Data = CInt(DGVMem(2, 3).Value)
		WriteMemorySwitch(6, Data)
		' Row 4 is turned into a number for switch 14. Exactly "ON" gives 80, and any other text,
		' such as "OFF", gives 100.
		PosLimit = CStr(DGVMem(2, 4).Value)
		If PosLimit = "ON" Then
			Data = 80
		Else
			Data = 100
		End If
		WriteMemorySwitch(14, Data)
		
	End Sub
	
	''' <summary>
	''' Prepares the shared drop-down for the current grid row in one switch layout. The ReadyInput
	''' routines after it follow the same steps and differ only in which rows get a list and which
	''' choices each list offers.
	''' </summary>
	Private Sub ReadyInputMark202SP()
		Dim Top As Integer
		Dim ItemIndex As Integer
		Dim TmpY As Integer
		
		' The row's position is counted from the first visible row, so scrolling is taken into
		' account. For example, current row 10 with first visible row 7, cell height 20, grid Top
		' 40 and header height 25 gives 3 * 20 + 40 + 25 = 125. The current cell's height is used
		' for every row above it.
		TmpY = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
		Top = DGVMem.CurrentCell.Size.Height * TmpY + DGVMem.Top + DGVMem.ColumnHeadersHeight
		CmbInput.Top = Top
		' Clearing the items, hiding the drop-down and resetting the flag before filling means
		' nothing from the previously edited row survives. If the row matches no case below, the
		' drop-down simply stays hidden.
		CmbInput.Items.Clear()
		CmbInput.Visible = False
		CmbInputDispFlg = False
		' Grid rows are numbered from 0 and switches from 1, so row 14 reads switch 15. The value
		' read is used directly as a list position, so the order of each Add list below must match
		' how that switch stores its setting.
		ItemIndex = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
		
		Select Case DGVMem.CurrentCell.RowIndex
			Case 0
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				' This row stores 1 to 4 rather than 0 to 3, hence the minus one: a stored 3
				' selects index 2, the item "3". A stored 0 gives -1, which leaves no selection. A
				' value above 4 falls outside the list, and setting SelectedIndex then raises an
				' exception.
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 13
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				' Only two choices here, still 1-based, so only stored values 1 and 2 select an
				' item.
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 14
				CmbInput.Items.Add("RS232C")
				CmbInput.Items.Add("USB")
				CmbInput.Items.Add("GP-IB")
				' This switch is zero-based: stored 0 selects "RS232C", 1 selects "USB" and 2
				' selects "GP-IB". Any value outside 0 to 2 is out of range for SelectedIndex.
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 15
				CmbInput.Items.Add("4800")
				CmbInput.Items.Add("9600")
				CmbInput.Items.Add("19200")
				CmbInput.Items.Add("38400")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 16
				CmbInput.Items.Add("CR")
				CmbInput.Items.Add("LF")
				CmbInput.Items.Add("CR+LF")
				CmbInput.Items.Add("EOI")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 18, 19
				CmbInput.Items.Add("PULSE")
				CmbInput.Items.Add("MICRO")
				CmbInput.Items.Add("DEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 24, 25
				CmbInput.Items.Add("M1")
				CmbInput.Items.Add("M2")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 28
				CmbInput.Items.Add("HI")
				CmbInput.Items.Add("LO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 29, 30
				CmbInput.Items.Add("NC")
				CmbInput.Items.Add("NO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 31, 32
				CmbInput.Items.Add("POS")
				CmbInput.Items.Add("NEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 33
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 34
				CmbInput.Items.Add("10")
				CmbInput.Items.Add("100")
				CmbInput.Items.Add("1000")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 35
				CmbInput.Items.Add("HOST")
				CmbInput.Items.Add("MANUAL")
				CmbInput.Items.Add("REMOTE")
				CmbInput.Items.Add("TEACH")
				CmbInput.Items.Add("EDIT")
				CmbInput.Items.Add("LOAD")
				CmbInput.Items.Add("TEST")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 36, 37
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 38, 39
				CmbInput.Items.Add("MARK")
				CmbInput.Items.Add("MINI")
				CmbInput.Items.Add("NOR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 46
				CmbInput.Items.Add("MAIN")
				CmbInput.Items.Add("SUB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case Else
				'Do Nothing
		End Select
		
		' The flag is set only after the list is filled and the selection made, so any handler
		' that checks it sees False while SelectedIndex is being set. Focus then moves to the
		' drop-down so the user can pick a value at once.
		If CmbInput.Visible Then
			CmbInputDispFlg = True
			CmbInput.Focus()
		End If
		
	End Sub
	
	''' <summary>
	''' Follows the same steps as ReadyInputMark202SP. Row 13 offers four choices instead of two,
	''' and most settings span groups of four rows (such as 18 to 21) rather than pairs, which moves
	''' the later settings to higher rows, up to 70.
	''' </summary>
	Private Sub ReadyInputMark204SP()
		Dim Top As Integer
		Dim ItemIndex As Integer
		Dim TmpY As Integer
		
		TmpY = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
		Top = DGVMem.CurrentCell.Size.Height * TmpY + DGVMem.Top + DGVMem.ColumnHeadersHeight
		CmbInput.Top = Top
		CmbInput.Items.Clear()
		CmbInput.Visible = False
		CmbInputDispFlg = False
		ItemIndex = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
		
		Select Case DGVMem.CurrentCell.RowIndex
			Case 0
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 13
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 14
				CmbInput.Items.Add("RS232C")
				CmbInput.Items.Add("USB")
				CmbInput.Items.Add("GP-IB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 15
				CmbInput.Items.Add("4800")
				CmbInput.Items.Add("9600")
				CmbInput.Items.Add("19200")
				CmbInput.Items.Add("38400")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 16
				CmbInput.Items.Add("CR")
				CmbInput.Items.Add("LF")
				CmbInput.Items.Add("CR+LF")
				CmbInput.Items.Add("EOI")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 18, 19, 20, 21
				CmbInput.Items.Add("PULSE")
				CmbInput.Items.Add("MICRO")
				CmbInput.Items.Add("DEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 30, 31, 32, 33
				CmbInput.Items.Add("M1")
				CmbInput.Items.Add("M2")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 38
				CmbInput.Items.Add("HI")
				CmbInput.Items.Add("LO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 39, 40, 41, 42
				CmbInput.Items.Add("NC")
				CmbInput.Items.Add("NO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 43, 44, 45, 46
				CmbInput.Items.Add("POS")
				CmbInput.Items.Add("NEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 47
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 48
				CmbInput.Items.Add("10")
				CmbInput.Items.Add("100")
				CmbInput.Items.Add("1000")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 49
				CmbInput.Items.Add("HOST")
				CmbInput.Items.Add("MANUAL")
				CmbInput.Items.Add("REMOTE")
				CmbInput.Items.Add("TEACH")
				CmbInput.Items.Add("EDIT")
				CmbInput.Items.Add("LOAD")
				CmbInput.Items.Add("TEST")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 50, 51, 52, 53
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 54, 55, 56, 57
				CmbInput.Items.Add("MARK")
				CmbInput.Items.Add("MINI")
				CmbInput.Items.Add("NOR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 70
				CmbInput.Items.Add("MAIN")
				CmbInput.Items.Add("SUB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case Else
				'Do Nothing
		End Select
		
		If CmbInput.Visible Then
			CmbInputDispFlg = True
			CmbInput.Focus()
		End If

	End Sub

	''' <summary>
	''' Follows the same steps for another layout in which several rows depend on the Controller
	''' value. A row's list is built only for certain Controller numbers; otherwise the drop-down
	''' stays hidden, as in Case Else.
	''' </summary>
	Private Sub ReadyInputMark204Com()
		Dim Top As Integer
		Dim ItemIndex As Integer
		Dim TmpY As Integer
		
		TmpY = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
		Top = DGVMem.CurrentCell.Size.Height * TmpY + DGVMem.Top + DGVMem.ColumnHeadersHeight
		CmbInput.Top = Top
		CmbInput.Items.Clear()
		CmbInput.Visible = False
		CmbInputDispFlg = False
		ItemIndex = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
		
		Select Case DGVMem.CurrentCell.RowIndex
			Case 0
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 13
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 14
				CmbInput.Items.Add("RS232C")
				CmbInput.Items.Add("USB")
				CmbInput.Items.Add("GP-IB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 15
				CmbInput.Items.Add("4800")
				CmbInput.Items.Add("9600")
				CmbInput.Items.Add("19200")
				CmbInput.Items.Add("38400")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 16
				CmbInput.Items.Add("CR")
				CmbInput.Items.Add("LF")
				CmbInput.Items.Add("CR+LF")
				CmbInput.Items.Add("EOI")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 18, 19, 20, 21
				CmbInput.Items.Add("PULSE")
				CmbInput.Items.Add("MICRO")
				CmbInput.Items.Add("DEG")
				' With Controller 6 a fourth choice, "SENSOR", is added, so a stored 3 is valid
				' only for that controller and is out of range for the others.
				If Controller = 6 Then
					CmbInput.Items.Add("SENSOR")
				End If
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 30
				CmbInput.Items.Add("HI")
				CmbInput.Items.Add("LO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 31, 32, 33, 34
				CmbInput.Items.Add("NC")
				CmbInput.Items.Add("NO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 35, 36, 37, 38
				CmbInput.Items.Add("POS")
				CmbInput.Items.Add("NEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 39
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 40
				CmbInput.Items.Add("10")
				CmbInput.Items.Add("100")
				CmbInput.Items.Add("1000")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 41
				CmbInput.Items.Add("HOST")
				CmbInput.Items.Add("MANUAL")
				CmbInput.Items.Add("REMOTE")
				CmbInput.Items.Add("TEACH")
				CmbInput.Items.Add("EDIT")
				CmbInput.Items.Add("LOAD")
				CmbInput.Items.Add("TEST")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 42, 43, 44, 45
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 46, 47, 48, 49
				CmbInput.Items.Add("MARK")
				CmbInput.Items.Add("MINI")
				CmbInput.Items.Add("NOR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 62
				' Row 62 and rows 63 to 66 get lists only when Controller is 5 or 6, row 70 needs
				' 4 or 7, and rows 71 to 74 need 7. The same row can therefore be editable under
				' one controller and stay hidden under another.
				If Controller = 5 Or Controller = 6 Then
					CmbInput.Items.Add("MAIN")
					CmbInput.Items.Add("SUB")
					CmbInput.SelectedIndex = ItemIndex
					CmbInput.Visible = True
				Else
					'Do Nothing
				End If
			Case 63, 64, 65, 66
				If Controller = 5 Or Controller = 6 Then
					CmbInput.Items.Add("CLOSE")
					CmbInput.Items.Add("OPEN")
					CmbInput.SelectedIndex = ItemIndex
					CmbInput.Visible = True
				Else
					'Do Nothing
				End If
			Case 70
				If Controller = 4 Or Controller = 7 Then
					CmbInput.Items.Add("MAIN")
					CmbInput.Items.Add("SUB")
					CmbInput.SelectedIndex = ItemIndex
					CmbInput.Visible = True
				Else
					'Do Nothing
				End If
			Case 71, 72, 73, 74
				If Controller = 7 Then
					CmbInput.Items.Add("CLOSE")
					CmbInput.Items.Add("OPEN")
					CmbInput.SelectedIndex = ItemIndex
					CmbInput.Visible = True
				Else
					'Do Nothing
				End If
			Case Else
				'Do Nothing
		End Select
		
		If CmbInput.Visible Then
			CmbInputDispFlg = True
			CmbInput.Focus()
		End If

	End Sub

	''' <summary>
	''' Follows the same steps for a layout that uses mostly pairs of rows and adds settings up to
	''' row 85, with a fourth choice in the rows 18–19 and 46–47 lists.
	''' </summary>
	Private Sub ReadyInputSHOT302()
		Dim Top As Integer
		Dim ItemIndex As Integer
		Dim TmpY As Integer
		
		TmpY = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
		Top = DGVMem.CurrentCell.Size.Height * TmpY + DGVMem.Top + DGVMem.ColumnHeadersHeight
		CmbInput.Top = Top
		CmbInput.Items.Clear()
		CmbInput.Visible = False
		CmbInputDispFlg = False
		ItemIndex = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
		
		Select Case DGVMem.CurrentCell.RowIndex
			Case 0
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 13
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 14
				CmbInput.Items.Add("RS232C")
				CmbInput.Items.Add("USB")
				CmbInput.Items.Add("GP-IB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 15
				CmbInput.Items.Add("4800")
				CmbInput.Items.Add("9600")
				CmbInput.Items.Add("19200")
				CmbInput.Items.Add("38400")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 16
				CmbInput.Items.Add("CR")
				CmbInput.Items.Add("LF")
				CmbInput.Items.Add("CR+LF")
				CmbInput.Items.Add("EOI")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 18, 19
				CmbInput.Items.Add("PULSE")
				CmbInput.Items.Add("MICRO")
				CmbInput.Items.Add("DEG")
				CmbInput.Items.Add("SENSOR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 30
				CmbInput.Items.Add("HI")
				CmbInput.Items.Add("LO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 31, 32
				CmbInput.Items.Add("NC")
				CmbInput.Items.Add("NO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 35, 36
				CmbInput.Items.Add("POS")
				CmbInput.Items.Add("NEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 39
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 40
				CmbInput.Items.Add("10")
				CmbInput.Items.Add("100")
				CmbInput.Items.Add("1000")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 41
				CmbInput.Items.Add("HOST")
				CmbInput.Items.Add("MANUAL")
				CmbInput.Items.Add("REMOTE")
				CmbInput.Items.Add("TEACH")
				CmbInput.Items.Add("EDIT")
				CmbInput.Items.Add("LOAD")
				CmbInput.Items.Add("TEST")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 42, 43
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 46, 47
				CmbInput.Items.Add("MARK")
				CmbInput.Items.Add("MINI")
				CmbInput.Items.Add("NOR")
				' MIDDLE adds a fourth choice, so a stored 3 is valid here, while the Mark
				' routines offer only three items for these rows.
				CmbInput.Items.Add("MIDDLE")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True

			Case 62
				CmbInput.Items.Add("MAIN")
				CmbInput.Items.Add("SUB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 63, 64
				CmbInput.Items.Add("CLOSE")
				CmbInput.Items.Add("OPEN")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 71, 72
				' OFF is listed first here, so a stored 0 means OFF, the reverse of rows 79 and
				' 80, where 0 means ON.
				CmbInput.Items.Add("OFF")
				CmbInput.Items.Add("ON")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 75, 76
				' Zero-based: a stored 0 selects "S CURVE" and 1 selects "LINEAR".
				CmbInput.Items.Add("S CURVE")
				CmbInput.Items.Add("LINEAR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 79, 80
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 83
				CmbInput.Items.Add("OFF")
				CmbInput.Items.Add("ON")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 84, 85
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				' These rows are 1-based like row 0: a stored 1 selects "1" and a stored 2 selects
				' "2". A stored 0 leaves no selection.
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			' These rows are listed explicitly to do nothing. A row in neither this list nor the
			' cases above also falls through the Select, so in both cases the drop-down stays
			' hidden.
			Case 20, 21, 24, 25, 28, 29, 33, 34, 37, 38, 44, 45, 48, 49, 56, 57, 58, 59, 60, 61, 65, 66, 69, 70, 73, 74, 77, 78, 81, 82
				'Do Nothing
		End Select
		
		If CmbInput.Visible Then
			CmbInputDispFlg = True
			CmbInput.Focus()
		End If
		
	End Sub

	''' <summary>
	''' Four-row counterpart of ReadyInputSHOT302: groups of four rows are used where
	''' ReadyInputSHOT302 uses pairs, and rows 84 and 85 accept 1 to 4 instead of 1 to 2.
	''' </summary>
	Private Sub ReadyInputSHOT304()
		Dim Top As Integer
		Dim ItemIndex As Integer
		Dim TmpY As Integer
		
		TmpY = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
		Top = DGVMem.CurrentCell.Size.Height * TmpY + DGVMem.Top + DGVMem.ColumnHeadersHeight
		CmbInput.Top = Top
		CmbInput.Items.Clear()
		CmbInput.Visible = False
		CmbInputDispFlg = False
		ItemIndex = ReadMemorySwitch(DGVMem.CurrentCell.RowIndex + 1)
		
		Select Case DGVMem.CurrentCell.RowIndex
			Case 0
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 13
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case 14
				CmbInput.Items.Add("RS232C")
				CmbInput.Items.Add("USB")
				CmbInput.Items.Add("GP-IB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 15
				CmbInput.Items.Add("4800")
				CmbInput.Items.Add("9600")
				CmbInput.Items.Add("19200")
				CmbInput.Items.Add("38400")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 16
				CmbInput.Items.Add("CR")
				CmbInput.Items.Add("LF")
				CmbInput.Items.Add("CR+LF")
				CmbInput.Items.Add("EOI")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 18, 19, 20, 21
				CmbInput.Items.Add("PULSE")
				CmbInput.Items.Add("MICRO")
				CmbInput.Items.Add("DEG")
				CmbInput.Items.Add("SENSOR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 30
				CmbInput.Items.Add("HI")
				CmbInput.Items.Add("LO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 31, 32, 33, 34
				CmbInput.Items.Add("NC")
				CmbInput.Items.Add("NO")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 35, 36, 37, 38
				CmbInput.Items.Add("POS")
				CmbInput.Items.Add("NEG")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 39
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 40
				CmbInput.Items.Add("10")
				CmbInput.Items.Add("100")
				CmbInput.Items.Add("1000")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 41
				CmbInput.Items.Add("HOST")
				CmbInput.Items.Add("MANUAL")
				CmbInput.Items.Add("REMOTE")
				CmbInput.Items.Add("TEACH")
				CmbInput.Items.Add("EDIT")
				CmbInput.Items.Add("LOAD")
				CmbInput.Items.Add("TEST")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 42, 43, 44, 45
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 46, 47, 48, 49
				CmbInput.Items.Add("MARK")
				CmbInput.Items.Add("MINI")
				CmbInput.Items.Add("NOR")
				CmbInput.Items.Add("MIDDLE")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True

			Case 62
				CmbInput.Items.Add("MAIN")
				CmbInput.Items.Add("SUB")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 63, 64, 65, 66
				CmbInput.Items.Add("CLOSE")
				CmbInput.Items.Add("OPEN")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 71, 72, 73, 74
				' OFF comes first, so a stored 0 means OFF here, whereas rows 79 to 82 list ON
				' first.
				CmbInput.Items.Add("OFF")
				CmbInput.Items.Add("ON")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 75, 76, 77, 78
				CmbInput.Items.Add("S CURVE")
				CmbInput.Items.Add("LINEAR")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 79, 80, 81, 82
				CmbInput.Items.Add("ON")
				CmbInput.Items.Add("OFF")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 83
				CmbInput.Items.Add("OFF")
				CmbInput.Items.Add("ON")
				CmbInput.SelectedIndex = ItemIndex
				CmbInput.Visible = True
			Case 84, 85
				CmbInput.Items.Add("1")
				CmbInput.Items.Add("2")
				CmbInput.Items.Add("3")
				CmbInput.Items.Add("4")
				' Stored values 1 to 4 map to indices 0 to 3. A stored 0 leaves no selection, and
				' anything above 4 is out of range.
				CmbInput.SelectedIndex = ItemIndex - 1
				CmbInput.Visible = True
			Case Else
				'Do Nothing
		End Select
		
		' As in the other routines, the flag is raised and focus given only when a list was
		' actually built for this row.
		If CmbInput.Visible Then
			CmbInputDispFlg = True
			CmbInput.Focus()
		End If
		
	End Sub

End Class
