' Builds the command strings for the stage controller's axis operations: homing, logical-origin
' return, stop, relative and absolute moves, jog, speed setting, hold or free, and emergency stop.
' Each public method picks a command letter and passes it, with its arguments, to one of five
' private builders (Make_Cmd1 to Make_Cmd5). The builders differ only in the per-axis data they
' append: nothing, an integer, a +/- sign, three speed values, or a 1/0 flag. All five share the
' same Mode scheme (0 or 4 for all axes, 1 for listed axes, 2 for groups, 3 for axes in a block)
' and the MaxAxis limit of 8. Nothing is sent from here, and any invalid input yields an empty
' string, so callers must test for "" before using a result.
Partial Class TORVOVIA
    ''' <summary>
    ''' Builds a command with no per-axis data. Mode 0 and 4 give "Name:A", or "Name:B,n,A" when
    ''' Block is 1 to MaxAxis. Mode 1 gives "Name:D" plus each nonzero axis number. Mode 2 gives
    ''' "Name:S" plus each positive group number padded to five digits. Mode 3 gives "Name:B,block"
    ''' plus the nonzero axis numbers. Every rejection throws into the local Catch, so the only
    ''' failure signal is an empty return.
    ''' </summary>
    Private Function Make_Cmd1(ByVal CmdName As String, _
                               ByVal Mode As Integer, _
                               Optional ByRef Axis() As Integer = Nothing, _
                               Optional ByVal Block As Integer = 0) As String
        Dim Memory As String = ""
        Dim Count, Items As Integer
        Dim Sign As String
        Try
            ' An empty or missing command name is refused first, so a result never begins with a
            ' bare colon.
            If CmdName Is Nothing OrElse CmdName = "" Then Throw New System.Exception
            '軸, グループまたはブロックが0のとき, ALL選択
            If Mode = 0 Or Mode = 4 Then
                ' Block 0 selects every axis, while a nonzero Block limits the all-axes command to
                ' that block; for example, Block 2 with "H" gives "H:B,2,A".
                If Block = 0 Then
                    Sign = ":A"
                Else
                    ' Here Block must be 1 to MaxAxis (8), which is narrower than the 1 to 99
                    ' accepted in Mode 3.
                    If Block < 1 Or Block > MaxAxis Then Throw New System.Exception
                    Sign = ":B," & Block.ToString & ",A"
                End If
                Memory = CmdName & Sign
                '同時複数指定
            ElseIf Mode = 1 Then
                Memory = CmdName & ":D"
                ' Listed-axes mode requires an Axis array with at least one entry.
                If Axis Is Nothing Then Throw New System.Exception
                Items = Axis.Length
                If Items < 1 Then Throw New System.Exception
                ' Entries beyond the first MaxAxis (8) are dropped rather than rejected.
                If Items > MaxAxis Then Items = MaxAxis
                For Count = 0 To Items - 1
                    ' Each axis number must be 0 to 99, and zero entries are skipped, so {1, 0, 3}
                    ' with "H" yields "H:D,1,3". If every entry is 0, the result is just "H:D" and
                    ' it is still returned.
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        Memory &= "," & Axis(Count).ToString
                    End If
                Next
                'グループ
            ElseIf Mode = 2 Then
                Memory = CmdName & ":S"
                If Axis Is Nothing Then Throw New System.Exception
                Items = Axis.Length
                If Items < 1 Then Throw New System.Exception
                If Items > MaxAxis Then Items = MaxAxis
                For Count = 0 To Items - 1
                    ' Group numbers are written as five digits, so 12 becomes "00012"; entries of
                    ' 0 or below are skipped without error.
                    If Axis(Count) > 0 Then
                        Memory &= "," & Axis(Count).ToString("D5")
                    End If
                Next
                'ブロック
            ElseIf Mode = 3 Then
                Memory = CmdName & ":B"
                ' Block mode takes a Block of 1 to 99 (0 and values above 99 are refused) and then
                ' applies the Mode 1 axis rules; for example, Block 5 with Axis {2, 4} gives
                ' "H:B,5,2,4".
                If Block = 0 Or Block > 99 Then Throw New System.Exception
                Memory &= "," & Block.ToString
                If Axis Is Nothing Then Throw New System.Exception
                Items = Axis.Length
                If Items < 1 Then Throw New System.Exception
                If Items > MaxAxis Then Items = MaxAxis
                For Count = 0 To Items - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        Memory &= "," & Axis(Count).ToString
                    End If
                Next
            Else
                ' Any Mode other than 0 to 4 ends here and so returns an empty string.
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            ' The catch also absorbs runtime errors such as indexing past an array, and any partly
            ' built text is discarded.
            Return ""
        End Try
        Return Memory
    End Function
    'ステージに原点復帰を行わせるコマンドを作成した文字列を返します。
Public Function ReturnOrigin(ByVal Mode As Integer, _
                       Optional ByRef Axis() As Integer = Nothing, _
                       Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 uses the first Axis entry as the block number and then takes Make_Cmd1's Mode 0
        ' path. So Axis {3} gives "H:B,3,A" and Axis {0} gives "H:A". A missing or empty Axis
        ' makes this line throw, and the Catch turns that into an empty string.
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd1("H", Mode, Axis, Block)
        ' Make_Cmd1 reports failure only as "", so that empty string is passed straight on to the
        ' caller.
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function
    'ステージを論理原点へ移動させるコマンドを作成した文字列を返します。
Public Function ReturnLogicalOrigin(ByVal Mode As Integer, _
                              Optional ByRef Axis() As Integer = Nothing, _
                              Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 is handled as in ReturnOrigin, here with the command letter R.
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd1("R", Mode, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function
    'ステージに動作の停止を行わせるコマンドを作成した文字列を返します。
Public Function StopStage(ByVal Mode As Integer, _
                   Optional ByRef Axis() As Integer = Nothing, _
                   Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 is handled as in ReturnOrigin, here with the command letter L; StopStageEmergency
        ' gives an argument-free stop of all axes.
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd1("L", Mode, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function

    ''' <summary>
    ''' Builds a command that pairs each axis with the integer from Value at the same index. Mode 0
    ''' and 4 send only Value(0) to all axes, for example "A:A,500". Modes 1 to 3 walk the Axis
    ''' array and write "axis,value" pairs, skipping unused axes together with their values. Value
    ''' must be at least as long as the part of Axis that is read.
    ''' </summary>
    Private Function Make_Cmd2(ByVal CmdName As String, _
                               ByVal Mode As Integer, _
                               ByRef Value() As Integer, _
                               Optional ByRef Axis() As Integer = Nothing, _
                               Optional ByVal Block As Integer = 0) As String
        Dim Memory As String = ""
        Dim Count, Items1, Items2 As Integer
        Try
            '軸 or グループ or ブロックが0のとき, Valueの先頭を使用
            If Mode = 0 Or Mode = 4 Then
                ' The all-axes form needs only one value, and any further Value entries are
                ' ignored.
                If Value Is Nothing OrElse Value.Length < 1 Then Throw New System.Exception
                If Block = 0 Then
                    Memory = CmdName & ":A," & Value(0).ToString
                Else
                    If Block < 1 Or Block > MaxAxis Then Throw New System.Exception
                    Memory = CmdName & ":B," & Block.ToString & ",A," & Value(0).ToString
                End If
            ElseIf Mode = 1 Then
                Memory = CmdName & ":D"
                If Axis Is Nothing Then Throw New System.Exception
                If Value Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Value.Length
                If Items1 < 1 Then Throw New System.Exception
                ' The cap is applied before the length comparison, so Value needs only MaxAxis
                ' entries even when Axis is longer.
                If Items1 > MaxAxis Then Items1 = MaxAxis
                ' Pairing is by position, so Value must also cover skipped zero entries; for
                ' example, Axis {1, 0, 2} with Value {100, 999, -50} gives "A:D,1,100,2,-50".
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        Memory &= "," & Axis(Count).ToString _
                                & "," & Value(Count).ToString
                    End If
                Next
            ElseIf Mode = 2 Then
                Memory = CmdName & ":S"
                If Axis Is Nothing Then Throw New System.Exception
                If Value Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Value.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    ' Groups are padded to five digits, so group 7 with value 100 appends
                    ' ",00007,100".
                    If Axis(Count) > 0 Then
                        Memory &= "," & Axis(Count).ToString("D5") _
                                & "," & Value(Count).ToString
                    End If
                Next
            ElseIf Mode = 3 Then
                Memory = CmdName & ":B"
                ' The block number (1 to 99) is written before the pairs; Block 2, Axis {1} and
                ' Value {10} give ",2,1,10" after the "B" prefix.
                If Block = 0 Or Block > 99 Then Throw New System.Exception
                Memory &= "," & Block.ToString
                If Axis Is Nothing Then Throw New System.Exception
                If Value Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Value.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        Memory &= "," & Axis(Count).ToString _
                                & "," & Value(Count).ToString
                    End If
                Next
            Else
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    'ステージの指定する軸を相対位置へ移動させるコマンドを作成した文字列を返します。
Public Function MoveRelativity(ByVal Mode As Integer, _
                         ByRef Value() As Integer, _
                         Optional ByRef Axis() As Integer = Nothing, _
                         Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 takes the block from Axis(0), as in ReturnOrigin, and only the first entry of
        ' Value is used.
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd2("M", Mode, Value, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function
''' <summary>
''' Works as MoveRelativity but emits the command name MP; all argument rules come from Make_Cmd2.
''' </summary>
Public Function MoveRelativity_P(ByVal Mode As Integer, _
                           ByRef Value() As Integer, _
                           Optional ByRef Axis() As Integer = Nothing, _
                           Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd2("MP", Mode, Value, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function
    'ステージの指定する軸を絶対位置へ移動させるコマンドを作成した文字列を返します。
Public Function MoveAbsolutely(ByVal Mode As Integer, _
                         ByRef Value() As Integer, _
                         Optional ByRef Axis() As Integer = Nothing, _
                         Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 selects the block as in MoveRelativity, here with the command letter A.
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd2("A", Mode, Value, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function
''' <summary>
''' Variant of MoveAbsolutely that emits the command name AP and handles its arguments identically.
''' </summary>
Public Function MoveAbsolutely_P(ByVal Mode As Integer, _
                           ByRef Value() As Integer, _
                           Optional ByRef Axis() As Integer = Nothing, _
                           Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd2("AP", Mode, Value, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function

    ''' <summary>
    ''' Builds a command that gives each axis a direction sign, "+" for True and "-" for False. The
    ''' Mode rules match Make_Cmd2, with Dir in place of Value and paired with Axis by index; for
    ''' example, Mode 1 with Axis {1, 3} and Dir {True, False} gives "J:D,1,+,3,-".
    ''' </summary>
    Private Function Make_Cmd3(ByVal CmdName As String, _
                               ByVal Mode As Integer, _
                               ByRef Dir() As Boolean, _
                               Optional ByRef Axis() As Integer = Nothing, _
                               Optional ByVal Block As Integer = 0) As String
        Dim Memory As String = ""
        Dim Count, Items1, Items2 As Integer
        Dim Sign As String = ""
        Try
            If Mode = 0 Or Mode = 4 Then
                If Dir Is Nothing OrElse Dir.Length < 1 Then Throw New System.Exception
                ' Only Dir(0) matters in the all-axes form, so every selected axis moves the same
                ' way.
                If Dir(0) = True Then
                    Sign = "+"
                Else
                    Sign = "-"
                End If
                If Block = 0 Then
                    Memory = CmdName & ":A," & Sign
                Else
                    If Block < 1 Or Block > MaxAxis Then Throw New System.Exception
                    Memory = CmdName & ":B," & Block.ToString & ",A," & Sign
                End If
            ElseIf Mode = 1 Then
                Memory = CmdName & ":D"
                If Axis Is Nothing Then Throw New System.Exception
                If Dir Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Dir.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                ' Dir must be at least as long as the capped Axis count, because a sign is looked
                ' up for each index that is read.
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        If Dir(Count) = True Then
                            Sign = "+"
                        Else
                            Sign = "-"
                        End If
                        Memory &= "," & Axis(Count).ToString & "," & Sign
                    End If
                Next
            ElseIf Mode = 2 Then
                Memory = CmdName & ":S"
                If Axis Is Nothing Then Throw New System.Exception
                If Dir Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Dir.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) > 0 Then
                        If Dir(Count) = True Then
                            Sign = "+"
                        Else
                            Sign = "-"
                        End If
                        ' The group form pads the group number, so group 4 with a forward
                        ' direction appends ",00004,+".
                        Memory &= "," & Axis(Count).ToString("D5") & "," & Sign
                    End If
                Next
            ElseIf Mode = 3 Then
                Memory = CmdName & ":B"
                ' A block number of 1 to 99 comes before the axis and sign pairs.
                If Block = 0 Or Block > 99 Then Throw New System.Exception
                Memory &= "," & Block.ToString
                If Axis Is Nothing Then Throw New System.Exception
                If Dir Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Dir.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        If Dir(Count) = True Then
                            Sign = "+"
                        Else
                            Sign = "-"
                        End If
                        Memory &= "," & Axis(Count).ToString & "," & Sign
                    End If
                Next
            Else
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    'ステージの指定する軸をジョグ運転させるコマンドを作成した文字列を返します。
Public Function Jog(ByVal Mode As Integer, _
              ByRef Dir() As Boolean, _
              Optional ByRef Axis() As Integer = Nothing, _
              Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 reads the block from Axis(0) and uses only Dir(0); for example, Axis {2} with Dir
        ' {False} gives "J:B,2,A,-".
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd3("J", Mode, Dir, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function

    ''' <summary>
    ''' Builds a command that carries three integers per axis from one row of the two-dimensional
    ''' Speed array. Row i supplies Speed(i, 0), Speed(i, 1) and Speed(i, 2) for Axis(i), and any
    ''' extra columns are ignored. The Mode handling matches the other builders; for example, Mode 1
    ''' with Axis {2} and Speed {{100, 1000, 50}} gives "D:D,2,100,1000,50".
    ''' </summary>
    Private Function Make_Cmd4(ByVal CmdName As String, _
                               ByVal Mode As Integer, _
                               ByRef Speed(,) As Integer, _
                               Optional ByRef Axis() As Integer = Nothing, _
                               Optional ByVal Block As Integer = 0) As String
        Dim Memory As String = ""
        Dim Count, Items1, Items2 As Integer
        Try
            If Mode = 0 Or Mode = 4 Then
                ' The all-axes form needs only the first row and sends it unchanged to every
                ' selected axis.
                If Speed Is Nothing OrElse Speed.GetLength(0) < 1 OrElse Speed.GetLength(1) < 3 Then Throw New System.Exception
                If Block = 0 Then
                    Memory = CmdName & ":A," & Speed(0, 0).ToString & "," & Speed(0, 1).ToString & "," & Speed(0, 2).ToString
                Else
                    If Block < 1 Or Block > MaxAxis Then Throw New System.Exception
                    Memory = CmdName & ":B," & Block.ToString & ",A," & Speed(0, 0).ToString & "," & Speed(0, 1).ToString & "," & Speed(0, 2).ToString
                End If
            ElseIf Mode = 1 Then
                Memory = CmdName & ":D"
                If Axis Is Nothing Then Throw New System.Exception
                If Speed Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Speed.GetLength(0)
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                ' Rows are matched to Axis by index, so a row must exist for every Axis entry that
                ' is read, zero entries included.
                If Items2 < Items1 Then Throw New System.Exception
                ' The column count is checked after the row count, and a shortfall in either gives
                ' an empty result.
                If Speed.GetLength(1) < 3 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        Memory &= "," & Axis(Count).ToString _
                                & "," & Speed(Count, 0).ToString _
                                & "," & Speed(Count, 1).ToString _
                                & "," & Speed(Count, 2).ToString
                    End If
                Next
            ElseIf Mode = 2 Then
                Memory = CmdName & ":S"
                If Axis Is Nothing Then Throw New System.Exception
                If Speed Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Speed.GetLength(0)
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                If Speed.GetLength(1) < 3 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) > 0 Then
                        ' Group numbers are padded to five digits before their three speed values.
                        Memory &= "," & Axis(Count).ToString("D5") _
                                & "," & Speed(Count, 0).ToString _
                                & "," & Speed(Count, 1).ToString _
                                & "," & Speed(Count, 2).ToString
                    End If
                Next
            ElseIf Mode = 3 Then
                Memory = CmdName & ":B"
                If Block = 0 Or Block > 99 Then Throw New System.Exception
                Memory &= "," & Block.ToString
                If Axis Is Nothing Then Throw New System.Exception
                If Speed Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Speed.GetLength(0)
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                If Speed.GetLength(1) < 3 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        Memory &= "," & Axis(Count).ToString _
                                & "," & Speed(Count, 0).ToString _
                                & "," & Speed(Count, 1).ToString _
                                & "," & Speed(Count, 2).ToString
                    End If
                Next
            Else
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    'ステージの指定する軸の速度を設定するコマンドを作成した文字列を返します。
    Public Function SetSpeed(ByVal Mode As Integer, _
                       ByRef Speed(,) As Integer, _
                       Optional ByRef Axis() As Integer = Nothing, _
                       Optional ByVal Block As Integer = 0) As String
        Dim Temp As String = ""
        Try
            ' Mode 4 reads the block from Axis(0) and sends only Speed's first row.
            If Mode = 4 Then Block = Axis(0)
            Temp = Make_Cmd4("D", Mode, Speed, Axis, Block)
            If Temp = "" Then Throw New System.Exception
        Catch ex As System.Exception
            Return ""
        End Try
        Return Temp
    End Function

    ''' <summary>
    ''' Builds a command that carries a flag per axis, 1 for True in Hold and 0 for False. The Mode
    ''' rules and index pairing match Make_Cmd3; for example, Mode 1 with Axis {1, 2} and Hold
    ''' {True, False} gives "C:D,1,1,2,0".
    ''' </summary>
    Private Function Make_Cmd5(ByVal CmdName As String, _
                               ByVal Mode As Integer, _
                               ByRef Hold() As Boolean, _
                               Optional ByRef Axis() As Integer = Nothing, _
                               Optional ByVal Block As Integer = 0) As String
        Dim Memory As String = ""
        Dim Count, Items1, Items2 As Integer
        Dim Sign As String = ""
        Try
            If Mode = 0 Or Mode = 4 Then
                If Hold Is Nothing OrElse Hold.Length < 1 Then Throw New System.Exception
                ' The all-axes form uses only Hold(0), so Hold {False} with Block 0 gives "C:A,0".
                If Hold(0) = True Then Sign = "1" Else Sign = "0"
                If Block = 0 Then
                    Memory = CmdName & ":A," & Sign
                Else
                    If Block < 1 Or Block > MaxAxis Then Throw New System.Exception
                    Memory = CmdName & ":B," & Block.ToString & ",A," & Sign
                End If
            ElseIf Mode = 1 Then
                Memory = CmdName & ":D"
                If Axis Is Nothing Then Throw New System.Exception
                If Hold Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Hold.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        If Hold(Count) = True Then Sign = "1" Else Sign = "0"
                        Memory &= "," & Axis(Count).ToString & "," & Sign
                    End If
                Next
            ElseIf Mode = 2 Then
                Memory = CmdName & ":S"
                If Axis Is Nothing Then Throw New System.Exception
                If Hold Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Hold.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) > 0 Then
                        If Hold(Count) = True Then Sign = "1" Else Sign = "0"
                        ' Group numbers are padded to five digits, as in the other builders.
                        Memory &= "," & Axis(Count).ToString("D5") & "," & Sign
                    End If
                Next
            ElseIf Mode = 3 Then
                Memory = CmdName & ":B"
                If Block = 0 Or Block > 99 Then Throw New System.Exception
                Memory &= "," & Block.ToString
                If Axis Is Nothing Then Throw New System.Exception
                If Hold Is Nothing Then Throw New System.Exception
                Items1 = Axis.Length
                Items2 = Hold.Length
                If Items1 < 1 Then Throw New System.Exception
                If Items1 > MaxAxis Then Items1 = MaxAxis
                If Items2 < Items1 Then Throw New System.Exception
                For Count = 0 To Items1 - 1
                    If Axis(Count) < 0 Or Axis(Count) > 99 Then Throw New System.Exception
                    If Axis(Count) <> 0 Then
                        If Hold(Count) = True Then Sign = "1" Else Sign = "0"
                        Memory &= "," & Axis(Count).ToString & "," & Sign
                    End If
                Next
            Else
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    'ステージの指定する軸を開放またはホールド状態にするコマンドを作成した文字列を返します。
Public Function FreeHold(ByVal Mode As Integer, _
                   ByRef Hold() As Boolean, _
                   Optional ByRef Axis() As Integer = Nothing, _
                   Optional ByVal Block As Integer = 0) As String
    Dim Temp As String = ""
    Try
        ' Mode 4 takes the block from Axis(0) and uses only Hold(0).
        If Mode = 4 Then Block = Axis(0)
        Temp = Make_Cmd5("C", Mode, Hold, Axis, Block)
        If Temp = "" Then Throw New System.Exception
    Catch ex As System.Exception
        Return ""
    End Try
    Return Temp
End Function
    'ステージに緊急停止を行わせるコマンドの文字列を返します。
Public Function StopStageEmergency() As String
    ' This is a fixed string with no arguments and no failure case, so it never returns empty.
    Return "LE:A"
End Function
End Class
