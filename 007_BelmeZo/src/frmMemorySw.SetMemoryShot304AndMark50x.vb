' Writes memory switch settings from the DGVMem grid to the target, one switch per grid row, for
' the SHOT304 layout and for three Mark50x layouts. Each routine walks a fixed range of rows and
' reads the text in column 2 of each row. Rows that hold a choice label (such as "USB" or "ON")
' are turned into that label's zero-based position in its list. Every other row is converted with
' CInt. The result is passed to WriteMemorySwitch with switch number row + 1, so each grid row's
' position decides which switch it sets.
Option Explicit On

Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    'Memory Set
    Private Sub SetMemorySHOT304()
        ' Serves as the DataGridView row index and, plus one, as the switch number.
        Dim i As Short
        ' Declared once outside the loop and never reset, so a row whose label matches no Case
        ' keeps the value left by the previous row (0 on the first pass).
        Dim ComboValue As Integer

        ' SetMemoryAll runs to completion before any row below is read or written; this loop then
        ' covers only grid rows 18 to 85.
        Call SetMemoryAll()

        ' Rows 18 to 85 map to switches 19 to 86.
        For i = 18 To 85
            ' Rows are grouped by index range; each group has its own label list, and rows outside
            ' every group fall to the numeric Case Else.
            Select Case i
                'COMMON 1
                Case 18 To 21
                    ' DGVMem.Item takes column first, then row, so this reads column 2 of row i.
                    ' Example: row 19 holding "MICRO" gives 1, written to switch 20.
                    Select Case DGVMem.Item(2, i).Value
                        Case "PULSE"
                            ComboValue = 0
                        Case "MICRO"
                            ComboValue = 1
                        Case "DEG"
                            ComboValue = 2
                        Case "SENSOR"
                            ComboValue = 3
                        ' An unmatched label leaves ComboValue unchanged from the previous row.
                        Case Else
                    End Select

                'EXTERNAL INPUT
                Case 30
                    ' A single row whose label must be HI or LO.
                    Select Case DGVMem.Item(2, i).Value
                        Case "HI"
                            ComboValue = 0
                        Case "LO"
                            ComboValue = 1
                        Case Else
                    End Select

                Case 31 To 34
                    ' Rows 31 to 34 each map NC to 0 and NO to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "NC"
                            ComboValue = 0
                        Case "NO"
                            ComboValue = 1
                        Case Else
                    End Select

                Case 35 To 38
                    ' Rows 35 to 38 map POS to 0 and NEG to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "POS"
                            ComboValue = 0
                        Case "NEG"
                            ComboValue = 1
                        Case Else
                    End Select

                Case 39
                    Select Case DGVMem.Item(2, i).Value
                        Case "ON"
                            ComboValue = 0
                        Case "OFF"
                            ComboValue = 1
                        Case Else
                    End Select

                'AUTO TUNING
                Case 40
                    ' The labels are compared as text and give list positions, not the numbers
                    ' they spell: "1000" becomes 2.
                    Select Case DGVMem.Item(2, i).Value
                        Case "10"
                            ComboValue = 0
                        Case "100"
                            ComboValue = 1
                        Case "1000"
                            ComboValue = 2
                        Case Else
                    End Select

                'SRVO POWER MODE
                Case 41
                    ' Seven labels in list order. Example: row 41 holding "REMOTE" gives 2,
                    ' written to switch 42.
                    Select Case DGVMem.Item(2, i).Value
                        Case "HOST"
                            ComboValue = 0
                        Case "MANUAL"
                            ComboValue = 1
                        Case "REMOTE"
                            ComboValue = 2
                        Case "TEACH"
                            ComboValue = 3
                        Case "EDIT"
                            ComboValue = 4
                        Case "LOAD"
                            ComboValue = 5
                        Case "TEST"
                            ComboValue = 6
                        Case Else
                    End Select

                'CYCLE CONTROL
                Case 42 To 45
                    ' Here ON is 0 and OFF is 1. The DATA CHANGE and CAUTION groups below use the
                    ' reverse order, so the label lists cannot be shared between groups.
                    Select Case DGVMem.Item(2, i).Value
                        Case "ON"
                            ComboValue = 0
                        Case "OFF"
                            ComboValue = 1
                        Case Else
                    End Select

                'PRODUCTION LINE 1
                Case 46 To 49
                    ' Four labels in list order. Example: "NOR" gives 2.
                    Select Case DGVMem.Item(2, i).Value
                        Case "MARK"
                            ComboValue = 0
                        Case "MINI"
                            ComboValue = 1
                        Case "NOR"
                            ComboValue = 2
                        Case "MIDDLE"
                            ComboValue = 3
                        Case Else
                    End Select

                'MASTER/SLAVE
                Case 62
                    ' A single row that maps MAIN to 0 and SUB to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "MAIN"
                            ComboValue = 0
                        Case "SUB"
                            ComboValue = 1
                        Case Else
                    End Select

                Case 63 To 66
                    ' Rows 63 to 66 map CLOSE to 0 and OPEN to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "CLOSE"
                            ComboValue = 0
                        Case "OPEN"
                            ComboValue = 1
                        Case Else
                    End Select

                'DATA CHANGE
                Case 71 To 74
                    ' OFF is 0 and ON is 1 here, the opposite of CYCLE CONTROL above.
                    Select Case DGVMem.Item(2, i).Value
                        Case "OFF"
                            ComboValue = 0
                        Case "ON"
                            ComboValue = 1
                        Case Else
                    End Select

                'DATA SETTING CYL.1 ACC/DEC IN CONSTANT
                Case 75 To 78
                    ' The "S CURVE" label includes its space and must match exactly.
                    Select Case DGVMem.Item(2, i).Value
                        Case "S CURVE"
                            ComboValue = 0
                        Case "LINEAR"
                            ComboValue = 1
                        Case Else
                    End Select

                Case 79 To 82
                    ' Rows 79 to 82 return to ON = 0, OFF = 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "ON"
                            ComboValue = 0
                        Case "OFF"
                            ComboValue = 1
                        Case Else
                    End Select

                'CAUTION PROCESS
                Case 83
                    ' A single row that uses the OFF = 0, ON = 1 order.
                    Select Case DGVMem.Item(2, i).Value
                        Case "OFF"
                            ComboValue = 0
                        Case "ON"
                            ComboValue = 1
                        Case Else
                    End Select

                ' Covers rows 18 to 85 outside the label groups: 22 to 29, 50 to 61, 67 to 70, 84
                ' and 85.
                Case Else
                    ' CInt raises InvalidCastException on non-numeric text. That ends the routine
                    ' with earlier switches already written and later ones untouched.
                    ComboValue = CInt(DGVMem.Item(2, i).Value)
            End Select
            ' Called once per row in ascending order, so switches are written in ascending order
            ' too.
            Call WriteMemorySwitch(CShort(i + 1), ComboValue)

        Next i

    End Sub

    'Memory Set
    Private Sub SetMemoryMark503()
        Dim i As Short
        Dim ComboValue As Integer

        ' Rows 0 to 16 map to switches 1 to 17, with no SetMemoryAll call first.
        For i = 0 To 16
            Select Case i
                Case 2
                    ' Row 2 selects among three interface labels. "GP-IB" gives 2.
                    Select Case DGVMem.Item(2, i).Value
                        Case "RS232C"
                            ComboValue = 0
                        Case "USB"
                            ComboValue = 1
                        Case "GP-IB"
                            ComboValue = 2
                        Case Else
                    End Select
                Case 3
                    ' Speed labels become positions, not rates. Example: "19200" gives 2.
                    Select Case DGVMem.Item(2, i).Value
                        Case "4800"
                            ComboValue = 0
                        Case "9600"
                            ComboValue = 1
                        Case "19200"
                            ComboValue = 2
                        Case "38400"
                            ComboValue = 3
                        Case Else
                    End Select
                Case 4
                    ' "CR+LF" must match as one string and gives 2. "EOI" gives 3.
                    Select Case DGVMem.Item(2, i).Value
                        Case "CR"
                            ComboValue = 0
                        Case "LF"
                            ComboValue = 1
                        Case "CR+LF"
                            ComboValue = 2
                        Case "EOI"
                            ComboValue = 3
                        Case Else
                    End Select
                Case 6
                    ' Only two labels are accepted here, unlike the seven in SHOT304's row 41.
                    Select Case DGVMem.Item(2, i).Value
                        Case "HOST"
                            ComboValue = 0
                        Case "MANUAL"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 7
                    Select Case DGVMem.Item(2, i).Value
                        Case "MAIN"
                            ComboValue = 0
                        Case "SUB"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 8
                    Select Case DGVMem.Item(2, i).Value
                        Case "CLOSE"
                            ComboValue = 0
                        Case "OPEN"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 12 To 14
                    ' Rows 12 to 14 share one list. There is no Case Else, which has the same
                    ' effect: an unknown label keeps the previous row's value.
                    Select Case DGVMem.Item(2, i).Value
                        Case "VOLT"
                            ComboValue = 0
                        Case "OTHER"
                            ComboValue = 1
                        Case "SENSOR"
                            ComboValue = 2
                    End Select
                Case 15
                    ' "350" gives 3, its position in the list, not 350.
                    Select Case DGVMem.Item(2, i).Value
                        Case "100"
                            ComboValue = 0
                        Case "200"
                            ComboValue = 1
                        Case "300"
                            ComboValue = 2
                        Case "350"
                            ComboValue = 3
                    End Select
                Case 16
                    ' Maps TRAC to 0 and LOCK to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "TRAC"
                            ComboValue = 0
                        Case "LOCK"
                            ComboValue = 1
                        Case Else
                    End Select
                Case Else
                    ' Reached for rows 0, 1, 5, 9, 10 and 11, whose text must convert to an
                    ' integer.
                    ComboValue = CInt(DGVMem.Item(2, i).Value)
            End Select

            ' Switch number is row + 1, so row 16 writes switch 17.
            Call WriteMemorySwitch(CShort(i + 1), ComboValue)

        Next i

    End Sub

    'Memory Set Mark501
    Private Sub SetMemoryMark501()
        Dim i As Short
        Dim ComboValue As Integer

        ' Only rows 0 to 11, giving switches 1 to 12. Each label group sits one row earlier than
        ' in SetMemoryMark503.
        For i = 0 To 11
            Select Case i
                Case 1
                    ' The interface list starts at row 1 here, not row 2.
                    Select Case DGVMem.Item(2, i).Value
                        Case "RS232C"
                            ComboValue = 0
                        Case "USB"
                            ComboValue = 1
                        Case "GP-IB"
                            ComboValue = 2
                        Case Else
                    End Select
                Case 2
                    ' Same speed list as the other Mark50x routines, so "9600" gives 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "4800"
                            ComboValue = 0
                        Case "9600"
                            ComboValue = 1
                        Case "19200"
                            ComboValue = 2
                        Case "38400"
                            ComboValue = 3
                        Case Else
                    End Select
                Case 3
                    Select Case DGVMem.Item(2, i).Value
                        Case "CR"
                            ComboValue = 0
                        Case "LF"
                            ComboValue = 1
                        Case "CR+LF"
                            ComboValue = 2
                        Case "EOI"
                            ComboValue = 3
                        Case Else
                    End Select
                Case 5
                    ' HOST and MANUAL at row 5, one row before their place in the other layouts.
                    Select Case DGVMem.Item(2, i).Value
                        Case "HOST"
                            ComboValue = 0
                        Case "MANUAL"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 6
                    Select Case DGVMem.Item(2, i).Value
                        Case "MAIN"
                            ComboValue = 0
                        Case "SUB"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 7
                    Select Case DGVMem.Item(2, i).Value
                        Case "CLOSE"
                            ComboValue = 0
                        Case "OPEN"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 9
                    ' Only one row uses the VOLT/OTHER/SENSOR list in this layout, against three
                    ' in Mark503 and two in Mark502.
                    Select Case DGVMem.Item(2, i).Value
                        Case "VOLT"
                            ComboValue = 0
                        Case "OTHER"
                            ComboValue = 1
                        Case "SENSOR"
                            ComboValue = 2
                    End Select
                Case 10
                    ' No Case Else; an unlisted value keeps the previous row's result.
                    Select Case DGVMem.Item(2, i).Value
                        Case "100"
                            ComboValue = 0
                        Case "200"
                            ComboValue = 1
                        Case "300"
                            ComboValue = 2
                        Case "350"
                            ComboValue = 3
                    End Select

                Case 11
                    ' Last row of the layout, written to switch 12.
                    Select Case DGVMem.Item(2, i).Value
                        Case "TRAC"
                            ComboValue = 0
                        Case "LOCK"
                            ComboValue = 1
                        Case Else
                    End Select
                Case Else
                    ' Reached for rows 0, 4 and 8.
                    ComboValue = CInt(DGVMem.Item(2, i).Value)
            End Select
            ' Switches 1 to 12 are written in order. If a CInt conversion fails, the switches
            ' after that row are not written.
            Call WriteMemorySwitch(CShort(i + 1), ComboValue)

        Next i

    End Sub

    'Memory Set
    Private Sub SetMemoryMark502()
        Dim i As Short
        Dim ComboValue As Integer

        ' Rows 0 to 14 map to switches 1 to 15. The group positions match SetMemoryMark503 up to
        ' row 8.
        For i = 0 To 14
            Select Case i
                Case 2
                    ' Row 2 maps the interface label exactly as Mark503 does.
                    Select Case DGVMem.Item(2, i).Value
                        Case "RS232C"
                            ComboValue = 0
                        Case "USB"
                            ComboValue = 1
                        Case "GP-IB"
                            ComboValue = 2
                        Case Else
                    End Select
                Case 3
                    ' Same speed list; "38400" gives 3.
                    Select Case DGVMem.Item(2, i).Value
                        Case "4800"
                            ComboValue = 0
                        Case "9600"
                            ComboValue = 1
                        Case "19200"
                            ComboValue = 2
                        Case "38400"
                            ComboValue = 3
                        Case Else
                    End Select
                Case 4
                    ' Same terminator list; "LF" gives 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "CR"
                            ComboValue = 0
                        Case "LF"
                            ComboValue = 1
                        Case "CR+LF"
                            ComboValue = 2
                        Case "EOI"
                            ComboValue = 3
                        Case Else
                    End Select
                Case 6
                    ' Row 6 accepts only HOST and MANUAL.
                    Select Case DGVMem.Item(2, i).Value
                        Case "HOST"
                            ComboValue = 0
                        Case "MANUAL"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 7
                    ' Row 7 maps MAIN to 0 and SUB to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "MAIN"
                            ComboValue = 0
                        Case "SUB"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 8
                    ' Row 8 maps CLOSE to 0 and OPEN to 1.
                    Select Case DGVMem.Item(2, i).Value
                        Case "CLOSE"
                            ComboValue = 0
                        Case "OPEN"
                            ComboValue = 1
                        Case Else
                    End Select
                Case 11 To 12
                    ' Two rows here, 11 and 12, where Mark503 uses 12 to 14. That shifts the later
                    ' groups one row earlier.
                    Select Case DGVMem.Item(2, i).Value
                        Case "VOLT"
                            ComboValue = 0
                        Case "OTHER"
                            ComboValue = 1
                        Case "SENSOR"
                            ComboValue = 2
                    End Select
                Case 13
                    ' Row 13, with "100" giving 0 and "350" giving 3.
                    Select Case DGVMem.Item(2, i).Value
                        Case "100"
                            ComboValue = 0
                        Case "200"
                            ComboValue = 1
                        Case "300"
                            ComboValue = 2
                        Case "350"
                            ComboValue = 3
                    End Select
                Case 14
                    ' Row 14 is the last row, written to switch 15.
                    Select Case DGVMem.Item(2, i).Value
                        Case "TRAC"
                            ComboValue = 0
                        Case "LOCK"
                            ComboValue = 1
                        Case Else
                    End Select
                Case Else
                    ' Reached for rows 0, 1, 5, 9 and 10.
                    ComboValue = CInt(DGVMem.Item(2, i).Value)
            End Select
            ' Each row's result goes to switch row + 1, so row 14 writes switch 15.
            Call WriteMemorySwitch(CShort(i + 1), ComboValue)

        Next i

    End Sub


End Class
