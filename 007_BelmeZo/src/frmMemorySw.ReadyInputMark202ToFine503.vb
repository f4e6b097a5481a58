' Prepares a drop-down editor for the memory-switch grid. Each ReadyInput routine moves CmbInput
' over the grid row that holds the current cell, fills it with the choices for that row, and
' preselects the value that ReadMemorySwitch returns for RowIndex + 1. All the routines take the
' same steps in the same order and differ only in which row indices get a list and what that list
' holds, so each one matches a single row layout of DGVMem. CmbInput and CmbInputDispFlg are form
' state shared by every routine: each call resets both before deciding whether to show the combo.
' DGVMem must have a current cell before any routine runs, because the first step reads it.
Option Strict Off
Option Explicit On

Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    'u202AM³ÌÞ¸s¥[üÍ
    Private Sub ReadyInputMark202AM()
        ' ReadyInputMark202AM lists rows 0, 13 to 16, 18, 19, 24 to 35 and 46. Any other index,
        ' such as 1 to 12, 17 or 36 to 45, matches no Case, so the combo stays hidden and the flag
        ' stays False.
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        ' Row is the current row's position among the visible rows. Col, despite its name, is a
        ' vertical pixel offset: that position times the cell height, plus the grid's Top and its
        ' header height. For example, current row 12 with row 10 scrolled to the top gives Row 2;
        ' with a height of 22, Top 8 and a header of 25, Col = 22 * 2 + 8 + 25 = 77. The sum lines
        ' up only when every visible row above shares the current cell's height and CmbInput sits
        ' in the same container as DGVMem.
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        ' Only the vertical position changes here; the combo keeps its previous left edge and
        ' width.
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        ' Clearing the items and hiding the combo before the Select keeps the previous cell's list
        ' off screen when the new row has no Case. The flag drops to False until a list is
        ' actually shown.
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' The switch number is one-based while the grid row is zero-based: row 0 reads switch 1
        ' and row 14 reads switch 15.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WρÔ
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                ' Row 0 treats the stored value as one-based, so a value of 3 selects index 2, the
                ' item "3". A value of 0 gives index -1, which leaves nothing selected. A value
                ' above 4 or below 0 gives an index outside the list, and the SelectedIndex
                ' assignment then throws ArgumentOutOfRangeException.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 13 'ÊÞ²Ý ÏÝÄÞÚ²Ì
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                ' Row 13 is also one-based but has only two items, so only stored values 0 to 2
                ' are accepted here.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 14 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                ' From here on the stored value is used directly as a zero-based index: 0 selects
                ' RS232C and 2 selects GP-IB. The order of the Items.Add calls therefore decides
                ' which stored value each label stands for. Reordering them would change the
                ' meaning of every value.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 15 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                ' Stored value 1 selects 9600, the second item. The index, not the label text,
                ' ties a choice to the stored value, so a label can be reworded but not moved.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 16 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 18 'Ô¼°Ý³Ê³
                CmbInput.Items.Add("PULSE")
                CmbInput.Items.Add("MICRO")
                CmbInput.Items.Add("DEG")
                ' Rows 18 and 19 carry identical lists, as do the pairs 25 and 26, 27 and 28, and
                ' 34 and 35. Each row still reads its own switch, so the two rows of a pair can
                ' show different selections.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 19
                CmbInput.Items.Add("PULSE")
                CmbInput.Items.Add("MICRO")
                CmbInput.Items.Add("DEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 24 'Multi-Step
                CmbInput.Items.Add("HI")
                CmbInput.Items.Add("LO")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 25
                CmbInput.Items.Add("NC")
                CmbInput.Items.Add("NO")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 26
                CmbInput.Items.Add("NC")
                CmbInput.Items.Add("NO")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 27
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 28
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 29
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 30 'TouchSense
                CmbInput.Items.Add("10")
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("1000")
                ' For row 30 the index picks one of three text labels: stored value 0 shows "10"
                ' and 2 shows "1000".
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 31 'Level Set
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("REMOTE")
                CmbInput.Items.Add("TEACH")
                CmbInput.Items.Add("EDIT")
                CmbInput.Items.Add("LOAD")
                CmbInput.Items.Add("TEST")
                ' Row 31 has the longest list in this file, seven items, so it accepts stored
                ' values 0 to 6.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 32 'PV Filter (Process Filter)
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 33 'Operation Function(S)
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 34 'Operation Panel Mode
                CmbInput.Items.Add("MARK")
                CmbInput.Items.Add("MINI")
                CmbInput.Items.Add("NOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 35 'Operation Panel Mode
                CmbInput.Items.Add("MARK")
                CmbInput.Items.Add("MINI")
                CmbInput.Items.Add("NOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 46 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                ' Row 46 is the last listed row in this layout; the rows between 35 and 46 fall
                ' through with the combo hidden.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            ' The flag is raised only when some Case showed the combo, so at exit it matches
            ' CmbInput.Visible. Focus then sends the next keystrokes to the combo.
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub
    'u202AM³ÌÞ¸h[g³ÌÞ¸s¥[üÍ
    Private Sub ReadyInputSHOT202AM()
        ' ReadyInputSHOT202AM builds the same lists for the same rows as ReadyInputMark202AM. The
        ' only difference in its Select is an empty Case for rows 42 to 45, which ends exactly
        ' like an unlisted row.
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        ' The placement arithmetic matches ReadyInputMark202AM, so the combo lines up with its row
        ' only while all visible rows above it share the current cell's height.
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        ' The combo is hidden here and shown again only by a matching Case, so a row without a
        ' list never shows the combo left over from another row.
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 0 reads switch 1 and row 46 reads switch 47.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WρÔ
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                ' Value 1 maps to item "1" at index 0. In this routine the one-based rule holds
                ' only for rows 0 and 13.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 13 'ÊÞ²Ý ÏÝÄÞÚ²Ì
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 14 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                ' A stored value of 3 or more has no item in this three-entry list and makes the
                ' assignment throw.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 15 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 16 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 18 'Ô¼°Ý³Ê³
                CmbInput.Items.Add("PULSE")
                CmbInput.Items.Add("MICRO")
                CmbInput.Items.Add("DEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 19
                CmbInput.Items.Add("PULSE")
                CmbInput.Items.Add("MICRO")
                CmbInput.Items.Add("DEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 24 'Multi-Step
                CmbInput.Items.Add("HI")
                CmbInput.Items.Add("LO")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 25
                CmbInput.Items.Add("NC")
                CmbInput.Items.Add("NO")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 26
                CmbInput.Items.Add("NC")
                CmbInput.Items.Add("NO")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 27
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 28
                CmbInput.Items.Add("POS")
                CmbInput.Items.Add("NEG")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 29
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 30 'TouchSense
                CmbInput.Items.Add("10")
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("1000")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 31 'Level Set
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("REMOTE")
                CmbInput.Items.Add("TEACH")
                CmbInput.Items.Add("EDIT")
                CmbInput.Items.Add("LOAD")
                CmbInput.Items.Add("TEST")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 32 'PV Filter (Process Filter)
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 33 'Operation Function(S)
                CmbInput.Items.Add("ON")
                CmbInput.Items.Add("OFF")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 34 'Operation Panel Mode
                CmbInput.Items.Add("MARK")
                CmbInput.Items.Add("MINI")
                CmbInput.Items.Add("NOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 35 'Operation Panel Mode
                CmbInput.Items.Add("MARK")
                CmbInput.Items.Add("MINI")
                CmbInput.Items.Add("NOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
                '2009/10 äxè½í«âÅí«â¡ÅiDevNetç—ópÅj
            Case 42, 43, 44, 45 '3*3,3Å~3,4*4,4Å~4
                '2009/10 äxè½í«â¡ÇÕÇ†Ç∑ÅaÇ∑Ç™Çc
            Case 46 'Multi-Head Parallelism
                ' Rows 42 to 45 are caught by the empty Case just above and leave nothing added,
                ' so the combo stays hidden for them. Row 46 is the last row that gets a list.
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            ' This is reached whether or not a Case ran; the flag and focus change only when the
            ' combo was shown.
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ReadyInputMark503 serves a shorter layout whose listed rows end at 16. Its communication
    ''' settings sit at rows 2 to 4, and row 1 becomes a one-based three-item list. It is the only
    ''' routine here whose list contents depend on MajorVersion.
    ''' </summary>
    Private Sub ReadyInputMark503()
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 16, the last listed row, reads switch 17.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WritingNo
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 1 'ÊÞ²Ý ÏÝÄÞÚ²Ì
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                ' Row 1 is one-based with three items: stored values 1 to 3 select "1" to "3", and
                ' 0 leaves the selection empty.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 2 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 3 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 4 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 6 'LevelSet
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                ' Row 6 offers only HOST and MANUAL, so only values 0 and 1 are accepted. In
                ' ReadyInputMark202AM these labels head a seven-item list.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 7 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 8 'ïÔê¨
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                ' Value 0 selects CLOSE and 1 selects OPEN.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            ' Rows 12, 13 and 14 share one list, and each preselects from its own switch: 13, 14
            ' or 15.
            Case 12, 13, 14
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                ' SENSOR is appended only when MajorVersion is 2 or more. With MajorVersion 1 the
                ' list has two items, so a stored value of 2 throws at the SelectedIndex
                ' assignment below. With MajorVersion 2 the same value selects SENSOR.
                If Not MajorVersion < 2 Then
                    CmbInput.Items.Add("SENSOR")
                End If
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 15
                ' Row 15 keeps four items, so stored value 3 shows 350 and value 2 shows 300. In
                ' the FINE routines, where 300 is absent, value 2 already means 350.
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("300")
                CmbInput.Items.Add("350")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 16 'Measuring Mode
                ' Row 16 is the last listed row. Rows 5, 9, 10 and 11, and any index above 16,
                ' leave the combo hidden.
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ReadyInputMark501 has no one-based row after row 0, so its communication settings sit at
    ''' rows 1 to 3 and its listed rows end at 11. Its voltage-source list always includes SENSOR,
    ''' with no version check.
    ''' </summary>
    Private Sub ReadyInputMark501()
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 11, the last listed row, reads switch 12.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WritingNo
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                ' Row 0 is the only one-based row in this routine; every later Case uses the
                ' stored value as a zero-based index.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 1 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 2 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 3 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
                'Îß°ÄÞ ¾¯Ä³Ý¸ÞÊÞ»¯ÄÌ¨°ÑÝ°ÄÞ ÀÙ×¸Þ¯Ä
            Case 5 'ìÆópñÍÇ±Ç‹Ç≈í«â¡
                ' Row 5 has a two-item list, so only stored values 0 and 1 select an item.
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 6 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 7 'ïÔê¨
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 9
                ' Row 9 always offers three items, unlike the version-dependent list in
                ' ReadyInputMark503.
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 10
                ' Row 10 keeps the four-item list, so value 2 shows 300 here. In ReadyInputFINE501
                ' the same value at the same row shows 350.
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("300")
                CmbInput.Items.Add("350")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 11 'Measuring Mode
                ' Row 11 is the last listed row; rows 4 and 8, and any index above 11, get no
                ' list.
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            ' This is the same closing step as in the other routines: the flag is set and focus is
            ' moved only when one of the Cases above ran.
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ReadyInputMark502 matches ReadyInputMark503 for rows 0 to 8, except that row 1 offers two
    ''' items instead of three. The voltage-source list sits at rows 11 and 12 and always includes
    ''' SENSOR, the four-value list is at row 13, and the last listed row is 14.
    ''' </summary>
    Private Sub ReadyInputMark502()
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 14, the last listed row, reads switch 15.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WritingNo
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 1 'Ë×Ý ÏÝÄÞÚ²Ì
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                ' Row 1 accepts stored values 1 and 2 here. A 3, which is valid for the same row
                ' in ReadyInputMark503, falls outside this two-item list and throws.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 2 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 3 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 4 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 6 'LevelSet
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 7 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 8 'ïÔê¨
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            ' Rows 11 and 12 each show VOLT, OTHER and SENSOR, preselected from switches 12 and
            ' 13.
            Case 11, 12
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 13
                ' Row 13 keeps all four values, so stored value 3 selects 350.
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("300")
                CmbInput.Items.Add("350")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 14 'Measuring Mode
                ' Row 14 is the last listed row; rows 5, 9 and 10 fall through with the combo
                ' hidden.
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            ' The flag now matches CmbInput.Visible, and focus moves to the combo only when it is
            ' showing.
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub
    'FINE501
    Private Sub ReadyInputFINE501()
        ' ReadyInputFINE501 follows the row layout of ReadyInputMark501 for rows 0 to 11. Row 5
        ' offers five items instead of two, and row 10 offers three values instead of four.
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 11, the last listed row, reads switch 12.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WritingNo
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 1 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 2 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 3 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            ' Row 5 lists HOST, MANUAL, EDIT, REMOTE and LOAD in that order, so stored value 3
            ' selects REMOTE. In ReadyInputMark202AM's row 31 list REMOTE sits at index 2, so one
            ' label does not share an index across routines.
            Case 5 'ÌÞ°¼Þ®ÝÓÝÊßÝ°
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("EDIT")
                CmbInput.Items.Add("REMOTE")
                CmbInput.Items.Add("LOAD")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 6 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 7 'ïÔê¨
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 9
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True

            ' Row 10 has no 300 entry: stored value 2 selects 350, and only 0 to 2 are accepted.
            Case 10
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("350")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 11 'Measuring Mode
                ' Row 11 is the last listed row here.
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub

    ''' <summary>
    ''' ReadyInputFINE502 follows ReadyInputMark502 up to row 7, with row 6 widened to five items.
    ''' After that, the CLOSE/OPEN list covers rows 8 and 9, the voltage-source list covers rows 12
    ''' and 13, the three-value list is at row 14, and the last listed row is 15.
    ''' </summary>
    Private Sub ReadyInputFINE502()
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 15, the last listed row, reads switch 16.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WritingNo
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 1 'Ë×Ý ÏÝÄÞÚ²Ì
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                ' Row 1 is one-based with two items, as in ReadyInputMark502, so stored values 1
                ' and 2 select "1" and "2".
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 2 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 3 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 4 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 6 'LevelSet
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("EDIT")
                CmbInput.Items.Add("REMOTE")
                CmbInput.Items.Add("LOAD")
                ' Row 6 uses the same five-item order as row 5 of ReadyInputFINE501, so value 4
                ' selects LOAD.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 7 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            ' Rows 8 and 9 share the CLOSE/OPEN list: value 0 selects CLOSE and 1 selects OPEN,
            ' each read from its own switch.
            Case 8, 9 'ïÔê¨
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 12, 13
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 14
                CmbInput.Items.Add("100")
                ' Row 14's three-item list maps value 2 to 350, not 300.
                CmbInput.Items.Add("200")
                CmbInput.Items.Add("350")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 15 'Measuring Mode
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                ' Row 15 is the last listed row; rows 5, 10 and 11 fall through with the combo
                ' hidden.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub
    'FINE503
    Private Sub ReadyInputFINE503()
        ' ReadyInputFINE503 extends the ReadyInputFINE502 layout. Row 1 takes three one-based
        ' items, the CLOSE/OPEN list covers rows 8 to 10, the voltage-source list covers rows 14
        ' to 16, the three-value list is at row 17, and the last listed row is 18. Rows 11 to 13
        ' leave the combo hidden.
        Dim Row As Integer
        Dim Col As Integer
        Dim Ret As Integer
        '»Ý¸¾ÄÌ§²ÝÎßæª²Ìª¸Ìßæª²Ìß¸Þ²Ý¸é
        Row = DGVMem.CurrentCell.RowIndex - DGVMem.FirstDisplayedScrollingRowIndex
        Col = DGVMem.CurrentCell.Size.Height * Row + DGVMem.Top + DGVMem.ColumnHeadersHeight
        CmbInput.Top = Col         'Combo¸¾ÄµÌ×¸Þé

        'Combo¸¸±Ê³ÌÌÞÊÞÀæª²ÌÓÝÊßÝ
        CmbInput.Items.Clear()
        CmbInput.Visible = False
        CmbInputDispFlg = False
        ' Row 18, the last listed row, reads switch 19.
        Ret = ReadMemorySwitch(CShort(DGVMem.CurrentCell.RowIndex + 1))
        Select Case DGVMem.CurrentCell.RowIndex
            Case 0 'WritingNo
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                CmbInput.Items.Add("4")
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 1 'Ë×Ý ÏÝÄÞÚ²Ì
                CmbInput.Items.Add("1")
                CmbInput.Items.Add("2")
                CmbInput.Items.Add("3")
                ' Row 1 accepts stored values 1 to 3 here, as in ReadyInputMark503.
                CmbInput.SelectedIndex = Ret - 1
                CmbInput.Visible = True
            Case 2 'ÊÅ­Ë×ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("RS232C")
                CmbInput.Items.Add("USB")
                CmbInput.Items.Add("GP-IB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 3 'ÎÞ°Ìª°Ä ²ÝÀ¹Þ
                CmbInput.Items.Add("4800")
                CmbInput.Items.Add("9600")
                CmbInput.Items.Add("19200")
                CmbInput.Items.Add("38400")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 4 'ÆÙÀÞ¸ÝÀ² ²ÝÀ¹Þ
                CmbInput.Items.Add("CR")
                CmbInput.Items.Add("LF")
                CmbInput.Items.Add("CR+LF")
                CmbInput.Items.Add("EOI")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 6 'LevelSet
                CmbInput.Items.Add("HOST")
                CmbInput.Items.Add("MANUAL")
                CmbInput.Items.Add("EDIT")
                CmbInput.Items.Add("REMOTE")
                CmbInput.Items.Add("LOAD")
                ' Stored value 2 selects EDIT in this five-item order.
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 7 'Multi-Head Parallelism
                CmbInput.Items.Add("MAIN")
                CmbInput.Items.Add("SUB")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 8, 9, 10 'ïÔê¨
                CmbInput.Items.Add("CLOSE")
                CmbInput.Items.Add("OPEN")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            ' Rows 14 to 16 each get VOLT, OTHER and SENSOR with no version check, unlike rows 12
            ' to 14 of ReadyInputMark503.
            Case 14, 15, 16
                CmbInput.Items.Add("VOLT")
                CmbInput.Items.Add("OTHER")
                CmbInput.Items.Add("SENSOR")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 17
                CmbInput.Items.Add("100")
                CmbInput.Items.Add("200")
                ' This list has no 300 entry, so stored value 2 at row 17 selects 350.
                CmbInput.Items.Add("350")
                CmbInput.SelectedIndex = Ret
                CmbInput.Visible = True
            Case 18 'Measuring Mode
                CmbInput.Items.Add("TRAC")
                CmbInput.Items.Add("LOCK")
                CmbInput.SelectedIndex = Ret
                ' Row 18 is the last listed row in this routine.
                CmbInput.Visible = True
        End Select
        '±Êª²Ý¸Ùè±¸ÎÝ»¸À
        If CmbInput.Visible = True Then
            ' As in every routine above, the flag and focus follow whether a Case made the combo
            ' visible.
            CmbInputDispFlg = True
            CmbInput.Focus()
        End If
    End Sub

End Class
