' Loads a switch file into memory switches and handles clicks and cell departures in the DGVMem
' grid. LoadShot702 reads one text line per switch number and turns it into the integer code
' passed to WriteMemorySwitch. For a subset of switches it also copies the raw text into column 2
' of the grid, one row after another. Clicking column 2 dispatches on Controller to a ReadyInput
' routine, after clearing CmbInputDispFlg. CellLeave hides CmbInput while that flag is False, and
' for system type 1 grids marked "B" it records which of setup values 15 to 20 changed.
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileNum must be an open file number positioned at the first switch value; the k-th line read
    ''' is taken as memory switch k. Each line is converted and written at once, so a conversion
    ''' error part way leaves earlier switches already written. Reading stops at end of file or
    ''' after switch 88, whichever comes first, so a short file leaves higher switches untouched.
    ''' </summary>
    Private Sub LoadShot702(ByRef FileNum As Short)

        Dim LineText As String
        Dim Cell As Short
        Dim Col As Short
        Dim Data As Integer
        ' Col is the 1-based switch number; Cell is the next grid row for displayed text and
        ' advances only for shown switches. A complete file fills rows 0 to 43, since 44 of the 88
        ' switches are shown, so the grid needs at least that many rows.
        Cell = 0
        Col = 1
        While EOF(FileNum) = 0
            LineText = LineInput(FileNum)
            Select Case Col
                ' Plain numeric switches that are written but not shown; CInt throws on text that
                ' is not a number, such as an empty line.
                Case 14, 18, 26, 27, 30, 31, 59 To 68, 71 To 72, 87
                    Data = CInt(LineText)
                ' Text settings are mapped to list indices, and each Case Else picks a default, so
                ' unknown or misspelled text is silently replaced rather than rejected; here
                ' anything but "USB" or "GPIB" gives 0, the same as "RS232C".
                Case 15
                    Select Case LineText
                        Case "RS232C"
                            Data = 0
                        Case "USB"
                            Data = 1
                        Case "GPIB"
                            Data = 2
                        Case Else
                            Data = 0
                    End Select
                ' "9600" gives 1; an unrecognised rate falls back to 3, the index of "38400".
                Case 16
                    Select Case LineText
                        Case "4800"
                            Data = 0
                        Case "9600"
                            Data = 1
                        Case "19200"
                            Data = 2
                        Case "38400"
                            Data = 3
                        Case "57600"
                            Data = 4
                        Case Else
                            Data = 3
                    End Select
                ' Unknown delimiter text falls back to 2, the "CRLF" index.
                Case 17
                    Select Case LineText
                        Case "CR"
                            Data = 0
                        Case "LF"
                            Data = 1
                        Case "CRLF"
                            Data = 2
                        Case "EOI"
                            Data = 3
                        Case Else
                            Data = 2
                    End Select
                Case 19
                    Select Case LineText
                        Case "MAIN"
                            Data = 0
                        Case "SUB"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                    ' Shown switches store the original text, not the index, in column 2, and Cell
                    ' moves to the next row.
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 20, 21
                    Select Case LineText
                        Case "PULSE"
                            Data = 0
                        Case "MICRO"
                            Data = 1
                        Case "DEG"
                            Data = 2
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                ' Same mapping as switches 20 and 21, but these two are written without a grid
                ' row, so Cell does not advance.
                Case 22, 23
                    Select Case LineText
                        Case "PULSE"
                            Data = 0
                        Case "MICRO"
                            Data = 1
                        Case "DEG"
                            Data = 2
                        Case Else
                            Data = 0
                    End Select
                ' Lines are matched as exact strings, so "25" gives 7 while "025" or " 25" falls
                ' to Case Else and becomes 1, the index of "2".
                Case 24, 25
                    Select Case LineText
                        Case "1"
                            Data = 0
                        Case "2"
                            Data = 1
                        Case "4"
                            Data = 2
                        Case "5"
                            Data = 3
                        Case "8"
                            Data = 4
                        Case "10"
                            Data = 5
                        Case "20"
                            Data = 6
                        Case "25"
                            Data = 7
                        Case "40"
                            Data = 8
                        Case "50"
                            Data = 9
                        Case "80"
                            Data = 10
                        Case "100"
                            Data = 11
                        Case "125"
                            Data = 12
                        Case "200"
                            Data = 13
                        Case "250"
                            Data = 14
                        Case Else
                            Data = 1
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                ' The open/close mapping has different defaults by switch: unknown text counts as
                ' "Normal Close" (1) for 32 to 35, but as "Normal Open" (0) for 36 to 43.
                Case 32, 33
                    Select Case LineText
                        Case "Normal Open"
                            Data = 0
                        Case "Normal Close"
                            Data = 1
                        Case Else
                            Data = 1
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 34, 35
                    Select Case LineText
                        Case "Normal Open"
                            Data = 0
                        Case "Normal Close"
                            Data = 1
                        Case Else
                            Data = 1
                    End Select
                Case 36, 37, 40, 41
                    Select Case LineText
                        Case "Normal Open"
                            Data = 0
                        Case "Normal Close"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 38, 39, 42, 43
                    Select Case LineText
                        Case "Normal Open"
                            Data = 0
                        Case "Normal Close"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                Case 44, 45
                    Select Case LineText
                        Case "POS"
                            Data = 0
                        Case "NEG"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 46, 47
                    Select Case LineText
                        Case "POS"
                            Data = 0
                        Case "NEG"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                Case 48
                    Select Case LineText
                        Case "Host"
                            Data = 0
                        Case "Manual"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                Case 49, 50
                    Select Case LineText
                        Case "MINI"
                            Data = 0
                        Case "MARK"
                            Data = 1
                        Case "NORM"
                            Data = 2
                        Case "CENTER"
                            Data = 3
                        Case "OFF"
                            Data = 4
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 51, 52
                    Select Case LineText
                        Case "MINI"
                            Data = 0
                        Case "MARK"
                            Data = 1
                        Case "NORM"
                            Data = 2
                        Case "CENTER"
                            Data = 3
                        Case "OFF"
                            Data = 4
                        Case Else
                            Data = 0
                    End Select
                ' Unknown ramp text defaults to 1, the "S Curve" index.
                Case 73, 74
                    Select Case LineText
                        Case "Linear"
                            Data = 0
                        Case "S Curve"
                            Data = 1
                        Case Else
                            Data = 1
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 75, 76
                    Select Case LineText
                        Case "Linear"
                            Data = 0
                        Case "S Curve"
                            Data = 1
                        Case Else
                            Data = 1
                    End Select
                ' On is coded as 0 and Off as 1, the reverse of the usual boolean order.
                Case 77, 78
                    Select Case LineText
                        Case "On"
                            Data = 0
                        Case "Off"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 79, 80
                    Select Case LineText
                        Case "On"
                            Data = 0
                        Case "Off"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                Case 81 To 84
                    Select Case LineText
                        Case "On"
                            Data = 0
                        Case "Off"
                            Data = 1
                        Case Else
                            Data = 1
                    End Select
                Case 85
                    Select Case LineText
                        Case "Out"
                            Data = 0
                        Case "Trigger"
                            Data = 1
                        Case Else
                            Data = 1
                    End Select
                ' The order is reversed from the other two-way settings here: "Normal High" is 1
                ' and "Normal Low" is 0.
                Case 86
                    Select Case LineText
                        Case "Normal High"
                            Data = 1
                        Case "Normal Low"
                            Data = 0
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                Case 88
                    Select Case LineText
                        Case "On"
                            Data = 0
                        Case "Off"
                            Data = 1
                        Case Else
                            Data = 0
                    End Select
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
                ' Every switch not listed above, such as 1 to 13, 28, 29, 53 to 58, 69 and 70, is
                ' numeric and shown; CInt throws before the grid is touched if the text is not a
                ' number.
                Case Else
                    Data = CInt(LineText)
                    DGVMem.Item(2, Cell).Value = LineText
                    Cell = Cell + 1
            End Select
            ' Each switch is written right after its line is converted, in ascending switch order.
            WriteMemorySwitch(Col, Data)
            Col = Col + 1
            ' Lines beyond the 88th are never read.
            If Col > 88 Then Exit Sub
        End While

    End Sub


    ''' <summary>
    ''' The flag is cleared before dispatch, so it stays False for the next CellLeave unless the
    ''' chosen routine changes it. Only clicks in column 2, the value column filled by LoadShot702,
    ''' open an editor; Controller codes 4, 5, 6 and 7 share ReadyInputMark204Com, and unlisted
    ''' codes do nothing beyond clearing the flag.
    ''' </summary>
    Private Sub DGVMem_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVMem.CellClick
        CmbInputDispFlg = False
        If e.ColumnIndex = 2 Then
            Select Case Controller
                Case 2
                    ReadyInputMark202AM()
                Case 1
                    ReadyInputMark202SP()
                Case 4
                    ReadyInputMark204Com()
                Case 7
                    ReadyInputMark204Com()
                Case 3
                    ReadyInputMark204SP()
                Case 5, 6
                    ReadyInputMark204Com()
                Case 13
                    ReadyInputMark503()
                Case 11
                    ReadyInputMark501()
                Case 12
                    ReadyInputMark502()
                Case 19
                    ReadyInputFINE501()
                Case 20
                    ReadyInputFINE502()
                Case 21
                    ReadyInputFINE503()
                Case 22
                    ReadyInputFINE01()
                Case 23
                    ReadyInputSHOT302()
                Case 24
                    ReadyInputSHOT304()
                Case 25
                    ReadyInputSHOT202AM()
                Case 28
                    ReadyInputPKAID02()
                Case 41
                    ReadyInputPDAID02()
                Case 29
                    ReadyInputSHOT702()
                Case 42
                    ReadyInputSHOT702H()
                Case 30
                    ReadyInputFINE01G()
                Case 45
                    ReadyInputTORVORIO02A()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Empty handler; entering a cell has no effect.
    ''' </summary>
    Private Sub DGVMem_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVMem.CellEnter

    End Sub

    ''' <summary>
    ''' The setup-value check runs only while CmbInputDispFlg is True, System_type is 1, ReadMemFlg
    ''' is False and row 0 of column 2 holds "B". All four tests are evaluated each time because And
    ''' does not short-circuit.
    ''' </summary>
    Private Sub DGVMem_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DGVMem.CellLeave
        If CmbInputDispFlg And System_type = 1 And ReadMemFlg = False And DGVMem.Item(2, 0).Value = "B" Then 'Reverse at read setnumber
            ' Rows 14 to 19 of column 2 map to setup numbers 15 to 20 (row index plus one),
            ' compared as text against the stored integer. For example, row 14 holding "300" while
            ' Setup_value_15 is 250 sets SetupNumberWrite(15) and stores 300. Matching values
            ' leave the write flag as it was, so a flag set earlier is not cleared here. CInt
            ' throws if a changed cell holds non-numeric text.
            If (DGVMem.Item(2, 14).Value <> CStr(Setup_value_15)) Then
                SetupNumberWrite(15) = True
                Setup_value_15 = CInt(DGVMem.Item(2, 14).Value)
            End If
            If (DGVMem.Item(2, 15).Value <> CStr(Setup_value_16)) Then
                SetupNumberWrite(16) = True
                Setup_value_16 = CInt(DGVMem.Item(2, 15).Value)
            End If
            If (DGVMem.Item(2, 16).Value <> CStr(Setup_value_17)) Then
                SetupNumberWrite(17) = True
                Setup_value_17 = CInt(DGVMem.Item(2, 16).Value)
            End If
            If (DGVMem.Item(2, 17).Value <> CStr(Setup_value_18)) Then
                SetupNumberWrite(18) = True
                Setup_value_18 = CInt(DGVMem.Item(2, 17).Value)
            End If
            If (DGVMem.Item(2, 18).Value <> CStr(Setup_value_19)) Then
                SetupNumberWrite(19) = True
                Setup_value_19 = CInt(DGVMem.Item(2, 18).Value)
            End If
            If (DGVMem.Item(2, 19).Value <> CStr(Setup_value_20)) Then
                SetupNumberWrite(20) = True
                Setup_value_20 = CInt(DGVMem.Item(2, 19).Value)
            End If
        End If
        ' CmbInput stays visible only while the flag is True, so after a click that left it False
        ' the editor is hidden when the cell is left.
        If CmbInputDispFlg = False Then
            CmbInput.Visible = False
        End If
    End Sub

End Class
