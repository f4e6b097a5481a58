' Reads a motion controller's memory switches one at a time through ReadMemorySwitch and writes
' each into column 2 of the DGVMem grid, either as the raw number or as a label picked from the
' returned code. The SHOT-702 reader reads a sparse set of switch numbers and packs them into
' consecutive rows by subtracting a per-group offset. The SHOT-702H reader reads switches 1 to 46
' and puts switch n in row n−1. Both fill rows 0 to 43 with the same kind of item in the same
' place, and the 702H reader also fills rows 44 and 45. No Select Case has a Case Else, so a code
' outside the listed values leaves that cell's earlier content in place.
Option Strict Off
Option Explicit On

Partial Class frmMemorySw
    Inherits System.Windows.Forms.Form

#Region "スイッチ読込"
#Region "SHOT-702"
    ''' <summary>
    ''' Fills rows 0 to 43 from switches spread between 1 and 88. Switch numbers not read here, such
    ''' as 14 to 18 or 59 to 68, have no row.
    ''' </summary>
    Private Sub GetMemorySHOT702()
        Dim swn As Short
        Dim swd As Integer

        ' DGVMem(2, r) is the DataGridView indexer (column, row), so switch n lands in value
        ' column 2 of row n−1. Switch 1 goes to row 0 and switch 13 to row 12.
        For swn = 1 To 13
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 1).Value = CStr(swd)
        Next

        ' Switch 19, not 14, supplies row 13. This is where the sparse numbering starts.
        Select Case ReadMemorySwitch(19)
            Case 0
                DGVMem(2, 13).Value = "MAIN"
            Case 1
                DGVMem(2, 13).Value = "SUB"
        End Select

        For swn = 20 To 21
            Select Case ReadMemorySwitch(swn)
                Case 0
                    ' The offset 6 maps switches 20 and 21 to rows 14 and 15. Each later group
                    ' uses a larger offset so the rows stay consecutive: 24→16, 28→18, 32→20,
                    ' 36→22, 40→24, 44→26.
                    DGVMem(2, swn - 6).Value = "PULSE"
                Case 1
                    DGVMem(2, swn - 6).Value = "MICRO"
                Case 2
                    DGVMem(2, swn - 6).Value = "DEG"
            End Select
        Next

        For swn = 24 To 25
            ' The code is an index into a fixed list of 15 divisor strings: 0 gives "1", 3 gives
            ' "5" and 14 gives "250". A code of 15 or more leaves the cell unchanged.
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 8).Value = "1"
                Case 1
                    DGVMem(2, swn - 8).Value = "2"
                Case 2
                    DGVMem(2, swn - 8).Value = "4"
                Case 3
                    DGVMem(2, swn - 8).Value = "5"
                Case 4
                    DGVMem(2, swn - 8).Value = "8"
                Case 5
                    DGVMem(2, swn - 8).Value = "10"
                Case 6
                    DGVMem(2, swn - 8).Value = "20"
                Case 7
                    DGVMem(2, swn - 8).Value = "25"
                Case 8
                    DGVMem(2, swn - 8).Value = "40"
                Case 9
                    DGVMem(2, swn - 8).Value = "50"
                Case 10
                    DGVMem(2, swn - 8).Value = "80"
                Case 11
                    DGVMem(2, swn - 8).Value = "100"
                Case 12
                    DGVMem(2, swn - 8).Value = "125"
                Case 13
                    DGVMem(2, swn - 8).Value = "200"
                Case 14
                    DGVMem(2, swn - 8).Value = "250"
            End Select
        Next

        For swn = 28 To 29
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 10).Value = CStr(swd)
        Next

        ' Switches 32–33, 36–37 and 40–41 all use the same two labels and fill rows 20 to 25 in
        ' pairs.
        For swn = 32 To 33
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 12).Value = "Normal Open"
                Case 1
                    DGVMem(2, swn - 12).Value = "Normal Close"
            End Select
        Next

        For swn = 36 To 37
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 14).Value = "Normal Open"
                Case 1
                    DGVMem(2, swn - 14).Value = "Normal Close"
            End Select
        Next

        For swn = 40 To 41
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 16).Value = "Normal Open"
                Case 1
                    DGVMem(2, swn - 16).Value = "Normal Close"
            End Select
        Next

        For swn = 44 To 45
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 18).Value = "POS"
                Case 1
                    DGVMem(2, swn - 18).Value = "NEG"
            End Select
        Next

        ' The offset jumps to 21 because switch 48 is skipped, so switch 49 lands in row 28 right
        ' after row 27.
        For swn = 49 To 50
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 21).Value = "MINI"
                Case 1
                    DGVMem(2, swn - 21).Value = "MARK"
                Case 2
                    DGVMem(2, swn - 21).Value = "NORM"
                Case 3
                    DGVMem(2, swn - 21).Value = "CENTER"
                Case 4
                    DGVMem(2, swn - 21).Value = "OFF"
            End Select
        Next

        ' Switches 53 to 58 are shown as raw numbers in rows 30 to 35 (53−23=30).
        For swn = 53 To 58
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 23).Value = CStr(swd)
        Next

        ' After switch 58, the reader skips to 69. An offset of 33 puts 69 and 70 in rows 36 and
        ' 37.
        For swn = 69 To 70
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 33).Value = CStr(swd)
        Next

        For swn = 73 To 74
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 35).Value = "Linear"
                Case 1
                    DGVMem(2, swn - 35).Value = "S Curve"
            End Select
        Next

        ' An offset of 37 puts switches 77 and 78 in rows 40 and 41. Code 0 shows "On" and code 1
        ' shows "Off".
        For swn = 77 To 78
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 37).Value = "On"
                Case 1
                    DGVMem(2, swn - 37).Value = "Off"
            End Select
        Next

        ' Single switches need no offset loop: switch 86 fills row 42 and switch 88 fills row 43,
        ' which is the last row this reader writes.
        Select Case ReadMemorySwitch(86)
            Case 0
                DGVMem(2, 42).Value = "Normal Low"
            Case 1
                DGVMem(2, 42).Value = "Normal High"
        End Select

        Select Case ReadMemorySwitch(88)
            Case 0
                DGVMem(2, 43).Value = "On"
            Case 1
                DGVMem(2, 43).Value = "Off"
        End Select

    End Sub
