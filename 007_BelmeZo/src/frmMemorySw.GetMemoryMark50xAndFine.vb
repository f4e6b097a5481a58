' Reads a fixed set of memory switches through ReadMemorySwitch and writes a readable form of each
' into column 2 of the DGVMem grid, with one private method per device variant. Each loop method
' walks switch numbers upward from 1 and writes switch i into row i - 1, so the grid must already
' hold at least as many rows as the highest switch read, or the DataGridView indexer throws. For
' switches with a known meaning, the returned integer picks a fixed label, and every other switch
' shows its raw decimal value. If a labelled switch returns a value that matches no label, its
' cell is left as it was, so text from an earlier fill can remain. The last two methods read a few
' chosen switch numbers into consecutive rows instead, so their row and switch numbers do not
' follow the i - 1 rule.
Option Explicit On

Imports System

Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills rows 0 to 16 from switches 1 to 17. Switches 3, 4, 5, 7, 8, 9, 13 to 15, 16 and 17 get
    ''' labels, and switches 1, 2, 6, 10, 11 and 12 show plain numbers.
    ''' </summary>
    Private Sub GetMemoryMark503()
        ' Holds only the current switch's value and is overwritten on every pass, so nothing
        ' carries over from one switch to the next.
        Dim buf As Integer
        ' Short loop counter, passed directly to ReadMemorySwitch as the switch number; i - 1
        ' turns it into the zero-based grid row.
        Dim i As Short

        For i = 1 To 17
            ' There is exactly one read per switch, in ascending order, and each value is decoded
            ' before the next read, so the grid fills from the top down.
            buf = ReadMemorySwitch(i)

            ' The outer Select dispatches on which switch is being shown; the inner Select then
            ' decodes that switch's value into a label.
            Select Case i               'SW●の場合

                Case 3

                    ' Values 0, 1 and 2 pick the interface label; for example, buf = 1 on switch 3
                    ' writes USB into row 2. Any other value writes nothing and leaves the earlier
                    ' cell text in place.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "GP-IB"
                    End Select

                Case 4

                    ' A four-entry table for values 0 to 3; for example, buf = 2 on switch 4 puts
                    ' 19200 into row 3, and buf = 4 or more leaves row 3 untouched.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 5

                    ' Values 0 to 3 choose the terminator label; for example, buf = 2 on switch 5
                    ' shows CR+LF in row 4.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "EOI"
                    End Select

                Case 7

                    ' Only values 0 and 1 are labelled on this switch; values of 2 or more leave
                    ' row 6 unchanged.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"
                    End Select

                Case 8

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"
                    End Select

                Case 9

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"
                    End Select

                ' A single range arm serves three switches with the same table; for example,
                ' switch 14 with buf = 2 writes SENSOR into row 13.
                Case 13 To 15

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 16

                    ' The labels do not step evenly with buf (0 gives 100, 2 gives 300, but 3
                    ' gives 350), so the mapping has to stay a table and cannot be computed.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "300"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "350"
                    End Select

                Case 17

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select

                ' Unlabelled switches show the integer as text through CStr; for example, buf = 5
                ' shows "5". This is the only arm that writes a cell for every possible value.
                Case Else

                    DGVMem.Item(2, i - 1).Value = CStr(buf)
            End Select

        Next  'SW●の場合

    End Sub

    ''' <summary>
    ''' Fills rows 0 to 11 from switches 1 to 12, using the same label tables as GetMemoryMark503,
    ''' but each table sits one switch number lower. The VOLT table covers only switch 10, and
    ''' switches 1, 5 and 9 stay numeric.
    ''' </summary>
    Private Sub GetMemoryMark501()
        Dim buf As Integer
        Dim i As Short

        ' Twelve reads, so the grid needs at least twelve rows before this runs.
        For i = 1 To 12
            buf = ReadMemorySwitch(i)

            Select Case i

                Case 2

                    ' The interface table sits on switch 2 here, so its label lands in row 1
                    ' rather than row 2.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "GP-IB"
                    End Select

                Case 3

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 4

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "EOI"
                    End Select

                Case 6

                    ' Two labels only; buf = 2 or higher writes nothing to row 5.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"

                    End Select

                Case 7

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"

                    End Select

                Case 8

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"

                    End Select

                Case 10

                    ' Only switch 10 uses this table, unlike the three-switch range in
                    ' GetMemoryMark503; buf = 1 writes OTHER into row 9.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 11
                    ' The same four-entry table as GetMemoryMark503 (values 0 to 3 give 100, 200,
                    ' 300 and 350), here shown in row 10.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "300"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "350"
                    End Select

                Case 12

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select

                ' Switches 1, 5 and 9 reach this arm and show their raw numbers.
                Case Else

                    DGVMem.Item(2, i - 1).Value = CStr(buf)
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Fills rows 0 to 14 from switches 1 to 15. Its layout matches GetMemoryMark503 up to switch
    ''' 9, then puts the VOLT table on switches 12 and 13, the numeric table on 14 and TRAC/LOCK on
    ''' 15.
    ''' </summary>
    Private Sub GetMemoryMark502()
        Dim buf As Integer
        Dim i As Short

        ' Fifteen reads, so the grid needs at least fifteen rows.
        For i = 1 To 15
            buf = ReadMemorySwitch(i)

            Select Case i

                Case 3

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "GP-IB"
                    End Select

                Case 4

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 5

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "EOI"
                    End Select

                Case 7

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"

                    End Select

                Case 8

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"

                    End Select

                Case 9

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"

                    End Select

                ' Switches 12 and 13 share one table; for example, switch 13 with buf = 0 writes
                ' VOLT into row 12.
                Case 12 To 13

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 14

                    ' Values 0 to 3 map to 100, 200, 300 and 350 in row 13; other values leave the
                    ' cell as it was.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "300"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "350"
                    End Select

                Case 15
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select


                ' Switches 1, 2, 6, 10 and 11 show their raw numbers.
                Case Else
                    DGVMem.Item(2, i - 1).Value = CStr(buf)
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Uses the same switch numbering as GetMemoryMark501 over twelve switches, but the HOST table
    ''' on switch 6 has five entries and the table on switch 11 has three.
    ''' </summary>
    Private Sub GetMemoryFINE501()
        Dim buf As Integer
        Dim i As Short

        For i = 1 To 12
            buf = ReadMemorySwitch(i)

            Select Case i

                Case 2

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "GP-IB"
                    End Select

                Case 3

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 4

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "EOI"
                    End Select

                Case 6

                    ' Values 0 to 4 are labelled; for example, buf = 3 shows REMOTE in row 5, and
                    ' values above 4 leave the cell unchanged.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "EDIT"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "REMOTE"

                        Case 4
                            DGVMem.Item(2, i - 1).Value = "LOAD"

                    End Select

                Case 7

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"

                    End Select

                Case 8

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"

                    End Select

                Case 10

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 11
                    ' Only three entries here: buf = 2 gives 350, whereas the GetMemoryMark tables
                    ' give 300 for 2 and 350 for 3. Here buf = 3 writes nothing.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "350"

                    End Select

                Case 12
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select

                ' Switches 1, 5 and 9 fall through to the raw number.
                Case Else
                    DGVMem.Item(2, i - 1).Value = CStr(buf)

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Fills rows 0 to 15 from switches 1 to 16, with the five-entry HOST table on switch 7,
    ''' CLOSE/OPEN on switches 9 and 10, VOLT on 13 and 14, the three-entry numeric table on 15 and
    ''' TRAC/LOCK on 16.
    ''' </summary>
    Private Sub GetMemoryFINE502()
        Dim buf As Integer
        Dim i As Short

        For i = 1 To 16
            buf = ReadMemorySwitch(i)

            Select Case i

                Case 3

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "GP-IB"
                    End Select

                Case 4

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 5

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "EOI"
                    End Select

                Case 7

                    ' Values 0 to 4 decode to the five labels; for example, buf = 4 writes LOAD
                    ' into row 6.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "EDIT"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "REMOTE"

                        Case 4
                            DGVMem.Item(2, i - 1).Value = "LOAD"

                    End Select

                Case 8

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"

                    End Select

                ' Two consecutive switches share the CLOSE/OPEN table; for example, switch 10 with
                ' buf = 1 shows OPEN in row 9.
                Case 9 To 10

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"

                    End Select

                Case 13 To 14

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 15
                    ' Same three-entry table as GetMemoryFINE501: buf = 2 gives 350, and buf = 3
                    ' writes nothing to row 14.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "350"

                    End Select

                Case 16
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select

                ' Switches 1, 2, 6, 11 and 12 show their raw numbers.
                Case Else
                    DGVMem.Item(2, i - 1).Value = CStr(buf)

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Fills rows 0 to 18 from switches 1 to 19. CLOSE/OPEN covers switches 9 to 11, VOLT covers 15
    ''' to 17, the three-entry numeric table is on 18 and TRAC/LOCK is on 19.
    ''' </summary>
    Private Sub GetMemoryFINE503()
        Dim buf As Integer
        Dim i As Short

        ' Nineteen reads, the most of any method here, so the grid needs at least nineteen rows.
        For i = 1 To 19
            buf = ReadMemorySwitch(i)

            Select Case i

                Case 3

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "GP-IB"
                    End Select

                Case 4

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 5

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "EOI"
                    End Select

                Case 7

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "EDIT"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "REMOTE"

                        Case 4
                            DGVMem.Item(2, i - 1).Value = "LOAD"

                    End Select

                Case 8

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"

                    End Select

                ' Three switches share this table; for example, switch 11 with buf = 0 writes
                ' CLOSE into row 10.
                Case 9 To 11

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"

                    End Select

                ' Switches 15, 16 and 17 map 0, 1 and 2 to VOLT, OTHER and SENSOR in rows 14 to
                ' 16.
                Case 15 To 17

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 18
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "350"

                    End Select

                Case 19
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select

                ' Switches 1, 2, 6, 12, 13 and 14 show their raw numbers.
                Case Else
                    DGVMem.Item(2, i - 1).Value = CStr(buf)

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Fills rows 0 to 14 from switches 1 to 15. The tables start on switch 2, several are shorter
    ''' than in the other methods, and switches 12 to 15 are decoded as ON/OFF flags; only switches
    ''' 1 and 8 stay numeric.
    ''' </summary>
    Private Sub GetMemoryFINE01()
        Dim buf As Integer
        Dim i As Short

        For i = 1 To 15
            buf = ReadMemorySwitch(i)

            Select Case i

                Case 2

                    ' Only RS232C and USB are labelled here, so buf = 2 writes nothing to row 1.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "RS232C"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "USB"
                    End Select

                Case 3

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "4800"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "9600"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "19200"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "38400"
                    End Select

                Case 4

                    ' Three terminator labels with no EOI entry, so buf = 3 leaves row 3
                    ' unchanged.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CR"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LF"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "CR+LF"

                    End Select

                Case 5

                    ' The five-entry HOST table sits on switch 5 here, so buf = 2 shows EDIT in
                    ' row 4.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "HOST"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "MANUAL"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "EDIT"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "REMOTE"

                        Case 4
                            DGVMem.Item(2, i - 1).Value = "LOAD"
                    End Select

                Case 6

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "MAIN"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "SUB"

                    End Select

                Case 7

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "CLOSE"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OPEN"

                    End Select

                Case 9

                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "VOLT"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OTHER"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "SENSOR"
                    End Select

                Case 10
                    ' This table ends with 300 and 400 for values 2 and 3, whereas the other
                    ' four-entry tables end with 300 and 350.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "100"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "200"

                        Case 2
                            DGVMem.Item(2, i - 1).Value = "300"

                        Case 3
                            DGVMem.Item(2, i - 1).Value = "400"

                    End Select

                Case 11
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "TRAC"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "LOCK"
                    End Select

                ' On switches 12, 14 and 15, buf = 0 shows ON and buf = 1 shows OFF.
                Case 12
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "ON"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OFF"
                    End Select

                Case 13
                    ' Switch 13 uses the opposite polarity from its neighbours: 0 shows OFF and 1
                    ' shows ON, so the same raw value reads differently on switch 13 and switch
                    ' 12.
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "OFF"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "ON"
                    End Select

                Case 14
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "ON"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OFF"
                    End Select

                Case 15
                    Select Case buf
                        Case 0
                            DGVMem.Item(2, i - 1).Value = "ON"

                        Case 1
                            DGVMem.Item(2, i - 1).Value = "OFF"
                    End Select

                ' Switches 1 and 8 are the only ones left numeric in this method.
                Case Else
                    DGVMem.Item(2, i - 1).Value = CStr(buf)
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Has no loop: reads switches 1, 2, 5 and 6 only and writes their raw values to rows 0 to 3 in
    ''' that order. Row and switch numbers therefore part ways from row 2 onward; for example,
    ''' switch 5 lands in row 2.
    ''' </summary>
    Private Sub GetMemoryPKAID02()
        Dim buf As Integer

        buf = ReadMemorySwitch(1)
        ' The row index is a fixed constant rather than switch minus one, so reordering the reads
        ' would also require changing these indices.
        DGVMem.Item(2, 0).Value = CStr(buf)
        buf = ReadMemorySwitch(2)
        DGVMem.Item(2, 1).Value = CStr(buf)
        buf = ReadMemorySwitch(5)
        DGVMem.Item(2, 2).Value = CStr(buf)
        buf = ReadMemorySwitch(6)
        DGVMem.Item(2, 3).Value = CStr(buf)

    End Sub

    ''' <summary>
    ''' Reads switches 1, 2, 3 and 6 as raw numbers into rows 0 to 3, then reduces switch 14 to an
    ''' ON/OFF flag in row 4. The grid needs at least five rows.
    ''' </summary>
    Private Sub GetMemoryPDMID02()
        Dim buf As Integer

        buf = ReadMemorySwitch(1)
        DGVMem.Item(2, 0).Value = CStr(buf)
        buf = ReadMemorySwitch(2)
        DGVMem.Item(2, 1).Value = CStr(buf)
        buf = ReadMemorySwitch(3)
        DGVMem.Item(2, 2).Value = CStr(buf)
        ' Switch 6 goes to row 3, since switches 4 and 5 are skipped.
        buf = ReadMemorySwitch(6)
        DGVMem.Item(2, 3).Value = CStr(buf)
        ' buf is reused here; the earlier values are already in the grid, so only the switch 14
        ' value is still needed.
        buf = ReadMemorySwitch(14)

        ' Only an exact match with this one value shows ON; every other value, including 0, shows
        ' OFF, so this cell is always written.
        If (buf = &H50) Then
            DGVMem.Item(2, 4).Value = "ON"
        Else
            DGVMem.Item(2, 4).Value = "OFF"
        End If

    End Sub

End Class
