' Fills the value column of the DGVMem grid with memory-switch settings, with one routine for each
' controller layout. Each routine calls GetMemoryAll once and then walks its own range of switch
' numbers. It reads each switch with ReadMemorySwitch and writes to column 2 of row N-1. The
' switch number picks a group, and the group's small table turns the code into a label; switches
' with no group show the raw number instead. A code that is not in its group's table writes
' nothing, so that cell keeps its earlier text. GetMemoryMark204Com also picks its upper switch
' range from StdModule.Controller.
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes switches 19 through 71, which are grid rows 18 through 70, so DGVMem needs at
    ''' least 71 rows or the indexer throws. Rows below 18 are never touched by this routine.
    ''' </summary>
    Private Sub GetMemoryMark204SP()
        ' N is both the switch number passed to ReadMemorySwitch and, after subtracting one, the
        ' grid row index.
        Dim N As Short                              'メモリSW No
        Dim Value As Integer                        '読み込んだ値

        '全てのメモリスイッチ読み込み
        GetMemoryAll()

        'メモリスイッチ値を表示
        For N = 19 To 71
            ' All reads come after the single GetMemoryAll call above. Value is an Integer, so the
            ' Case Else branch can show any code as decimal text.
            Value = ReadMemorySwitch(N)             '値を読み込み
            ' Dispatches on the switch number, and the first matching Case wins. Ranges group
            ' switches that share one label table: N=33 falls in 31 To 34, so code 1 puts "M2" in
            ' row 32.
            Select Case N
                '単位
                Case 19 To 22 '19:X軸 20:Y軸 21:Z軸 22:B軸
                    ' Only unit codes 0 to 2 are labelled here. A code such as 3 matches nothing,
                    ' so row N-1 keeps whatever it showed before; other routines in this class add
                    ' "SENSOR" for 3.
                    Select Case Value
                        Case 0
                            ' Column index 2 and row N-1: for N=19 with code 0, row 18 shows
                            ' "PULSE".
                            DGVMem.Item(2, N - 1).Value = "PULSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MICRO"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "DEG"
                    End Select
                    'Sフィルター選択 31:X軸 32:Y軸 33:Z軸 34:B軸
                Case 31 To 34
                    ' Switches 31 to 34 use a two-entry table, so any code of 2 or more leaves the
                    ' cell unchanged.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "M1"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "M2"
                    End Select
                    'レベル 39:NCヘッド
                Case 39
                    ' Switch 39 stands alone: 0 shows "HI" and 1 shows "LO".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HI"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LO"
                    End Select
                    'NC/NO(FUNC-L) 40:X+ 41:X- 42:Y+ 43:Y-
                Case 40 To 43 'X+,X-軸共通 Y+,Y-共通 
                    ' Switches 40 to 43 share one NC/NO table: code 0 gives "NC" and code 1 gives
                    ' "NO".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "NC"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NO"
                    End Select
                    'NC/NO(FUNC-R) 44:Z- 45:B+ 46:B- 47:MC-A
                Case 44 To 47 'Z+,Z-軸共通 B+,B-軸共通
                    ' Switch 47 is inside this 44 To 47 range, so it gets POS/NEG labels. The
                    ' single-switch case below handles only 48.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "POS"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NEG"
                    End Select
                    'MC/NO 48:MC-A
                Case 48
                    ' Switch 48 alone maps 0 to "ON" and 1 to "OFF".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'SNAP SHOT(0.1.2 Diguit 位置保持用ON/OFF設定)
                Case 49
                    ' Switch 49 shows a decimal text chosen by code: 0 gives "10", 1 gives "100",
                    ' and 2 gives "1000". The cell holds a string, not a number.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "10"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "100"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "1000"
                    End Select
                Case 50
                    ' Switch 50 uses a seven-entry mode table for codes 0 to 6. For example, code
                    ' 3 writes "TEACH" into row 49, while code 7 or a negative code writes
                    ' nothing.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "REMOTE"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "TEACH"
                        Case 4
                            DGVMem.Item(2, N - 1).Value = "EDIT"
                        Case 5
                            DGVMem.Item(2, N - 1).Value = "LOAD"
                        Case 6
                            DGVMem.Item(2, N - 1).Value = "TEST"
                    End Select
                    'サーボ/MOTOR(Y-AXIS ON/OFF set) 51:X軸 52:Y軸 53:Z軸 54:B軸
                Case 51 To 54 'X,Y,Z軸共通
                    ' Switches 51 to 54 use the same ON/OFF sense as switch 48: 0 gives "ON".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'A/L フィルター選択 55:X軸 56:Y軸 57:Z軸 58:B軸
                Case 55 To 58 'X,Y,Z軸共通
                    ' Switches 55 to 58 use three labels, so code 3 or higher leaves the cell as
                    ' it was.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MARK"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MINI"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "NOR"
                    End Select
                    'ＮＣオート 71 MAIN/SUB
                Case 71
                    ' Switch 71 is the last one in the loop and the only labelled switch above 58.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MAIN"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "SUB"
                    End Select
                ' Every switch in the range with no case of its own (23 to 30, 35 to 38 and 59 to
                ' 70) shows its raw code. For example, a value of 250 displays as "250".
                Case Else
                    DGVMem.Item(2, N - 1).Value = CStr(Value)
            End Select
        Next N

    End Sub


    ''' <summary>
    ''' Handles switches 19 to 62 the same way for every controller, then adds an upper range chosen
    ''' by StdModule.Controller. Controllers 5 and 6 cover 63 to 71, controller 4 covers 63 to 71,
    ''' and controller 7 covers 63 to 79. Any other controller value leaves rows 62 and up
    ''' untouched. The three If blocks test different constants, so at most one of them runs.
    ''' </summary>
    Private Sub GetMemoryMark204Com()
        Dim N As Short                              'メモリSW No
        Dim Value As Integer                        '読み込んだ値

        '全てのメモリスイッチ読み込み
        GetMemoryAll()

        'メモリスイッチ値を表示
        For N = 19 To 62
            Value = ReadMemorySwitch(N)             '値を読み込み
            Select Case N
                '単位
                Case 19 To 22 '19:X軸 20:Y軸 21:Z軸 22:B軸
                    ' Controller 6 gets a four-entry unit table that adds code 3 as "SENSOR".
                    ' Every other controller uses the three-entry table below, where code 3 writes
                    ' nothing.
                    If StdModule.Controller = 6 Then  'Controller ID=6->302-2AX
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "PULSE"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "MICRO"
                            Case 2
                                DGVMem.Item(2, N - 1).Value = "DEG"
                            Case 3
                                DGVMem.Item(2, N - 1).Value = "SENSOR"
                        End Select
                    Else 'MARK SHOT
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "PULSE"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "MICRO"
                            Case 2
                                DGVMem.Item(2, N - 1).Value = "DEG"
                        End Select
                    End If
                    'レベル 31:NCヘッド
                Case 31
                    ' In this layout the HI/LO switch is 31, not 39 as in GetMemoryMark204SP.
                    ' Every later group is shifted down in the same way.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HI"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LO"
                    End Select
                    'NC/NO(FUNC-L) 32:X+ 33:X- 34:Y+ 35:Y-
                Case 32 To 35 'X+,X-軸共通 Y+,Y-共通 
                    ' Switches 32 to 35 use the NC/NO table: code 0 gives "NC".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "NC"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NO"
                    End Select
                    'NC/NO(FUNC-R) 36:Z- 37:B+ 38:B- 39:MC SERVO-A ON/OFF
                Case 36 To 39 'Z+,Z-軸共通 B+,B-軸共通
                    ' Switches 36 to 39 use the POS/NEG table, and switch 39 belongs to this
                    ' range.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "POS"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NEG"
                    End Select
                    'MC/NO 40 MC SERVO-A ON/OFF
                Case 40
                    ' Switch 40 alone maps 0 to "ON" and 1 to "OFF".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'SNAP SHOT(0.1.2 Digit 位置保持用ON/OFF設定)
                Case 41
                    ' Switch 41 shows "10", "100" or "1000" for codes 0, 1 and 2.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "10"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "100"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "1000"
                    End Select
                Case 42
                    ' Switch 42 uses the seven-entry mode table. Code 5, for example, puts "LOAD"
                    ' in row 41.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "REMOTE"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "TEACH"
                        Case 4
                            DGVMem.Item(2, N - 1).Value = "EDIT"
                        Case 5
                            DGVMem.Item(2, N - 1).Value = "LOAD"
                        Case 6
                            DGVMem.Item(2, N - 1).Value = "TEST"
                    End Select
                    'サーボ/MOTOR(Y-AXIS ON/OFF set) 43:X軸 44:Y軸 45:Z軸 46:B軸
                Case 43 To 46 'X,Y,Z軸共通
                    ' Switches 43 to 46 map 0 to "ON" and 1 to "OFF".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'A/L フィルター選択 47:X軸 48:Y軸 49:Z軸 50:B軸
                Case 47 To 50 'X,Y,Z軸共通
                    ' Switches 47 to 50 use the three-label table, and code 3 leaves the cell
                    ' unchanged.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MARK"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MINI"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "NOR"
                    End Select
                ' Unlabelled switches in this first loop (23 to 30 and 51 to 62) show their raw
                ' code as text.
                Case Else
                    DGVMem.Item(2, N - 1).Value = CStr(Value)
            End Select
        Next N

        ' Controllers 5 and 6 extend the display through switch 71, so the grid must have at least
        ' 71 rows. Switch 63 gets MAIN/SUB, 64 to 67 get CLOSE/OPEN, and 68 to 71 show raw
        ' numbers.
        If StdModule.Controller = 5 Or StdModule.Controller = 6 Then
            For N = 63 To 71
                ' N is reused from the first loop. GetMemoryAll is not called again before these
                ' reads.
                Value = ReadMemorySwitch(N)             '値を読み込み
                Select Case N
                    'ＮＣオート 63:原点復帰の方式
                    Case 63
                        ' Here MAIN/SUB sits on switch 63, while controllers 4 and 7 below put it
                        ' on switch 71.
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "MAIN"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "SUB"
                        End Select
                    'A/L フィルター選択
                    Case 64 To 67
                        ' Switches 64 to 67 map 0 to "CLOSE" and 1 to "OPEN". A code of 2 or more
                        ' writes nothing.
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "CLOSE"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "OPEN"
                        End Select
                    ' Switches 68 to 71 reach this branch and show their raw code.
                    Case Else
                        DGVMem.Item(2, N - 1).Value = CStr(Value)
                End Select
            Next N
        End If

        ' Controller 4 labels only switch 71 in this range. Switches 63 to 70 show raw numbers.
        If StdModule.Controller = 4 Then
            For N = 63 To 71
                Value = ReadMemorySwitch(N)             '値を読み込み
                Select Case N
                    'ＮＣオート 71 MAIN/SUB
                    Case 71
                        ' Code 0 gives "MAIN" in row 70, and code 1 gives "SUB".
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "MAIN"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "SUB"
                        End Select
                    ' For controller 4, switches 63 to 70 end here and show their raw code.
                    Case Else
                        DGVMem.Item(2, N - 1).Value = CStr(Value)
                End Select
            Next N
        End If

        ' Controller 7 reads the widest range, 63 to 79, so the grid needs at least 79 rows.
        ' Switch 71 gets MAIN/SUB, 72 to 75 get CLOSE/OPEN, and 63 to 70 and 76 to 79 show raw
        ' numbers.
        If StdModule.Controller = 7 Then
            For N = 63 To 79
                Value = ReadMemorySwitch(N)             '値を読み込み
                Select Case N
                    'ＮＣオート 71:原点復帰の方式
                    Case 71
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "MAIN"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "SUB"
                        End Select
                    '72:X軸 73:Y軸 4:Z軸 75:B軸 A/L フィルター選択
                    Case 72 To 75 'X,Y,Z軸共通
                        ' Switches 72 to 75 map 0 to "CLOSE" and 1 to "OPEN".
                        Select Case Value
                            Case 0
                                DGVMem.Item(2, N - 1).Value = "CLOSE"
                            Case 1
                                DGVMem.Item(2, N - 1).Value = "OPEN"
                        End Select
                    ' For controller 7, switches 63 to 70 and 76 to 79 end here and show their raw
                    ' code.
                    Case Else
                        DGVMem.Item(2, N - 1).Value = CStr(Value)
                End Select
            Next N
        End If

    End Sub

    ''' <summary>
    ''' Covers switches 19 to 86 with two-axis groups, so DGVMem must have at least 86 rows. Unlike
    ''' GetMemorySHOT304, it lists switch numbers that always show "--" whatever their value.
    ''' </summary>
    Private Sub GetMemorySHOT302()
        Dim N As Short                              'メモリSW No
        Dim Value As Integer                        '読み込んだ値

        '全てのメモリスイッチ読み込み
        GetMemoryAll()

        'メモリスイッチ値を表示
        For N = 19 To 86
            Value = ReadMemorySwitch(N)             '値を読み込み
            Select Case N
                '単位
                Case 19 To 20 '19:X軸 20:Y軸
                    ' Only switches 19 and 20 get unit labels, including code 3 as "SENSOR".
                    ' Switches 21 and 22 fall into the "--" list further down.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "PULSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MICRO"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "DEG"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "SENSOR"
                    End Select
                    'レベル 31:NCヘッド
                Case 31
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HI"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LO"
                    End Select
                    'NC/NO(FUNC-L) 32:X+ 33:X-
                Case 32 To 33 'X+,X-軸共通
                    ' Only 32 and 33 are labelled NC/NO here. Switches 34 and 35 show "--".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "NC"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NO"
                    End Select
                    'NC/NO(FUNC-R) 36:Z- 37:B-
                Case 36 To 37 'Z+,Z-軸共通
                    ' Only 36 and 37 are labelled POS/NEG. Switches 38 and 39 show "--".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "POS"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NEG"
                    End Select
                    'MC/NO 40 MC SERVO-A ON/OFF
                Case 40
                    ' Switch 40 maps 0 to "ON" and 1 to "OFF".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'SNAP SHOT(0.1.2 Digit 位置保持用ON/OFF設定)
                Case 41
                    ' Switch 41 shows "10", "100" or "1000" for codes 0, 1 and 2.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "10"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "100"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "1000"
                    End Select
                Case 42
                    ' Switch 42 uses the seven-entry mode table for codes 0 to 6.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "REMOTE"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "TEACH"
                        Case 4
                            DGVMem.Item(2, N - 1).Value = "EDIT"
                        Case 5
                            DGVMem.Item(2, N - 1).Value = "LOAD"
                        Case 6
                            DGVMem.Item(2, N - 1).Value = "TEST"
                    End Select
                    'サーボ/MOTOR(Y-AXIS ON/OFF set) 43:X軸 44:Y軸
                Case 43 To 44 'X,Y,Z軸共通
                    ' Switches 43 and 44 map 0 to "ON". Switches 45 and 46 are in the "--" list.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'A/L フィルター選択 47:X軸 48:Y軸
                Case 47 To 48 'X,Y,Z軸共通
                    ' Switches 47 and 48 use a four-entry table where code 3 gives "MIDDLE". Codes
                    ' 4 and up write nothing.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MARK"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MINI"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "NOR"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "MIDDLE"
                    End Select
                    'ＮＣオート 
                Case 63 '  MAIN/SUB
                    ' Switch 63 maps 0 to "MAIN" and 1 to "SUB".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MAIN"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "SUB"
                    End Select
                    'A/L フィルター選択
                Case 64 To 65
                    ' Switches 64 and 65 map 0 to "CLOSE". Switches 66 and 67 show "--".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "CLOSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OPEN"
                    End Select
                    'SERVO ONOFF
                Case 72 To 73
                    ' Switches 72 and 73 use the reverse sense of 43 and 44: code 0 shows "OFF"
                    ' and code 1 shows "ON".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "OFF"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "ON"
                    End Select
                    'ACCEL CURVE
                Case 76 To 77
                    ' Switches 76 and 77 map 0 to "S CURVE" and 1 to "LINEAR".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "S CURVE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LINEAR"
                    End Select
                    'DEC CURVE
                Case 80 To 81
                    ' Switches 80 and 81 map 0 to "ON" and 1 to "OFF".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'LINE MODE
                Case 84
                    ' Switch 84 maps 0 to "OFF" and 1 to "ON".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "OFF"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "ON"
                    End Select
                    '表示無し
                Case 21, 22, 25, 26, 29, 30, _
                    34, 35, 38, 39, 45, 46, _
                    49, 50, 57, 58, 59, 60, 61, 62, _
                    66, 67, 70, 71, 74, 75, 78, 79, 82, 83
                    ' The switch is still read, but its value is ignored and "--" is written;
                    ' N=21, for example, puts "--" in row 20. None of these numbers appears in an
                    ' earlier case, so moving this list does not change the result.
                    DGVMem.Item(2, N - 1).Value = "--"
                Case Else
                    ' Only switches 23, 24, 27, 28, 51 to 56, 68, 69, 85 and 86 reach this branch
                    ' and show their raw code.
                    DGVMem.Item(2, N - 1).Value = CStr(Value)
            End Select
        Next N
    End Sub

    'SHOT304SH-Ⅲ用
    Private Sub GetMemorySHOT304()
        ' The four-axis counterpart of GetMemorySHOT302 reads the same range, 19 to 86, and its
        ' grouped ranges run over four switches where that routine's run over two. It has no "--"
        ' list, so every switch without a label shows its number: 23 to 30, 51 to 62, 68 to 71, 85
        ' and 86.
        Dim N As Short                              'メモリSW No
        Dim Value As Integer                        '読み込んだ値

        '全てのメモリスイッチ読み込み
        GetMemoryAll()

        'メモリスイッチ値を表示
        For N = 19 To 86
            ' GetMemoryAll runs once above, before the first of these 68 reads.
            Value = ReadMemorySwitch(N)             '値を読み込み
            Select Case N
                '単位
                Case 19 To 22 '19:X軸 20:Y軸 21:Z軸 22:B軸
                    ' The four-entry unit table applies to all of switches 19 to 22, with code 3
                    ' as "SENSOR".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "PULSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MICRO"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "DEG"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "SENSOR"
                    End Select
                    'レベル 31:NCヘッド
                Case 31
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HI"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LO"
                    End Select
                    'NC/NO(FUNC-L) 32:X+ 33:X- 34:Y+ 35:Y-
                Case 32 To 35 'X+,X-軸共通
                    ' Switches 32 to 35 share the NC/NO table.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "NC"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NO"
                    End Select
                    'NC/NO(FUNC-R) 36:Z- 37:B-  38:U- 39:V-
                Case 36 To 39 'Z+,Z-軸共通
                    ' Switches 36 to 39 share the POS/NEG table.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "POS"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NEG"
                    End Select
                    'MC/NO 40 MC SERVO-A ON/OFF
                Case 40
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'SNAP SHOT(0.1.2 Digit 位置保持用ON/OFF設定)
                Case 41
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "10"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "100"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "1000"
                    End Select
                Case 42
                    ' Switch 42 uses the seven-entry mode table. For example, code 6 puts "TEST"
                    ' in row 41.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "REMOTE"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "TEACH"
                        Case 4
                            DGVMem.Item(2, N - 1).Value = "EDIT"
                        Case 5
                            DGVMem.Item(2, N - 1).Value = "LOAD"
                        Case 6
                            DGVMem.Item(2, N - 1).Value = "TEST"
                    End Select
                    'サーボ/MOTOR(Y-AXIS ON/OFF set) 43:X軸 44:Y軸 45:Z軸 46:B軸
                Case 43 To 46 'X,Y,Z軸共通
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'A/L フィルター選択 47:X軸 48:Y軸 49:Z軸 50:B軸
                Case 47 To 50 'X,Y,Z軸共通
                    ' Switches 47 to 50 use the four-entry table with "MIDDLE" for code 3.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MARK"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MINI"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "NOR"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "MIDDLE"
                    End Select
                    'ＮＣオート 
                Case 63  'MAIN/SUB
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MAIN"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "SUB"
                    End Select
                    'A/L フィルター選択
                Case 64 To 67
                    ' Switches 64 to 67 map 0 to "CLOSE" and 1 to "OPEN".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "CLOSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OPEN"
                    End Select
                    'SERVO ONOFF
                Case 72 To 75
                    ' As in GetMemorySHOT302, this group maps 0 to "OFF", which is the reverse of
                    ' switches 43 to 46.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "OFF"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "ON"
                    End Select
                    'ACCEL CURVE
                Case 76 To 79
                    ' Switches 76 to 79 map 0 to "S CURVE" and 1 to "LINEAR".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "S CURVE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LINEAR"
                    End Select
                    'DEC CURVE
                Case 80 To 83
                    ' Switches 80 to 83 map 0 to "ON".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'LINE MODE
                Case 84
                    ' Switch 84 maps 0 to "OFF" and 1 to "ON".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "OFF"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "ON"
                    End Select
                Case Else
                    ' Switches 23 to 30, 51 to 62, 68 to 71, 85 and 86 end here and show their raw
                    ' code.
                    DGVMem.Item(2, N - 1).Value = CStr(Value)
            End Select
        Next N
    End Sub

    ''' <summary>
    ''' Covers switches 19 to 47 in a two-axis layout where every labelled group sits lower than in
    ''' the four-axis routines. HI/LO is switch 25 and MAIN/SUB is switch 47. DGVMem needs at least
    ''' 47 rows.
    ''' </summary>
    Private Sub GetMemoryMark202AM()
        Dim N As Short                              'メモリSW No
        Dim Value As Integer                        '読み込んだ値

        '全てのメモリスイッチ読み込み
        GetMemoryAll()

        'メモリスイッチ値を表示
        For N = 19 To 47
            Value = ReadMemorySwitch(N)             '値を読み込み
            Select Case N
                '単位
                Case 19 To 20 '19:X軸 20:Y軸
                    ' Switches 19 and 20 use three unit labels, so code 3 writes nothing.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "PULSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MICRO"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "DEG"
                    End Select
                    'レベル 25:NCヘッド
                Case 25
                    ' Switch 25 maps 0 to "HI" and 1 to "LO".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HI"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LO"
                    End Select
                    'NC/NO(FUNC-L) 26:X+ 27:X-
                Case 26 To 27 'X+,X-軸共通
                    ' Switches 26 and 27 map 0 to "NC" and 1 to "NO".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "NC"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NO"
                    End Select
                    'NC/NO(FUNC-R) 28:Z- 29:B-
                Case 28 To 29 'Z+,Z-軸共通
                    ' Switches 28 and 29 map 0 to "POS" and 1 to "NEG".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "POS"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NEG"
                    End Select
                    'MC/NO 30 MC SERVO-A ON/OFF
                Case 30
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'SNAP SHOT(0.1.2 Digit 位置保持用ON/OFF設定)
                Case 31
                    ' Switch 31 shows "10", "100" or "1000" for codes 0 to 2.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "10"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "100"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "1000"
                    End Select
                Case 32
                    ' Switch 32 uses the seven-entry mode table. For example, code 1 puts "MANUAL"
                    ' in row 31.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "REMOTE"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "TEACH"
                        Case 4
                            DGVMem.Item(2, N - 1).Value = "EDIT"
                        Case 5
                            DGVMem.Item(2, N - 1).Value = "LOAD"
                        Case 6
                            DGVMem.Item(2, N - 1).Value = "TEST"
                    End Select
                    'サーボ/MOTOR(Y-AXIS ON/OFF set) 33:X軸 34:Y軸
                Case 33 To 34 'X,Y,Z軸共通
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'A/L フィルター選択 35:X軸 36:Y軸
                Case 35 To 36 'X,Y軸共通
                    ' Switches 35 and 36 use the three-label table, with no "MIDDLE".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MARK"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MINI"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "NOR"
                    End Select
                    'ＮＣオート 47 MAIN/SUB 
                Case 47
                    ' Switch 47 is the last one read. Code 0 gives "MAIN" in row 46.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MAIN"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "SUB"
                    End Select
                Case Else
                    ' Switches 21 to 24 and 37 to 46 show their raw code as text.
                    DGVMem.Item(2, N - 1).Value = CStr(Value)
            End Select
        Next N

    End Sub

    'SHOT202-AM用
    Private Sub GetMemorySHOT202AM()
        ' Uses the same switch groups and label tables as GetMemoryMark202AM, but the loop runs to
        ' 49. Switches 48 and 49 therefore also show raw numbers, and DGVMem needs at least 49
        ' rows.
        Dim N As Short                              'メモリSW No
        Dim Value As Integer                        '読み込んだ値

        '全てのメモリスイッチ読み込み
        GetMemoryAll()

        'メモリスイッチ値を表示
        For N = 19 To 49
            ' Each of switches 19 to 49 is read in turn after the single GetMemoryAll call.
            Value = ReadMemorySwitch(N)             '値を読み込み
            Select Case N
                '単位
                Case 19 To 20 '19:X軸 20:Y軸
                    ' Switches 19 and 20 use three unit labels, and code 3 leaves the cell
                    ' unchanged.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "PULSE"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MICRO"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "DEG"
                    End Select
                    'レベル 25:NCヘッド
                Case 25
                    ' Switch 25 maps 0 to "HI" and 1 to "LO".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HI"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "LO"
                    End Select
                    'NC/NO(FUNC-L) 26:X+ 27:X-
                Case 26 To 27 'X+,X-軸共通
                    ' Switches 26 and 27 map 0 to "NC".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "NC"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NO"
                    End Select
                    'NC/NO(FUNC-R) 28:Z- 29:B-
                Case 28 To 29 'Z+,Z-軸共通
                    ' Switches 28 and 29 map 0 to "POS".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "POS"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "NEG"
                    End Select
                    'MC/NO 30 MC SERVO-A ON/OFF
                Case 30
                    ' Switch 30 maps 0 to "ON" and 1 to "OFF".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'SNAP SHOT(0.1.2 Digit 位置保持用ON/OFF設定)
                Case 31
                    ' Switch 31 shows "10", "100" or "1000" for codes 0 to 2.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "10"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "100"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "1000"
                    End Select
                Case 32
                    ' Switch 32 uses the seven-entry mode table for codes 0 to 6.
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "HOST"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MANUAL"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "REMOTE"
                        Case 3
                            DGVMem.Item(2, N - 1).Value = "TEACH"
                        Case 4
                            DGVMem.Item(2, N - 1).Value = "EDIT"
                        Case 5
                            DGVMem.Item(2, N - 1).Value = "LOAD"
                        Case 6
                            DGVMem.Item(2, N - 1).Value = "TEST"
                    End Select
                    'サーボ/MOTOR(Y-AXIS ON/OFF set) 33:X軸 34:Y軸
                Case 33 To 34 'X,Y軸共通
                    ' Switches 33 and 34 map 0 to "ON".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "ON"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "OFF"
                    End Select
                    'A/L フィルター選択 35:X軸 36:Y軸
                Case 35 To 36 'X,Y軸共通
                    ' Switches 35 and 36 map codes 0 to 2 to "MARK", "MINI" and "NOR".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MARK"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "MINI"
                        Case 2
                            DGVMem.Item(2, N - 1).Value = "NOR"
                    End Select
                    'ＮＣオート 47 MAIN/SUB 
                Case 47
                    ' Switch 47 maps 0 to "MAIN" and 1 to "SUB".
                    Select Case Value
                        Case 0
                            DGVMem.Item(2, N - 1).Value = "MAIN"
                        Case 1
                            DGVMem.Item(2, N - 1).Value = "SUB"
                    End Select
                Case Else
                    ' Switches 21 to 24, 37 to 46, 48 and 49 end here and show their raw code.
                    DGVMem.Item(2, N - 1).Value = CStr(Value)
            End Select
        Next N

    End Sub

End Class
