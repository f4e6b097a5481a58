' Moves memory-switch settings between the DGVMem grid, the MS_Data codes and text files already
' open under a file number. SaveShot702 writes a fixed sequence of lines. Some lines take grid
' text from column 2 as it stands, and others turn MS_Data codes into labels, so a reader has to
' take the lines strictly by position. LoadTorvorio02A reads lines back one at a time. Its first
' line picks the system type, and that type decides whether the later lines are matched to setups
' at all. Each matched line is copied into column 2, decoded into a number, flagged in
' SetupNumberWrite and stored in a Setup_value field. Neither method opens or closes the file;
' both work only on the file number passed in.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes 88 lines in a fixed order: 44 grid values from column 2, rows 0-43, interleaved with
    ''' 44 MS_Data codes turned to text. FileNum must already be open for output. The grid needs at
    ''' least 44 rows and MS_Data at least index 87.
    ''' </summary>
    Private Sub SaveShot702(ByRef FileNum As Short)
        ' Ktem is set by every Select, including its Case Else, before each PrintLine that uses
        ' it, so no label carries over from the previous field.
        Dim I As Short, Ktem As String

        ' The loop counter is the 1-based row position, hence the I - 1 index: I = 1 reads row 0
        ' and I = 13 reads row 12.
        For I = 1 To 13
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' MS_Data(14) goes out as its plain number through CStr rather than as a label, so a code
        ' of 3 writes the line "3".
        PrintLine(FileNum, CStr(MS_Data(14)))

        Select Case MS_Data(15)
            Case 0
                Ktem = "RS232C"
            Case 1
                Ktem = "USB"
            Case 2
                Ktem = "GPIB"
            Case Else
                ' A code outside the known range writes an empty line rather than skipping it, so
                ' the line count and every later position stay the same.
                Ktem = ""
        End Select
        PrintLine(FileNum, Ktem)

        ' Codes 0 to 4 select one of five rate strings. For example, code 2 writes "19200", and
        ' code 5 or above falls through to an empty line.
        Select Case MS_Data(16)
            Case 0
                Ktem = "4800"
            Case 1
                Ktem = "9600"
            Case 2
                Ktem = "19200"
            Case 3
                Ktem = "38400"
            Case 4
                Ktem = "57600"
            Case Else
                Ktem = ""
        End Select
        PrintLine(FileNum, Ktem)

        Select Case MS_Data(17)
            Case 0
                Ktem = "CR"
            Case 1
                Ktem = "LF"
            Case 2
                Ktem = "CRLF"
            Case 3
                Ktem = "EOI"
            Case Else
                Ktem = ""
        End Select
        PrintLine(FileNum, Ktem)
        PrintLine(FileNum, CStr(MS_Data(18)))
        ' The grid resumes at row 13, where the first block stopped at row 12. From here on the
        ' grid counter and the MS_Data counter each pick up where their own previous block ended.
        For I = 14 To 16
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' Here the counter is an MS_Data index, not a grid row: I = 22 and 23 read MS_Data(22) and
        ' MS_Data(23). Indices 19 to 21 are not written at all.
        For I = 22 To 23
            Select Case MS_Data(I)
                Case 0
                    Ktem = "PULSE"
                Case 1
                    Ktem = "MICRO"
                Case 2
                    Ktem = "DEG"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I

        For I = 17 To 18
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' Indices 24 and 25 are skipped. Up to MS_Data(47), each two-code block starts four
        ' indices after the previous one, and these blocks alternate with two grid rows.
        For I = 26 To 27
            PrintLine(FileNum, CStr(MS_Data(I)))
        Next I
        For I = 19 To 20
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        For I = 30 To 31
            PrintLine(FileNum, CStr(MS_Data(I)))
        Next I
        For I = 21 To 22
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' Code 0 becomes "Normal Open" and code 1 becomes "Normal Close". The same mapping repeats
        ' below for indices 38-39 and 42-43.
        For I = 34 To 35
            Select Case MS_Data(I)
                Case 0
                    Ktem = "Normal Open"
                Case 1
                    Ktem = "Normal Close"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I

        For I = 23 To 24
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I


        For I = 38 To 39
            Select Case MS_Data(I)
                Case 0
                    Ktem = "Normal Open"
                Case 1
                    Ktem = "Normal Close"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I


        For I = 25 To 26
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I


        For I = 42 To 43
            Select Case MS_Data(I)
                Case 0
                    Ktem = "Normal Open"
                Case 1
                    Ktem = "Normal Close"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I


        For I = 27 To 28
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I


        For I = 46 To 47
            Select Case MS_Data(I)
                Case 0
                    Ktem = "POS"
                Case 1
                    Ktem = "NEG"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I

        ' MS_Data(48) is a single code between the two POS/NEG codes and grid rows 28-29.
        Select Case MS_Data(48)

            Case 0
                Ktem = "Host"
            Case 1
                Ktem = "Manual"
            Case Else
                Ktem = ""
        End Select
        PrintLine(FileNum, Ktem)


        For I = 29 To 30
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' The labels are written exactly as listed here, so any reader that compares these lines
        ' must match the same strings character for character.
        For I = 51 To 52
            Select Case MS_Data(I)
                Case 0
                    Ktem = "MINI"
                Case 1
                    Ktem = "MARK"
                Case 2
                    Ktem = "NORM"
                Case 3
                    Ktem = "CRNTER"
                Case 4
                    Ktem = "OFF"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I

        ' Grid rows 30 to 35 go out together as six consecutive lines. This is the longest grid
        ' run after the first block.
        For I = 31 To 36
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' Ten codes, MS_Data(59) to (68), are written as plain numbers. Indices 53 to 58 are not
        ' written.
        For I = 59 To 68
            PrintLine(FileNum, CStr(MS_Data(I)))
        Next I

        For I = 37 To 38
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I
        For I = 71 To 72
            PrintLine(FileNum, CStr(MS_Data(I)))
        Next I

        For I = 39 To 40
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        For I = 75 To 76
            Select Case MS_Data(I)
                Case 0
                    Ktem = "Linear"
                Case 1
                    Ktem = "S Curve"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I

        For I = 41 To 42
            PrintLine(FileNum, DGVMem.Item(2, I - 1).Value)
        Next I

        ' Six codes, indices 79 to 84, each become "On" for 0 or "Off" for 1.
        For I = 79 To 84
            Select Case MS_Data(I)
                Case 0
                    Ktem = "On"
                Case 1
                    Ktem = "Off"
                Case Else
                    Ktem = ""
            End Select
            PrintLine(FileNum, Ktem)
        Next I

        Select Case MS_Data(85)
            Case 0
                Ktem = "Out"
            Case 1
                Ktem = "Trigger"
            Case Else
                Ktem = ""
        End Select
        PrintLine(FileNum, Ktem)


        ' The sequence ends with grid row 42, then MS_Data(87) as a number, then grid row 43.
        ' MS_Data(86) is not written.
        PrintLine(FileNum, DGVMem.Item(2, 43 - 1).Value)
        PrintLine(FileNum, CStr(MS_Data(87)))
        PrintLine(FileNum, DGVMem.Item(2, 44 - 1).Value)

    End Sub

    Private Sub LoadTorvorio02A(ByRef FileNum As Short)
        ' value_temp is not reset for each line. A line that reaches no assignment passes on the
        ' value left by the line before it.
        Dim value_temp As Integer
        Dim LineInputString As String
        Dim Write_Seq_Number As Short
        Dim Read_Seq_Number As Short
        Dim I As Short
        Write_Seq_Number = 0
        ' Read_Seq_Number is both the file line number and the setup number passed to
        ' WriteMemorySwitch. Write_Seq_Number is the zero-based grid row and only advances when a
        ' Case matches.
        Read_Seq_Number = 1
        While Not EOF(FileNum)
            LineInputString = LineInput(FileNum)
            Select Case Read_Seq_Number
                Case 1
                    Select Case LineInputString
                        ' "A" gives type 0 with DataGridViewCellChangeEventEnable set to False,
                        ' and "B" gives type 1 with it set to True. Both values also go into
                        ' Setup_value_1.
                        Case "A"
                            value_temp = 0
                            OpenReadFromSetupFile_System_type = 0
                            DataGridViewCellChangeEventEnable = False
                            Setup_value_1 = 0
                        Case "B"
                            value_temp = 1
                            OpenReadFromSetupFile_System_type = 1
                            DataGridViewCellChangeEventEnable = True
                            Setup_value_1 = 1
                        ' Text other than A or B leaves OpenReadFromSetupFile_System_type,
                        ' DataGridViewCellChangeEventEnable and Setup_value_1 at whatever they
                        ' held before this load. The raw text is still shown in row 0.
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(1) = True
                ' Each setup branch from here to setup 14 follows the same four steps. It decodes
                ' the text, copies the raw text to the next grid row, marks SetupNumberWrite for
                ' that setup, and stores the decoded code in its Setup_value field.
                Case 2 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "POS"
                            value_temp = 0
                        Case "NEG"
                            value_temp = 1
                        Case Else
                            ' Unrecognised text decodes to 0 in every setting, while the grid
                            ' keeps the text as it was read.
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(2) = True
                    Setup_value_2 = value_temp
                Case 3 * OpenReadFromSetupFile_System_type

                    Select Case LineInputString
                        Case "POS"
                            value_temp = 0
                        Case "NEG"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(3) = True
                    Setup_value_3 = value_temp
                ' For setups 4 to 9, "Normal Close" decodes to 0 and "Normal Open" decodes to 1.
                Case 4 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Normal Close"
                            value_temp = 0
                        Case "Normal Open"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(4) = True
                    Setup_value_4 = value_temp
                Case 5 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Normal Close"
                            value_temp = 0
                        Case "Normal Open"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(5) = True
                    Setup_value_5 = value_temp
                Case 6 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Normal Close"
                            value_temp = 0
                        Case "Normal Open"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(6) = True
                    Setup_value_6 = value_temp
                Case 7 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Normal Close"
                            value_temp = 0
                        Case "Normal Open"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(7) = True
                    Setup_value_7 = value_temp

                Case 8 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Normal Close"
                            value_temp = 0
                        Case "Normal Open"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(8) = True
                    Setup_value_8 = value_temp
                Case 9 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Normal Close"
                            value_temp = 0
                        Case "Normal Open"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(9) = True
                    Setup_value_9 = value_temp
                ' Six names decode to 0 to 5 in the order listed; for example, "NORM method" gives
                ' 4. Unknown text gives 0, the same code as "Not return origin".
                Case 10 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Not return origin"
                            value_temp = 0
                        Case "MINI method"
                            value_temp = 1
                        Case "CENTER method"
                            value_temp = 2
                        Case "ORGS method"
                            value_temp = 3
                        Case "NORM method"
                            value_temp = 4
                        Case "MARK method"
                            value_temp = 5
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(10) = True
                    Setup_value_10 = value_temp
                Case 11 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "Not return origin"
                            value_temp = 0
                        Case "MINI method"
                            value_temp = 1
                        Case "CENTER method"
                            value_temp = 2
                        Case "ORGS method"
                            value_temp = 3
                        Case "NORM method"
                            value_temp = 4
                        Case "MARK method"
                            value_temp = 5
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(11) = True
                    Setup_value_11 = value_temp
                ' "1(Full step)" gives 0 and "2(Half step)" gives 1. Unknown text also gives 0, so
                ' once decoded it cannot be told apart from full step.
                Case 12 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "1(Full step)"
                            value_temp = 0
                        Case "2(Half step)"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(12) = True
                    Setup_value_12 = value_temp
                Case 13 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "1(Full step)"
                            value_temp = 0
                        Case "2(Half step)"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(13) = True
                    Setup_value_13 = value_temp
                ' "MAIN(Response)" decodes to 1. "SUB(No response)" and unknown text both decode
                ' to 0.
                Case 14 * OpenReadFromSetupFile_System_type
                    Select Case LineInputString
                        Case "SUB(No response)"
                            value_temp = 0
                        Case "MAIN(Response)"
                            value_temp = 1
                        Case Else
                            value_temp = 0
                    End Select
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(14) = True
                    Setup_value_14 = value_temp
                Case 15 * OpenReadFromSetupFile_System_type, 16 * OpenReadFromSetupFile_System_type, 17 * OpenReadFromSetupFile_System_type, 18 * OpenReadFromSetupFile_System_type, 19 * OpenReadFromSetupFile_System_type, 20 * OpenReadFromSetupFile_System_type
                    DGVMem.Item(2, Write_Seq_Number).Value = LineInputString
                    Write_Seq_Number = Write_Seq_Number + 1
                    SetupNumberWrite(15) = True
                    SetupNumberWrite(16) = True
                    SetupNumberWrite(17) = True
                    SetupNumberWrite(18) = True
                    SetupNumberWrite(19) = True
                    SetupNumberWrite(20) = True
            End Select
            If Controller = 45 Then
            Else
                ' The device is written line by line as the file is read, so a file that ends
                ' early has already sent every line before its end.
                WriteMemorySwitch(Read_Seq_Number, value_temp)
            End If
            Read_Seq_Number = Read_Seq_Number + 1
            ' Lines past Copy_value_MyRows are never read. A shorter file stops at EOF and leaves
            ' the remaining grid rows as they were.
            If Read_Seq_Number > Copy_value_MyRows Then
                Exit While
            End If
        End While
        ' With Controller 45 the grid is adjusted once, after reading ends. Only types 0 and 1
        ' have a branch here. If OpenReadFromSetupFile_System_type holds any other value, the
        ' colours and labels are left untouched.
        If Controller = 45 Then
            If OpenReadFromSetupFile_System_type = 0 Then
                ' Column 1 of row 0 gets the "SYSTEM TYPE" text in both branches. For type 0 it is
                ' set before the colouring loop, and for type 1 after it.
                DGVMem.Item(1, 0).Value = "SYSTEM TYPE"
                ' Starts at 2 so that row 0, the system-type row, keeps its colour. Rows 1 to
                ' Copy_value_MyRows - 1 are recoloured, and with Copy_value_MyRows below 2 the
                ' loop does not run.
                For I = 2 To Copy_value_MyRows
                    ChangeCellColorOnDataGridView(I - 1, False)
                Next I
            End If
            If OpenReadFromSetupFile_System_type = 1 Then
                ' Type 1 passes True for each row from 1 up, where type 0 passes False, and then
                ' calls SetLabelTORVORIO02A once the rows are coloured.
                For I = 2 To Copy_value_MyRows
                    ChangeCellColorOnDataGridView(I - 1, True)
                Next I
                DGVMem.Item(1, 0).Value = "SYSTEM TYPE"
                SetLabelTORVORIO02A()
            End If
        Else
        End If
    End Sub

End Class
