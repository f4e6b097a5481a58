' Fills the memory switch grid and the switch settings from a text file that the caller has
' already opened under a file number, reading one value per line. Each line's position in the file
' decides how it is read: some positions hold a keyword that maps to a small option index, and the
' others must hold a plain integer. Every line's raw text goes into column 2 of the grid row for
' that line. Its position and index are then passed to WriteMemorySwitch. Reading stops at the end
' of the file or after the 46th line, whichever comes first.
Option Strict On
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports System.IO

Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------
    '   Process to load Memory switch data from the file
    '       [filename]Shot702H.mmc
    '   (implementation code)
    '       FileNum     : File number
    '---------------------------------------------------------------------------
    Private Sub LoadShot702H(ByRef FileNum As Short)
        Dim wRese As String
        Dim wInd As Integer
        Dim iCnt1, iCnt2 As Short

        ' iCnt2 is the 1-based line number that picks the decoding rule, and iCnt1 is the 0-based
        ' grid row. Both advance once per line, so iCnt1 is always iCnt2 - 1, and DGVMem needs at
        ' least 46 rows.
        iCnt1 = 0
        iCnt2 = 1
        ' A file with fewer than 46 lines ends the loop early, and the switches for the missing
        ' lines are left as they were.
        Do While Not EOF(FileNum)
            ' Each line is read whole and compared exactly as read, so a keyword must match in
            ' case and spacing. " ON" or "on" would fall to the default index.
            wRese = LineInput(FileNum)
            Select Case iCnt2
                Case 14
                    '-------------------------------------------------------
                    '   Memory switches #2 -<1>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "MAIN"
                            wInd = 0
                        Case "SUB"
                            wInd = 1
                        Case Else
                            ' Unknown text still lands in the grid unchanged while the index falls
                            ' back to 0, so the cell can show text that the stored index does not
                            ' match.
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 15 To 16
                    '-------------------------------------------------------
                    '   Memory switches #3 -<1>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "PULSE"
                            wInd = 0
                        Case "MICRO"
                            wInd = 1
                        Case "DEG"
                            wInd = 2
                        Case Else
                            wInd = 0
                    End Select
                    ' The grid always gets the file text, not the decoded index. This is the same
                    ' in every branch below.
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 17 To 18
                    '-------------------------------------------------------
                    '   Memory switches #4, #5 -<20>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "1"
                            wInd = 0
                        Case "2"
                            wInd = 1
                        Case "4"
                            wInd = 2
                        Case "5"
                            wInd = 3
                        Case "8"
                            wInd = 4
                        Case "10"
                            wInd = 5
                        Case "20"
                            wInd = 6
                        Case "25"
                            wInd = 7
                        Case "40"
                            wInd = 8
                        Case "50"
                            wInd = 9
                        Case "80"
                            wInd = 10
                        Case "100"
                            wInd = 11
                        Case "125"
                            wInd = 12
                        Case "200"
                            wInd = 13
                        Case "250"
                            wInd = 14
                        Case Else
                            ' The default here is 1, the position of "2", not 0, so an
                            ' unrecognised ratio is treated as "2".
                            wInd = 1
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 21 To 26
                    '-------------------------------------------------------
                    '   Memory switches #6 -<5>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "NM OPEN"
                            wInd = 0
                        Case "NM CLOSE"
                            wInd = 1
                        Case Else
                            wInd = 1
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)


                Case 27 To 28
                    '-------------------------------------------------------
                    '   Memory switches #7 -<2>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "POS"
                            wInd = 0
                        Case "NEG"
                            wInd = 1
                        Case Else
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)


                Case 29 To 30
                    '-------------------------------------------------------
                    '   Memory switches #8 -<5>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "MINI"
                            wInd = 0
                        Case "MARK"
                            wInd = 1
                        Case "NORM"
                            wInd = 2
                        Case "CENTER"
                            wInd = 3
                        Case "OFF"
                            wInd = 4
                        Case Else
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 39 To 40
                    '-------------------------------------------------------
                    '   Memory switches #10 -<2>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "LINEAR"
                            wInd = 0
                        Case "S CURVE"
                            wInd = 1
                        Case Else
                            wInd = 1
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 41 To 42
                    '-------------------------------------------------------
                    '   Memory switches #11 -<2>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "ON"
                            wInd = 0
                        Case "OFF"
                            wInd = 1
                        Case Else
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 43
                    '-------------------------------------------------------
                    '   Memory switches #12 -<2>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        ' The order is reversed here compared with the ON/OFF lines: "NM LOW" is 0
                        ' and "NM HIGH" is 1.
                        Case "NM HIGH"
                            wInd = 1
                        Case "NM LOW"
                            wInd = 0
                        Case Else
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 44, 46
                    '-------------------------------------------------------
                    '   Memory switches #12 -<2>- 
                    '-------------------------------------------------------
                    Select Case wRese
                        Case "ON"
                            wInd = 0
                        Case "OFF"
                            wInd = 1
                        Case Else
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)

                Case 45
                    '---------------------------------------------------------------
                    '   Memory switches #14 -<2>-   RS232C or USB
                    '---------------------------------------------------------------
                    Select Case wRese
                        ' "RS232C" is 0 and "USB" is 1, and any other text is stored as 0.
                        Case "RS232C"
                            wInd = 0
                        Case "USB"
                            wInd = 1
                        Case Else
                            wInd = 0
                    End Select
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)
                Case Else
                    ' Under Option Strict this conversion throws if the line is not a valid
                    ' integer, for example an empty line. The exception leaves the method with the
                    ' grid and switches filled only up to the previous line.
                    wInd = CType(wRese, Integer)
                    Me.DGVMem(2, iCnt1).Value = wRese
                    iCnt1 = CType(iCnt1 + 1, Short)
            End Select
            ' This runs for every line read, including keyword lines. It passes the 1-based line
            ' number, not the grid row, so the number that goes with each value stays tied to the
            ' line's position in the file.
            Call WriteMemorySwitch(iCnt2, wInd)
            iCnt2 = CType(iCnt2 + 1, Short)

            If 46 < iCnt2 Then
                Exit Do
            End If
        Loop


    End Sub
End Class