#End Region

#Region "SHOT-702H"
    ''' <summary>
    ''' Fills rows 0 to 45 from switches 1 to 46 with no gaps. Every group uses offset 1, so each
    ''' switch number is one more than its row.
    ''' </summary>
    Private Sub GetMemorySHOT702H()
        Dim swn As Short
        Dim swd As Integer

        For swn = 1 To 13
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 1).Value = CStr(swd)
        Next

        ' Row 13 carries the same MAIN/SUB item as the SHOT-702 reader, but it comes from switch
        ' 14 instead of 19.
        Select Case ReadMemorySwitch(14)
            Case 0
                DGVMem(2, 13).Value = "MAIN"
            Case 1
                DGVMem(2, 13).Value = "SUB"
        End Select

        For swn = 15 To 16
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "PULSE"
                Case 1
                    DGVMem(2, swn - 1).Value = "MICRO"
                Case 2
                    DGVMem(2, swn - 1).Value = "DEG"
            End Select
        Next

        ' Uses the same 15-entry divisor list as the SHOT-702 reader, in rows 16 and 17. A code
        ' above 14 leaves the cell as it was.
        For swn = 17 To 18
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "1"
                Case 1
                    DGVMem(2, swn - 1).Value = "2"
                Case 2
                    DGVMem(2, swn - 1).Value = "4"
                Case 3
                    DGVMem(2, swn - 1).Value = "5"
                Case 4
                    DGVMem(2, swn - 1).Value = "8"
                Case 5
                    DGVMem(2, swn - 1).Value = "10"
                Case 6
                    DGVMem(2, swn - 1).Value = "20"
                Case 7
                    DGVMem(2, swn - 1).Value = "25"
                Case 8
                    DGVMem(2, swn - 1).Value = "40"
                Case 9
                    DGVMem(2, swn - 1).Value = "50"
                Case 10
                    DGVMem(2, swn - 1).Value = "80"
                Case 11
                    DGVMem(2, swn - 1).Value = "100"
                Case 12
                    DGVMem(2, swn - 1).Value = "125"
                Case 13
                    DGVMem(2, swn - 1).Value = "200"
                Case 14
                    DGVMem(2, swn - 1).Value = "250"
            End Select
        Next

        For swn = 19 To 20
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 1).Value = CStr(swd)
        Next

        ' The open/close pairs 21–22, 23–24 and 25–26 fill rows 20 to 25 with shorter labels than
        ' the SHOT-702 reader uses.
        For swn = 21 To 22
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "NM OPEN"
                Case 1
                    DGVMem(2, swn - 1).Value = "NM CLOSE"
            End Select
        Next

        For swn = 23 To 24
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "NM OPEN"
                Case 1
                    DGVMem(2, swn - 1).Value = "NM CLOSE"
            End Select
        Next

        For swn = 25 To 26
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "NM OPEN"
                Case 1
                    DGVMem(2, swn - 1).Value = "NM CLOSE"
            End Select
        Next

        For swn = 27 To 28
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "POS"
                Case 1
                    DGVMem(2, swn - 1).Value = "NEG"
            End Select
        Next

        For swn = 29 To 30
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "MINI"
                Case 1
                    DGVMem(2, swn - 1).Value = "MARK"
                Case 2
                    DGVMem(2, swn - 1).Value = "NORM"
                Case 3
                    DGVMem(2, swn - 1).Value = "CENTER"
                Case 4
                    DGVMem(2, swn - 1).Value = "OFF"
            End Select
        Next

        ' Switches 31 to 36 and then 37 to 38 are both raw numbers. They fill rows 30 to 37
        ' without a break.
        For swn = 31 To 36
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 1).Value = CStr(swd)
        Next

        For swn = 37 To 38
            swd = ReadMemorySwitch(swn)
            DGVMem(2, swn - 1).Value = CStr(swd)
        Next

        For swn = 39 To 40
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "LINEAR"
                Case 1
                    DGVMem(2, swn - 1).Value = "S CURVE"
            End Select
        Next

        For swn = 41 To 42
            Select Case ReadMemorySwitch(swn)
                Case 0
                    DGVMem(2, swn - 1).Value = "ON"
                Case 1
                    DGVMem(2, swn - 1).Value = "OFF"
            End Select
        Next

        ' Rows 42 and 43 match the SHOT-702 items but come from switches 43 and 44.
        Select Case ReadMemorySwitch(43)
            Case 0
                DGVMem(2, 42).Value = "NM LOW"
            Case 1
                DGVMem(2, 42).Value = "NM HIGH"
        End Select

        Select Case ReadMemorySwitch(44)
            Case 0
                DGVMem(2, 43).Value = "ON"
            Case 1
                DGVMem(2, 43).Value = "OFF"
        End Select

        ' Rows 44 and 45 exist only for this model. Switch 45 selects the interface label, RS232C
        ' or USB, and switch 46 is an ON/OFF item.
        Select Case ReadMemorySwitch(45)
            Case 0
                DGVMem(2, 44).Value = "RS232C"
            Case 1
                DGVMem(2, 44).Value = "USB"
        End Select

        Select Case ReadMemorySwitch(46)
            Case 0
                DGVMem(2, 45).Value = "ON"
            Case 1
                DGVMem(2, 45).Value = "OFF"
        End Select

    End Sub
#End Region

#End Region

End Class
