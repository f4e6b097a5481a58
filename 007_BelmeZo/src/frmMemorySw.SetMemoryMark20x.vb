' Moves memory-switch settings between the DGVMem grid and the device. GetMemoryFINE01G reads
' switches 1 to 10 through CtlModule.ReadMemorySwitch and turns each numeric code into a display
' label in column 2. The write routines turn column 2 back into numeric codes and pass them to
' CtlModule.WriteMemorySwitch. In every routine, grid row r stands for switch r + 1. Each
' model-specific writer first calls SetMemoryAll, which writes rows 0 to 17, and then writes its
' own higher rows with its own label tables.
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one grid row as disabled or enabled. Only column 2 has its ReadOnly flag changed, so
    ''' that is the only cell this routine locks or unlocks. NumberRows is a zero-based row index,
    ''' and a value outside the grid's rows makes DGVMem.Item throw.
    ''' </summary>
    Public Sub ChangeCellColorOnDataGridView(ByVal NumberRows As Short, ByVal EnableOfRows As Boolean)
        ' In the disabled state, columns 0 to 2 all take the form's background colour. Column 1
        ' also gets its text in that same colour, which hides its text while leaving the value in
        ' place.
        If EnableOfRows = False Then
            DGVMem.Item(2, NumberRows).Style.BackColor = Me.BackColor
            DGVMem.Item(2, NumberRows).ReadOnly = True
            DGVMem.Item(1, NumberRows).Style.BackColor = Me.BackColor
            DGVMem.Item(1, NumberRows).Style.ForeColor = Me.BackColor
            DGVMem.Item(0, NumberRows).Style.BackColor = Me.BackColor
        Else
            ' The enabled state uses a white background and makes column 2 editable again. Column
            ' 1 gets the form's text colour back so its text shows again.
            DGVMem.Item(2, NumberRows).Style.BackColor = Color.White
            DGVMem.Item(2, NumberRows).ReadOnly = False
            DGVMem.Item(1, NumberRows).Style.BackColor = Color.White
            DGVMem.Item(1, NumberRows).Style.ForeColor = Me.ForeColor
            DGVMem.Item(0, NumberRows).Style.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Fills column 2 of rows 0 to 9 from switches 1 to 10. Each raw code is turned into the label
    ''' that the matching write routine expects to see. A code with no matching label leaves that
    ''' cell's earlier value unchanged.
    ''' </summary>
    Private Sub GetMemoryFINE01G()
        Dim Rc As Short
        Dim x As Integer
        ' The loop counts switch numbers from 1, so every cell write uses row Rc - 1. For example,
        ' switch 3 fills row 2.
        For Rc = 1 To 10
            x = CtlModule.ReadMemorySwitch(Rc)
            Select Case Rc
                Case 2
                    ' Switch 2 recognises only the codes 0 and 1. Any other code falls through
                    ' with no cell write.
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "RS232C"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "USB"
                    End Select
                Case 3
                    Select Case x
                        Case 0
                            ' Worked case: when switch 3 returns 2, row 2 shows "19200".
                            DGVMem.Item(2, Rc - 1).Value = "4800"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "9600"
                        Case 2
                            DGVMem.Item(2, Rc - 1).Value = "19200"
                        Case 3
                            DGVMem.Item(2, Rc - 1).Value = "38400"
                    End Select
                Case 4
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "CR"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "LF"
                        Case 2
                            DGVMem.Item(2, Rc - 1).Value = "CR+LF"
                    End Select
                Case 5
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, Rc - 1).Value = "ANALOG"
                    End Select
                Case 6
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "MAIN"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "SUB"
                    End Select
                Case 7
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "CLOSE"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "OPEN"
                    End Select
                Case 8
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "VOLT"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "OTHER"
                        Case 2
                            DGVMem.Item(2, Rc - 1).Value = "SENSOR"
                    End Select
                Case 9
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "OFF"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "ON"
                    End Select
                ' Switch 10 maps its codes the opposite way from switch 9. Here 0 means "ON" and 1
                ' means "OFF".
                Case 10
                    Select Case x
                        Case 0
                            DGVMem.Item(2, Rc - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, Rc - 1).Value = "OFF"
                    End Select
                ' Switch 1 is the only switch in this loop with no label table. Its raw number is
                ' shown as text.
                Case Else
                    DGVMem.Item(2, Rc - 1).Value = CStr(x)

            End Select
        Next
    End Sub


    ''' <summary>
    ''' Writes rows 0 to 17 of column 2 to switches 1 to 18. Only rows 14, 15 and 16 are read as
    ''' labels; every other row's value is passed on as a number. All three model-specific writers
    ''' call this first.
    ''' </summary>
    Private Sub SetMemoryAll()
        Dim Rc As Short
        ' x is not cleared between rows. A label that matches none of the cases is therefore
        ' written with whatever x held from the row before. On row 0 that is the default 0.
        Dim x As Integer
        For Rc = 0 To 17
            Select Case Rc
                ' Row 14 is written to switch 15. "GP-IB" is one of its accepted labels, although
                ' GetMemoryFINE01G never shows that label.
                Case 14
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "RS232C"
                            x = 0
                        Case "USB"
                            x = 1
                        Case "GP-IB"
                            x = 2
                    End Select
                Case 15
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "4800"
                            x = 0
                        Case "9600"
                            x = 1
                        Case "19200"
                            x = 2
                        Case "38400"
                            x = 3
                    End Select
                Case 16
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "CR"
                            x = 0
                        Case "LF"
                            x = 1
                        Case "CR+LF"
                            x = 2
                        ' "EOI" maps to 3. This gives the terminator row four codes, where the
                        ' switch-4 display in GetMemoryFINE01G knows only three.
                        Case "EOI"
                            x = 3
                    End Select
                Case Else
                    ' The cell value is an Object. It is converted to Integer at runtime, so text
                    ' that is not numeric throws an InvalidCastException and stops the loop
                    ' part-way. Switches already written by then keep their new values.
                    x = DGVMem.Item(2, Rc).Value

            End Select
            ' The switch number is the row index plus one. Row 17, for example, writes switch 18.
            CtlModule.WriteMemorySwitch(CShort(Rc + 1), x)
        Next
    End Sub

    ''' <summary>
    ''' Full write for one model layout. The shared rows 0 to 17 are written first, then rows 18 to
    ''' 46 go to switches 19 to 47. Rows 20 to 23, 26, 27 and 40 to 45 have no label table and are
    ''' sent as numbers.
    ''' </summary>
    Private Sub SetMemoryMark202SP()
        SetMemoryAll()
        Dim Rc As Short
        Dim x As Integer
        ' Starts at row 18, the first row after the range that SetMemoryAll covers, so no switch
        ' is written twice.
        For Rc = 18 To 46
            Select Case Rc
                ' Each pair of rows in this layout shares one label table. For example, rows 18
                ' and 19 both accept PULSE, MICRO and DEG.
                Case 18, 19
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "PULSE"
                            x = 0
                        Case "MICRO"
                            x = 1
                        Case "DEG"
                            x = 2
                    End Select
                Case 24, 25
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "M1"
                            x = 0
                        Case "M2"
                            x = 1
                    End Select
                Case 28
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "HI"
                            x = 0
                        Case "LO"
                            x = 1
                    End Select
                Case 29, 30
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "NC"
                            x = 0
                        Case "NO"
                            x = 1
                    End Select
                Case 31, 32
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "POS"
                            x = 0
                        Case "NEG"
                            x = 1
                    End Select
                Case 33
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "ON"
                            x = 0
                        Case "OFF"
                            x = 1
                    End Select
                Case 34
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "10"
                            x = 0
                        Case "100"
                            x = 1
                        Case "1000"
                            x = 2
                    End Select
                ' Mode row with seven labels. For example, "TEACH" in row 35 gives x = 3, which is
                ' written to switch 36.
                Case 35
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "HOST"
                            x = 0
                        Case "MANUAL"
                            x = 1
                        Case "REMOTE"
                            x = 2
                        Case "TEACH"
                            x = 3
                        Case "EDIT"
                            x = 4
                        Case "LOAD"
                            x = 5
                        Case "TEST"
                            x = 6
                    End Select
                Case 36, 37
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "ON"
                            x = 0
                        Case "OFF"
                            x = 1
                    End Select
                Case 38, 39
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "MARK"
                            x = 0
                        Case "MINI"
                            x = 1
                        Case "NOR"
                            x = 2
                    End Select
                Case 46
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "MAIN"
                            x = 0
                        Case "SUB"
                            x = 1
                    End Select
                ' Numeric rows fall through to a runtime conversion of the cell value. Non-numeric
                ' text makes this conversion throw.
                Case Else
                    x = DGVMem.Item(2, Rc).Value
            End Select
            ' Because x carries over between rows, an unmatched label repeats the previous row's
            ' code.
            CtlModule.WriteMemorySwitch(CShort(Rc + 1), x)
        Next

    End Sub

    ''' <summary>
    ''' Layout with four rows per grouped setting instead of two. After SetMemoryAll, rows 18 to 70
    ''' go to switches 19 to 71. Rows 22 to 29, 34 to 37 and 58 to 69 are sent as numbers.
    ''' </summary>
    Private Sub SetMemoryMark204SP()
        SetMemoryAll()
        Dim Rc As Short
        Dim x As Integer
        For Rc = 18 To 70
            Select Case Rc
                ' Case ranges such as 18 To 21 apply one label table to four consecutive rows.
                ' Each of those rows is still converted separately.
                Case 18 To 21
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "PULSE"
                            x = 0
                        Case "MICRO"
                            x = 1
                        Case "DEG"
                            x = 2
                    End Select
                Case 30 To 33
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "M1"
                            x = 0
                        Case "M2"
                            x = 1
                    End Select
                Case 38
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "HI"
                            x = 0
                        Case "LO"
                            x = 1
                    End Select
                Case 39 To 42
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "NC"
                            x = 0
                        Case "NO"
                            x = 1
                    End Select
                Case 43 To 46
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "POS"
                            x = 0
                        Case "NEG"
                            x = 1
                    End Select
                ' The single-row settings come right after the four-row groups. Row 47 is written
                ' to switch 48.
                Case 47
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "ON"
                            x = 0
                        Case "OFF"
                            x = 1
                    End Select
                Case 48
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "10"
                            x = 0
                        Case "100"
                            x = 1
                        Case "1000"
                            x = 2
                    End Select
                Case 49
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "HOST"
                            x = 0
                        Case "MANUAL"
                            x = 1
                        Case "REMOTE"
                            x = 2
                        Case "TEACH"
                            x = 3
                        Case "EDIT"
                            x = 4
                        Case "LOAD"
                            x = 5
                        Case "TEST"
                            x = 6
                    End Select
                Case 50 To 53
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "ON"
                            x = 0
                        Case "OFF"
                            x = 1
                    End Select
                Case 54 To 57
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "MARK"
                            x = 0
                        Case "MINI"
                            x = 1
                        Case "NOR"
                            x = 2
                    End Select
                ' Row 70 is the last row and goes to switch 71. It uses the same MAIN/SUB table
                ' that row 46 uses in the two-row layouts.
                Case 70
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "MAIN"
                            x = 0
                        Case "SUB"
                            x = 1
                    End Select
                ' Numeric rows are converted at runtime. Non-numeric text throws an
                ' InvalidCastException.
                Case Else
                    x = DGVMem.Item(2, Rc).Value
            End Select
            CtlModule.WriteMemorySwitch(CShort(Rc + 1), x)
        Next

    End Sub

    ''' <summary>
    ''' Same row range as SetMemoryMark202SP, rows 18 to 46 to switches 19 to 47, but this layout
    ''' has no M1/M2 rows. From the HI/LO row onward, each setting therefore sits four rows earlier.
    ''' </summary>
    Private Sub SetMemoryMark202AM()
        SetMemoryAll()
        Dim Rc As Short
        Dim x As Integer
        ' Rows 20 to 23 and 36 to 45 have no label table. They are written as numbers.
        For Rc = 18 To 46
            Select Case Rc
                Case 18, 19
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "PULSE"
                            x = 0
                        Case "MICRO"
                            x = 1
                        Case "DEG"
                            x = 2
                    End Select
                ' Worked comparison: the HI/LO setting is row 24 here, written to switch 25. In
                ' SetMemoryMark202SP the same setting is row 28, written to switch 29.
                Case 24
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "HI"
                            x = 0
                        Case "LO"
                            x = 1
                    End Select
                Case 25, 26
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "NC"
                            x = 0
                        Case "NO"
                            x = 1
                    End Select
                Case 27, 28
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "POS"
                            x = 0
                        Case "NEG"
                            x = 1
                    End Select
                Case 29
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "ON"
                            x = 0
                        Case "OFF"
                            x = 1
                    End Select
                Case 30
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "10"
                            x = 0
                        Case "100"
                            x = 1
                        Case "1000"
                            x = 2
                    End Select
                Case 31
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "HOST"
                            x = 0
                        Case "MANUAL"
                            x = 1
                        Case "REMOTE"
                            x = 2
                        Case "TEACH"
                            x = 3
                        Case "EDIT"
                            x = 4
                        Case "LOAD"
                            x = 5
                        Case "TEST"
                            x = 6
                    End Select
                Case 32, 33
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "ON"
                            x = 0
                        Case "OFF"
                            x = 1
                    End Select
                Case 34, 35
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "MARK"
                            x = 0
                        Case "MINI"
                            x = 1
                        Case "NOR"
                            x = 2
                    End Select
                Case 46
                    Select Case DGVMem.Item(2, Rc).Value
                        Case "MAIN"
                            x = 0
                        Case "SUB"
                            x = 1
                    End Select
                ' Numeric rows rely on a runtime conversion of the cell value, so text that is not
                ' numeric throws.
                Case Else
                    x = DGVMem.Item(2, Rc).Value
            End Select
            ' Writes each row's code as soon as it is resolved. An exception part-way through
            ' leaves the earlier switches already written.
            CtlModule.WriteMemorySwitch(CShort(Rc + 1), x)
        Next

    End Sub

End Class
