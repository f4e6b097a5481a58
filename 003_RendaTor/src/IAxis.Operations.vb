' Drives motion axes through IOobj by writing command strings built by Command and parsing
' comma-separated replies. Each public motion or setting operation first takes the Acc_Flg busy
' flag through Check_2Acc. It then resolves which axes and values to send with a Make_Pra helper:
' a single axis when DevNumber is not 0, otherwise the m_Dev list or all axes. It writes the
' command and checks the acknowledgement with Check_OKNG or Check_OKNG2; motions then wait in
' Wait_Ready and refresh the CurPos and Limit labels in EndProc. Each command write is followed by
' a 50 ms sleep, and Application.DoEvents runs inside the read and wait loops, so UI events can
' re-enter this class mid-operation; guarded operations refuse them, while the two stop methods
' signal Wait_Ready through WR_Move_Stp instead.
Imports System.Threading

Partial Public Class IAxis

    ''' <summary>
    ''' Reads Num replies, one SGIORead2 call per axis. Returns 1 when field 2 of every reply is R
    ''' in any case and 0 when at least one is not. Returns -1 when Num is outside 1..Dev_Max or any
    ''' read fails, is empty or has fewer than three fields. Example: Num 3 with field 2 values R,
    ''' B, r gives Rcnt 2, result 0 and Value R,B,r.
    ''' </summary>
    Private Function Check_RB(ByVal Num As Integer, Optional ByRef Value As String = Nothing) As Integer
        Dim tempStr As String = ""
        Dim ret As Integer = 0
        Dim Rcnt As Integer = 0
        Dim i As Integer
        Try
            If Num < 1 OrElse Num > Dev_Max Then
                Throw New System.Exception                          'Error Handler
            End If

            For i = 1 To Num
                Dim readstr As String = ""
                If IOobj.SGIORead2(readstr, False) = False Then
                    Throw New System.Exception
                End If
                If readstr <> "" Then
                    readstr = readstr.TrimEnd
                    ' TrimEnd strips trailing whitespace such as CR/LF first so it does not stick
                    ' to the last field; field 2 is zero-based, the third item.
                    Dim RetBuf() As String = (readstr.Split(","))
                    If RetBuf.Length < 3 Then
                        Throw New System.Exception
                    End If
                    If UCase(RetBuf(2)) = "R" Then
                        Rcnt += 1
                    End If
                    tempStr &= RetBuf(2)
                    ' Commas go only between values: Num 3 gives a,b,c with none after the last,
                    ' and Num 1 gives the bare value.
                    If Num <> 1 Then
                        If i <> Num Then
                            tempStr &= ","
                        End If
                    End If
                Else
                    Throw New System.Exception
                End If
                ' The pause and DoEvents follow each reply, so reading N axes takes at least N
                ' times 50 ms and UI events, including WaitTimer ticks, are handled between reads.
                Thread.Sleep(50) '「いい加減」IOエラー防止
                Application.DoEvents()
            Next
        Catch ex As Exception
            ' On any failure the assignment to Value below is skipped, so the caller's string
            ' keeps its previous content.
            Return (-1)
        End Try
        ' Value is written only when the caller passed a string, even an empty one; leaving the
        ' optional argument out keeps it Nothing and skips the copy.
        If Value IsNot Nothing Then Value = tempStr
        ' After a completed For loop i equals Num + 1, so this test holds exactly when Rcnt equals
        ' Num, that is when every reply counted.
        If i = Rcnt + 1 Then
            ret = 1
        Else
            ret = 0
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Reads Num replies the same way as Check_RB, but requires field 2 to be numeric. Returns
    ''' those fields joined by commas, for example 1200,-350 for two axes. Returns an empty string
    ''' when Num is outside 1..Dev_Max or any reply is missing, short or non-numeric, discarding
    ''' values already read.
    ''' </summary>
    Private Function Get_Position(ByVal Num As Integer) As String
        Dim tmpStr As String = ""
        Dim buf As String
        ' The function name serves as the return variable; it starts empty so an early exit still
        ' yields a string.
        [Get_Position] = ""
        Try
            If Num < 1 OrElse Num > Dev_Max Then
                Throw New System.Exception                      'Error Handler
            End If

            For i As Integer = 1 To Num
                buf = "" '##221024
                If IOobj.SGIORead2(buf, False) = False Then
                    Throw New System.Exception
                End If
                If buf <> "" Then
                    buf = buf.TrimEnd
                    Dim RetBuf() As String = (buf.Split(","))
                    If RetBuf.Length < 3 Then
                        Throw New System.Exception
                    End If
                    ' The text is only checked, not converted, and goes unchanged to the CurPos
                    ' labels through the callers.
                    If IsNumeric(RetBuf(2)) = False Then
                        Throw New System.Exception
                    End If
                    tmpStr &= RetBuf(2)
                    If Num <> 1 Then
                        If i <> Num Then
                            tmpStr &= ","
                        End If
                    End If
                Else
                    Throw New System.Exception
                End If
                Thread.Sleep(50) '「いい加減」IOエラー防止
                Application.DoEvents()
            Next
        Catch ex As Exception
            tmpStr = ""
            [Get_Position] = tmpStr    '戻り値 "" : エラー
            Exit Function
        End Try
        [Get_Position] = tmpStr                         '戻り値 = 取得位置パルス
    End Function

    ''' <summary>
    ''' Follows the reading and result rules of Check_RB with field 2 compared to OK instead of R.
    ''' Returns 1 when all Num replies say OK in any case, 0 when some do not, and -1 on a bad Num
    ''' or a failed, empty or short reply. Used where one separate reply per addressed axis is
    ''' expected.
    ''' </summary>
    Private Function Check_OKNG(ByVal Num As Integer, Optional ByRef Value As String = Nothing) As Integer
        Dim tempStr As String = ""
        Dim ret As Integer = 0
        Dim Rcnt As Integer = 0
        Dim i As Integer
        Try
            If Num < 1 OrElse Num > Dev_Max Then
                Throw New System.Exception
            End If

            For i = 1 To Num
                Dim readstr As String = ""
                If IOobj.SGIORead2(readstr, False) = False Then
                    Throw New System.Exception
                End If
                If readstr <> "" Then
                    readstr = readstr.TrimEnd
                    Dim RetBuf() As String = (readstr.Split(","))
                    If RetBuf.Length < 3 Then
                        Throw New System.Exception
                    End If
                    If UCase(RetBuf(2)) = "OK" Then
                        Rcnt += 1
                    End If
                    tempStr &= RetBuf(2)
                    If Num <> 1 Then
                        If i <> Num Then
                            tempStr &= ","
                        End If
                    End If
                Else
                    Throw New System.Exception
                End If
                Thread.Sleep(50) '「いい加減」IOエラー防止
                Application.DoEvents()
            Next
        Catch ex As Exception
            Return (-1)
        End Try
        If Value IsNot Nothing Then Value = tempStr
        ' As in Check_RB, i is Num + 1 here; for example Num 2 with replies OK and NG gives Rcnt 1
        ' and i 3, so the result is 0.
        If i = Rcnt + 1 Then
            ret = 1
        Else
            ret = 0
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Reads a single reply covering Num axes and judges only its last comma field: 1 when it is OK
    ''' in any case, 0 otherwise. Returns -1 when Num is outside 1..Dev_Max, the read fails, the
    ''' reply is empty or it has fewer than Num + 1 fields. Example: Num 2 with reply 1,2,OK has
    ''' three fields, passes and returns 1; reply 1,OK has two and returns -1.
    ''' </summary>
    Private Function Check_OKNG2(ByVal Num As Integer) As Integer
        Dim ret As Integer = 0
        Try
            If Num < 1 OrElse Num > Dev_Max Then
                Throw New System.Exception
            End If
            Dim strBuf As String = ""
            If IOobj.SGIORead2(strBuf, False) = False Then
                Throw New System.Exception
            End If
            If strBuf <> "" Then
                strBuf = strBuf.TrimEnd
                Dim RetBuf() As String = (strBuf.Split(","))
                If RetBuf.Length < Num + 1 Then
                    Throw New System.Exception
                End If
                If UCase(RetBuf((RetBuf.Length - 1))) = "OK" Then
                    ret = 1
                Else
                    ret = 0
                End If
            Else
                Throw New System.Exception
            End If
            ' The sleep and DoEvents follow only a reply that parsed; every failure returns at
            ' once through the Catch.
            Thread.Sleep(50) '「いい加減」IOエラー防止
            Application.DoEvents()
        Catch ex As Exception
            Return (-1)
        End Try
        Return ret
    End Function

    ' 軸動作後、軸が動作可能になるまで待つ
    Public Function Wait_Ready() As Boolean
        ' Returns True once a status pass finds every reply at R. Returns False on any I/O or
        ' parse error, on a failed emergency stop, or when IOobj.TimeOut is nonzero and
        ' WaitSeconds reaches it. Each pass sends StatusQ and reads positions into CurPos, then
        ' sends Status3 and checks readiness with Check_RB, so the labels track the axes while
        ' waiting.
        Dim Cmd_buf As String           ' ## タクト改善
        Dim RetNum As Integer           ' ## タクト改善

        Dim varr() As String
        Try
            ' While WR_Doing is True, StopStage and StopStageEmergency, reached through DoEvents
            ' during this loop, only set WR_Move_Stp. WaitSeconds restarts at 0 and gains 1 per
            ' timer Tick, one per second with the 1000 ms interval, so the timeout counts from
            ' here.
            WR_Doing = True         '####260620
            WaitSeconds = 0
            WaitTimer.Enabled = True
            Dim loopcnt As Integer
            Dim Axes As Integer
            ' DevNumber 0 reads Dev_Num replies per status query and any other value reads one; an
            ' m_Dev list does not change this count.
            If (DevNumber = 0) Then
                Axes = Dev_Num
            Else
                Axes = 1
            End If

            While (True)
                Application.DoEvents()
                ' WR_Move_Stp is not cleared inside the loop. While it stays set, the emergency
                ' stop is written again on every pass, each time needing OK from all Dev_Num axes,
                ' until the axes report ready or a step fails.
                If WR_Move_Stp = True Then '####260620
                    Cmd_buf = Command.StopStageEmergency()              '####2006202
                    If IOobj.SGIOWrite2(Cmd_buf) = False Then
                        Throw New System.Exception
                    End If
                    Thread.Sleep(50) '「いい加減」IOエラー防止
                    Cmd_buf = ""
                    RetNum = Check_OKNG(Dev_Num, Cmd_buf)
                    If RetNum <> 1 Then
                        Throw New System.Exception
                    End If
                End If
                ' Clearing the input buffer before each query keeps earlier replies from being
                ' parsed as answers to this one.
                IOobj.InBufClear()
                Cmd_buf = Command.StatusQ(DevNumber)                '####2006202
                If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                    Throw New System.Exception
                End If
                If IOobj.SGIOWrite2(Cmd_buf) = False Then
                    Throw New System.Exception
                End If
                Thread.Sleep(50) '「いい加減」IOエラー防止
                Cmd_buf = ""
                Cmd_buf = Get_Position(Axes)
                ' With all axes selected, the joined positions are split back into CurPos(0) to
                ' CurPos(Dev_Num - 1). An empty Get_Position result splits into one empty field,
                ' so with Dev_Num above 1 the indexing throws and the wait ends with False. A
                ' single axis n is shown in CurPos(n - 1).
                If DevNumber = 0 Then
                    varr = Cmd_buf.Split(",")
                    For loopcnt = 0 To Dev_Num - 1
                        CurPos(loopcnt).Text = varr(loopcnt)
                        CurPos(loopcnt).Refresh()
                    Next
                Else
                    CurPos(DevNumber - 1).Text = Cmd_buf
                    CurPos(DevNumber - 1).Refresh()
                End If

                Application.DoEvents()
                IOobj.InBufClear()
                Cmd_buf = Command.Status3(DevNumber)               '####260620
                If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                    Throw New System.Exception
                End If
                If IOobj.SGIOWrite2(Cmd_buf) = False Then
                    Throw New System.Exception
                End If
                Thread.Sleep(50) '「いい加減」IOエラー防止

                Cmd_buf = ""
                RetNum = 0
                ' Check_RB gives -1 for a read or parse error, which ends the wait, and 0 while
                ' some axis is not yet at R.
                RetNum = Check_RB(Axes, Cmd_buf)
                If RetNum < 0 Then
                    Throw New System.Exception
                End If
                If RetNum <> 1 Then
                    ' TimeOut 0 sets no limit, so the loop runs until the axes are ready or a step
                    ' fails. Example: with TimeOut 5 the first not-ready pass after the fifth Tick
                    ' fails. The message language follows Language: True shows Japanese text,
                    ' otherwise English.
                    If (IOobj.TimeOut <> 0) AndAlso (WaitSeconds >= IOobj.TimeOut) Then
                        If Language = True Then
                            MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                        Else
                            MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
                        End If
                        Throw New System.Exception
                    End If
                    ' GoTo Here jumps to the end of the While body to start the next pass; Exit
                    ' While is reached only when Check_RB returned 1.
                    GoTo Here
                End If
                Exit While
Here:
            End While
        Catch ex As Exception
            Return (False)                                      'Error Handler
        Finally
            WR_Doing = False            '####260620
            WR_Move_Stp = False         '####260620
            WaitTimer.Enabled = False
        End Try
        Return (True)                                       'Return True
    End Function

    ' 軸の OFFLINE REMOTE のI/O処理。起動時及び軸動作直後に実行
    Public Function EndProc(Optional ByVal SpdFlg As Boolean = False) As Boolean
        ' Refreshes the CurPos labels from one StatusQ query, optionally restores the speed from
        ' tSpeed, then refreshes the Limit labels with GetLimit. Returns False at the first failed
        ' step, leaving the later steps undone. It does not take Acc_Flg itself; the motion
        ' operations call it at the end while they still hold the flag.
        Dim varr() As String                                    '###200720
        Dim loopcnt As Integer                                  '###200720
        Dim cBlock As Integer = 0
        Dim Axes As Integer
        Dim Cmd_buf As String
        Try
            If (DevNumber = 0) Then
                Axes = Dev_Num
            Else
                Axes = 1
            End If
            IOobj.InBufClear()
            '########################ステータスをクリアーする。#####################
            Cmd_buf = Command.StatusQ(DevNumber)                '#061020
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            ' Positions are handled as in Wait_Ready: Dev_Num values split into labels when
            ' DevNumber is 0, one value into CurPos(DevNumber - 1) otherwise.
            Cmd_buf = Get_Position(Axes)
            If DevNumber = 0 Then
                varr = Cmd_buf.Split(",")
                For loopcnt = 0 To Dev_Num - 1
                    CurPos(loopcnt).Text = varr(loopcnt)
                    CurPos(loopcnt).Refresh()
                Next
            Else
                CurPos(DevNumber - 1).Text = Cmd_buf
                CurPos(DevNumber - 1).Refresh()
            End If

            ' SetSpeed returns False at once while Acc_Flg is set, so the flag is dropped for the
            ' call. SetSpeed's Finally clears the flag again, and the next step sets it back so
            ' the caller still holds it. If SetSpeed fails, the flag stays False.
            If SpdFlg = True Then
                Acc_Flg = False                                 '#####200720
                '########## 軸の速度復帰。####################
                If SetSpeed(tSpeed(0), tSpeed(1), tSpeed(2)) = False Then
                    Throw New System.Exception
                End If
                Acc_Flg = True                                  '#####200720
            End If

            '################### Limit設定 ########## sub#210802
            If Limit Is Nothing = False Then
                Acc_Flg = False                                 ' GetLimit takes the busy flag itself
                ' Runs only when Limit labels were given. Each GetLimit call sets and then clears
                ' Acc_Flg, so the flag is False when this loop ends, before the caller's Finally.
                For loopcnt = 0 To Dev_Num - 1
                    ' cBlock becomes CtlBlock for CtlType 3 or 4 and keeps that value for the
                    ' remaining axes; for other types it stays 0. GetLimit receives CtlType as its
                    ' Mode and CtlNum(loopcnt) as the axis.
                    If (CtlType = 3) OrElse (CtlType = 4) Then
                        cBlock = CtlBlock
                    End If
                    Cmd_buf = GetLimit(CtlType, CtlNum(loopcnt), cBlock)
                    ' A failed GetLimit returns an empty string, so that label shows only the
                    ' Limit prefix and the loop moves on to the next axis.
                    Limit(loopcnt).Text = "Limit：" & Cmd_buf
                Next
            End If
        Catch ex As System.Exception
            Return (False)                   '## ｴﾗｰﾊﾝﾄﾞﾗ
        End Try
        Return (True)                   '### Retern値
    End Function

    ' 軸の緊急停止
    Public Function StopStageEmergency() As Boolean
        ' Sends the emergency stop at once, except while Wait_Ready runs. In that case it only
        ' sets WR_Move_Stp and returns True; Wait_Ready then sends the stop on its next pass and
        ' keeps waiting for the axes.
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        Dim RetNum As Integer
        ' A stop runs even while another operation holds the guard. It takes the guard only when
        ' it is free and releases only a guard it took; one held by another operation stays set.
        Dim Owned As Boolean = Check_2Acc()
        Try
            ' The Finally still runs on this early return, so Acc_Flg is restored according to
            ' Owned here as well.
            If WR_Doing = True Then '####260620
                WR_Move_Stp = True
                Return (True)
            End If
            Cmd_buf = Command.StopStageEmergency()      '#200722
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            ' Make_Pra0 is used here only to learn CmdCnt, the axis count the reply must cover for
            ' Check_OKNG2; Mode and tDev are not sent with this command.
            If Make_Pra0(Mode, tDev, CmdCnt) = False Then   '######200722
                Throw New System.Exception
            End If

            Cmd_buf = ""
            RetNum = Check_OKNG2(CmdCnt)
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = Not Owned                             '## 20220810
        End Try
        Return (True)
    End Function

    ' OFFSET(1)とDEV_NUM(2)を作り、初期動作に掛けるファンクション
    Private Function Make_Pra0(ByRef Mode As Integer, ByRef tDev() As Integer, ByRef CmdCnt As Integer) As Boolean
        ' Picks what a command addresses. DevNumber other than 0 gives Mode 1, tDev {DevNumber}
        ' and CmdCnt 1. DevNumber 0 with no m_Dev gives Mode 0, tDev Nothing and CmdCnt Dev_Num.
        ' DevNumber 0 with an m_Dev list gives Mode ModeType, tDev m_Dev and CmdCnt equal to its
        ' length. Example: m_Dev {1, 3} and ModeType 2 give Mode 2, tDev {1, 3} and CmdCnt 2.
        Dim tempCnt As Integer
        Try
            If DevNumber = 0 Then              '###200720
                If m_Dev Is Nothing = True Then
                    Mode = 0
                    tDev = Nothing
                    CmdCnt = Dev_Num
                Else
                    Mode = ModeType                                 '### 20200720
                    tempCnt = m_Dev.Length
                    ReDim tDev(tempCnt - 1)
                    ' The ReDim is replaced at once by this assignment, so tDev refers to the
                    ' m_Dev array itself rather than a copy.
                    tDev = m_Dev
                    CmdCnt = tempCnt
                End If
            Else                                                    '### 20200720
                ' DevNumber starts at -1, which also takes this branch and gives tDev {-1}.
                Mode = 1
                ReDim tDev(0)
                tDev(0) = DevNumber
                CmdCnt = 1
            End If
        Catch ex As System.Exception                                 '## 20200720
            Return (False)                                          '## 20200720
        End Try
        Return (True)
    End Function

    '# 原点復帰　#
    Public Function ReturnOrigin() As Boolean
        ' Waits for the axes, sends ReturnOrigin, waits again and refreshes the labels through
        ' EndProc, returning False at the first failed step.
        Dim Cmd_buf As String = ""
        Dim tDev() As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        Dim cBlock As Integer = 0
        ' A refused Check_2Acc returns before the Try, so the Finally does not run and the flag
        ' held by the running operation stays set.
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            ' The command is sent only after the axes report ready.
            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            If Make_Pra0(Mode, tDev, CmdCnt) = False Then
                Throw New System.Exception
            End If

            ' Here Mode 3 and Mode 4 both carry CtlBlock; the other commands in this file pass it
            ' only for Mode 3 or pass 0.
            If (Mode = 3) OrElse (Mode = 4) Then
                cBlock = CtlBlock
            End If

            Cmd_buf = Command.ReturnOrigin(Mode, tDev, cBlock)      '#022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            ' Only an error result of -1 stops here; a reply whose last field is not OK still
            ' proceeds to the wait.
            If Check_OKNG2(CmdCnt) < 0 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止

            ' EndProc runs without SpdFlg here, so no speed is restored after this command.
            If EndProc() = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                         '## 20220810
        End Try
        Return (True)
    End Function

    '### 原点定義　####
    Public Function ResetPosition() As Boolean
        ' Waits for the axes, sends ReturnLogicalOrigin, expects a separate OK reply per axis and
        ' waits again. No EndProc follows, so CurPos keeps the last positions Wait_Ready read.
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        Dim RetNum As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            If Make_Pra0(Mode, tDev, CmdCnt) = False Then   '2211281058
                Throw New System.Exception
            End If

            ' CtlBlock is passed only for Mode 3; other modes send block 0.
            Cmd_buf = Command.ReturnLogicalOrigin(Mode, tDev, If(Mode = 3, CtlBlock, 0))
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            ' Check_OKNG reads CmdCnt separate replies and needs all of them OK, where most
            ' commands here read one combined reply through Check_OKNG2.
            RetNum = Check_OKNG(CmdCnt, Cmd_buf)
            If RetNum <> 1 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                     '## 20220810
        End Try
        Return (True)
    End Function

    ' 軸の動作停止をさせるファンクション 2023/06/20
    Public Function StopStage() As Boolean           '####2006201
        ' Stops the selected axes with Command.StopStage, waits in Wait_Ready and refreshes the
        ' labels. During another operation's Wait_Ready it only sets WR_Move_Stp, which makes that
        ' wait send the emergency stop command.
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        ' As in StopStageEmergency. EndProc below frees the guard for GetLimit, so a guard held
        ' by another operation is set again when this ends.
        Dim Owned As Boolean = Check_2Acc()
        Try
            If WR_Doing = True Then '####260620
                WR_Move_Stp = True
                Return (True)
            End If
            If Make_Pra0(Mode, tDev, CmdCnt) = False Then   '2211281058
                Throw New System.Exception
            End If

            Cmd_buf = Command.StopStage(Mode, tDev, If(Mode = 3, CtlBlock, 0))     ' block対応 22062 #####2006201
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            ' A reply whose last field is not OK makes this stop return False.
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If
            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止

            If EndProc() = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = Not Owned     '####2008101
        End Try
        Return (True)       '####20081
    End Function

    ' 単軸、複数指定用のコマンド実行用ファンクション
    Private Function Make_Pra1(ByRef Mode As Integer, ByRef tDev() As Integer, ByRef tPos() As Integer, ByRef CmdCnt As Integer) As Boolean
        ' Selects axes exactly as Make_Pra0. In the m_Dev branch it also sizes tPos to the list
        ' and fills it with 0, so m_Dev {2, 4} gives tPos {0, 0}. The other branches leave tPos as
        ' the caller made it.
        Dim tempCnt As Integer
        Try
            If DevNumber = 0 Then                  '###### 20200720
                If m_Dev Is Nothing = True Then            'デフォルト値はNothing(m_dev)
                    Mode = 0
                    tDev = Nothing              '### 20200702
                    CmdCnt = Dev_Num         '## 20220622
                Else
                    Mode = ModeType                                 '### 20200720
                    tempCnt = m_Dev.Length                          '### 20200720
                    ReDim tDev(tempCnt - 1)
                    tDev = m_Dev
                    ReDim tPos(tempCnt - 1)
                    For i As Integer = 0 To tempCnt - 1
                        tPos(i) = 0
                    Next
                    CmdCnt = tempCnt
                End If
            Else                                                    '## 20200720
                Mode = 1
                ReDim tDev(0)
                tDev(0) = DevNumber
                CmdCnt = 1
            End If
        Catch ex As System.Exception                                '## 20200720
            Return (False)                                          '## 20200720
        End Try
        Return (True)
    End Function

    '# 原点定義 #
    Public Function ReturnLogicalOrigin() As Boolean
        ' Moves the selected axes absolutely to position 0 through MoveAbsolutely, using the
        ' zero-filled tPos, then waits and refreshes the labels through EndProc. No Wait_Ready
        ' runs before the command is sent.
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        Dim tPos(0) As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            tPos(0) = 0
            If Make_Pra1(Mode, tDev, tPos, CmdCnt) = False Then      '## 20200720
                Throw New System.Exception
            End If

            Cmd_buf = Command.MoveAbsolutely(Mode, tPos, tDev, If(Mode = 3, CtlBlock, 0))
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止
            If EndProc() = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                         '## 20220810
        End Try
        Return (True)
    End Function

    ' 単軸、複数指定用のコマンド実行用ファンクション ' #022621
    Private Function Make_Pra2(ByRef Mode As Integer, ByRef tDev() As Integer, ByRef tDist() As Integer, ByRef CmdCnt As Integer) As Boolean   '## 20200720
        ' Selects axes exactly as Make_Pra0. In the m_Dev branch the caller's tDist is replaced by
        ' the m_Dist array itself, so the command carries whatever Dist holds and the caller's
        ' value is not used. The other branches leave tDist as the caller set it.
        Dim tempCnt As Integer

        Try
            If DevNumber = 0 Then        '###### 20200720
                If m_Dev Is Nothing = True Then 'デフォルト値はNothing
                    Mode = 0
                    tDev = Nothing              '### 20200702
                    CmdCnt = Dev_Num         '## 20220622
                Else
                    Mode = ModeType                                 '### 20200720
                    tempCnt = m_Dev.Length                          '### 20200720
                    ReDim tDev(tempCnt - 1)
                    tDev = m_Dev
                    ReDim tDist(tempCnt - 1)
                    tDist = m_Dist                                  '### 20200720
                    CmdCnt = tempCnt
                End If
            Else                                                    '## 20200720
                Mode = 1
                ReDim tDev(0)
                tDev(0) = DevNumber
                CmdCnt = 1
            End If
        Catch ex As System.Exception                                '## 20200720
            Return (False)                                          '## 20200720
        End Try
        Return (True)
    End Function

    '#### 相対移動　####
    Public Function Move(Optional ByVal Vdata As Integer = 0, Optional ByVal SpdFlg As Boolean = False) As Boolean '### 20200720
        ' Sends MoveRelativity, requires the single reply to end in OK, then waits and runs
        ' EndProc, which restores speed when SpdFlg is True. The block goes along only for Mode 3.
        Dim Cmd_buf As String = ""
        Dim tDev() As Integer
        Dim tDist(0) As Integer        '## 20200720
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try

            ' Vdata is stored even when DevNumber is 0, so an all-axes Mode 0 command carries
            ' Vdata; in the m_Dev branch Make_Pra2 replaces it with Dist.
            tDist(0) = Vdata                    '## 20200720
            If Make_Pra2(Mode, tDev, tDist, CmdCnt) = False Then    '## 20200720
                Throw New System.Exception
            End If

            Cmd_buf = Command.MoveRelativity(Mode, tDist, tDev, If(Mode = 3, CtlBlock, 0))     '## 20200720 #022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止

            If EndProc(SpdFlg) = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                                     '## 20220810
        End Try
        Return (True)
    End Function

    ' Pexによるパルスパターンの作成
    Public Function Move_P(Optional ByVal Vdata As Integer = 0) As Boolean                  ' #### 220622
        ' Follows the flow of Move, but builds the command with MoveRelativity_P, always passes
        ' block 0 and never restores speed in EndProc.
        Dim Cmd_buf As String = ""
        Dim tDev() As Integer
        Dim tDist(0) As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try

            ' Vdata is used only for a single axis; with DevNumber 0 and no m_Dev the one-element
            ' tDist stays {0}.
            If DevNumber <> 0 Then                           ' #022621
                tDist(0) = Vdata
            End If
            If Make_Pra2(Mode, tDev, tDist, CmdCnt) = False Then    ' #022621
                Throw New System.Exception
            End If

            Cmd_buf = Command.MoveRelativity_P(Mode, tDist, tDev, 0)   ' #022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止

            If EndProc() = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                         '## 20220810
        End Try
        Return (True)
    End Function


    ' #### 絶対移動　####
    Public Function MoveAbs(Optional ByVal Vdata As Integer = 0, Optional ByVal SpdFlg As Boolean = False) As Boolean     '### 20200720
        ' Absolute move with the same flow as Move. The target is Vdata for a single axis and
        ' Dist, through Make_Pra2, for an m_Dev list.
        Dim Cmd_buf As String = ""
        Dim tDev() As Integer
        Dim tPos(0) As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            ' With DevNumber 0 and no m_Dev, tPos stays {0}, so Vdata is not sent.
            If DevNumber <> 0 Then                              '## 20200720
                tPos(0) = Vdata
            End If
            If Make_Pra2(Mode, tDev, tPos, CmdCnt) = False Then         '## 20200720
                Throw New System.Exception
            End If

            Cmd_buf = Command.MoveAbsolutely(Mode, tPos, tDev, If(Mode = 3, CtlBlock, 0))          ' #022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止

            If EndProc(SpdFlg) = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                                     '## 20220810
        End Try
        Return (True)
    End Function


    '#### Pexによるパルスパターンの作成
    Public Function MoveAbs_P(Optional ByVal Vdata As Integer = 0) As Boolean               '#### 220622
        ' Follows the flow of MoveAbs, but the command comes from MoveAbsolutely_P with block 0
        ' and EndProc restores no speed.
        Dim Cmd_buf As String = ""
        Dim tDev() As Integer
        Dim tPos(0) As Integer
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            If DevNumber <> 0 Then                            ' #022621
                tPos(0) = Vdata
            End If
            If Make_Pra2(Mode, tDev, tPos, CmdCnt) = False Then      ' #022621
                Throw New System.Exception
            End If

            Cmd_buf = Command.MoveAbsolutely_P(Mode, tPos, tDev, 0)     '## 20200720
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If

            If Wait_Ready() = False Then
                Throw New System.Exception
            End If
            Thread.Sleep(50) '「いい加減」IOエラー防止

            If EndProc() = False Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                             '## 20220810
        End Try
        Return (True)
    End Function


    ' #### Jog駆動　方向あり####
    Private Function Make_Pra3(ByRef Mode As Integer, ByRef tDev() As Integer, ByRef tDir() As Boolean, ByRef CmdCnt As Integer) As Boolean         '## 20200720
        ' Selects axes exactly as Make_Pra0. In the m_Dev branch tDir becomes the m_Dir array
        ' itself; otherwise the caller's one-element array is kept.
        Dim tempCnt As Integer
        Try
            If DevNumber = 0 Then               ' 全軸選択 AllAxis = Axis_All
                If m_Dev Is Nothing = True Then
                    Mode = 0
                    tDev = Nothing
                    CmdCnt = Dev_Num
                Else
                    Mode = ModeType                                 '### 20200720
                    tempCnt = m_Dev.Length
                    ReDim tDev(tempCnt - 1)
                    tDev = m_Dev
                    ReDim tDir(tempCnt - 1)
                    tDir = m_Dir                                    '### 20200720
                    CmdCnt = tempCnt
                End If
            Else                                                    '## 20200720
                Mode = 1
                ReDim tDev(0)
                tDev(0) = DevNumber
                CmdCnt = 1
            End If
        Catch ex As System.Exception                                '## 20200720
            Return (False)                                          '## 20200720
        End Try
        Return (True)
    End Function


    ''' <summary>
    ''' Sends a jog in direction Dir and returns once the single reply ends in OK. No Wait_Ready or
    ''' EndProc runs, so the flag is released right after the acknowledgement and other operations
    ''' can run next.
    ''' </summary>
    Public Function JogDrive(ByVal Dir As Boolean) As Boolean
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim tDir(0) As Boolean
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            tDir(0) = Dir

            If Make_Pra3(Mode, tDev, tDir, CmdCnt) = False Then         '## 20200720
                Throw New System.Exception
            End If

            Cmd_buf = Command.Jog(Mode, tDir, tDev, 0)                     ' #022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG2(CmdCnt) <> 1 Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                         '## 20220810
        End Try
        Return (True)
    End Function

    ' ### 速度設定用のコマンド処理ファンクション　
    Private Function Make_Pra4(ByRef Mode As Integer, ByRef tDev() As Integer, ByRef tSpeed(,) As Integer, ByRef CmdCnt As Integer) As Boolean
        ' Selects axes exactly as Make_Pra0. In the m_Dev branch tSpeed becomes the m_Speed array
        ' itself, whatever its shape, replacing the ReDim. Otherwise row 0 keeps the caller's
        ' Slow, Fast and Rate.
        Dim tempCnt As Integer                                      'メンバーを複数指定用のためのカウンター# 
        Try
            If DevNumber = 0 Then                            '###### 全軸指定 #######
                If m_Dev Is Nothing = True Then
                    Mode = 0
                    tDev = Nothing
                    CmdCnt = Dev_Num
                Else
                    Mode = ModeType
                    tempCnt = m_Dev.Length
                    ReDim tDev(tempCnt - 1)
                    tDev = m_Dev
                    ReDim tSpeed(tempCnt - 1, 2)
                    tSpeed = m_Speed
                    CmdCnt = tempCnt
                End If
            Else
                Mode = 1
                ReDim tDev(0)
                tDev(0) = DevNumber
                CmdCnt = 1
            End If
        Catch ex As System.Exception
            Return (False)                                          'エラーの場合False
        End Try
        Return (True)                                               '正常終了の場合True
    End Function
    ' ### 速度設定用のコマンド実行用ファンクション
    Public Function SetSpeed(ByVal Slow As Integer, ByVal Fast As Integer, ByVal Rate As Integer) As Boolean
        ' Sends Slow, Fast and Rate for a single axis or the Mode 0 case, or m_Speed for an m_Dev
        ' list, and needs a separate OK reply from each addressed axis.
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim tSpeed(0, 2) As Integer  'メンバーを複数指定用
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try
            tSpeed(0, 0) = Slow
            tSpeed(0, 1) = Fast
            tSpeed(0, 2) = Rate
            If Make_Pra4(Mode, tDev, tSpeed, CmdCnt) = False Then
                Throw New System.Exception
            End If

            Cmd_buf = Command.SetSpeed(Mode, tSpeed, tDev, If(Mode = 3, CtlBlock, 0))
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG(CmdCnt, Cmd_buf) <> 1 Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)                                          'エラーの場合False
        Finally
            Acc_Flg = False                                         '## 20220810
        End Try
        Return (True)
    End Function

    ' ###  軸のフィードホールド（強制停止by IO）（フィードホールド時のオプション設定をOFFに設定する）
    Private Function Make_Pra5(ByRef Mode As Integer, ByRef tDev() As Integer, ByRef tHold() As Boolean, ByRef CmdCnt As Integer) As Boolean
        ' Follows Make_Pra3, but the m_Dev branch succeeds only when m_Dev and m_Dist have equal
        ' length, and it fills tHold from m_Dir. A length mismatch, or m_Dist being Nothing, ends
        ' in the Catch and returns False.
        Dim tempCnt As Integer
        Try
            If DevNumber = 0 Then
                If m_Dev Is Nothing = True Then
                    Mode = 0
                    tDev = Nothing
                    CmdCnt = Dev_Num
                Else
                    If m_Dev.Length = m_Dist.Length Then
                        Mode = ModeType
                        tempCnt = m_Dev.Length
                        ReDim tDev(tempCnt - 1)
                        tDev = m_Dev
                        ReDim tHold(tempCnt - 1)
                        tHold = m_Dir
                        CmdCnt = tempCnt
                    Else
                        Throw New System.Exception
                    End If
                End If
            Else
                Mode = 1
                ReDim tDev(0)
                tDev(0) = DevNumber
                CmdCnt = 1
            End If
        Catch ex As System.Exception
            Return (False)
        End Try
        Return (True)
    End Function
    ' ### feed hold
    Public Function FreeHold(ByVal Hold As Boolean) As Boolean
        ' Sends a hold flag for the selected axes and needs one OK reply per axis; no motion is
        ' awaited.
        Dim Cmd_buf As String
        Dim tDev() As Integer
        Dim tHold(0) As Boolean
        Dim Mode As Integer
        Dim CmdCnt As Integer
        If (Check_2Acc() = False) Then
            Return (False)
        End If
        Try
            tHold(0) = Hold

            ' Make_Pra3 fills tHold, so for an m_Dev list the flags sent are those of m_Dir.
            If Make_Pra3(Mode, tDev, tHold, CmdCnt) = False Then
                Throw New System.Exception
            End If

            Cmd_buf = Command.FreeHold(Mode, tHold, tDev, If(Mode = 3, CtlBlock, 0))             ' #022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50)                                         '「いい加減」IOエラー防止
            Cmd_buf = ""
            If Check_OKNG(CmdCnt, Cmd_buf) <> 1 Then
                Throw New System.Exception
            End If
        Catch ex As Exception
            Return (False)
        Finally
            Acc_Flg = False                                     '## 20220810
        End Try
        Return (True)
    End Function


    ' ###  軸のリミット状況取得ファンクション
    Public Function GetLimit(ByVal Mode As Integer, ByVal Axis As Integer, Optional ByVal Block As Integer = 0) As String
        ' Queries one axis with StatusSQR and maps field 3 of the reply, ignoring case: C to CW, W
        ' to CCW, E to CW/CCW, K to -, anything else to an empty string. Also returns an empty
        ' string when the flag is held, the write or read fails, or the reply has fewer than four
        ' fields, since Res(3) then throws into the Catch.
        Dim Cmd_buf As String
        Dim Res As String()
        Dim Ret_buf As String
        GetLimit = ""
        If Check_2Acc() = False Then
            Return ("")
        End If
        Try

            Cmd_buf = Command.StatusSQR(Mode, Axis, Block)            ' #022621
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If IOobj.SGIORead2(Cmd_buf, False) = False Then
                Throw New System.Exception
            End If
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If

            ' TrimEnd removes trailing whitespace so field 3 is compared without a line end
            ' attached.
            Cmd_buf = Cmd_buf.TrimEnd() '#### 2108021
            Res = Cmd_buf.Split(",")
            Res(3) = Res(3).ToUpper 'ucase#221024
            If Res(3) = "C" Then
                Ret_buf = "CW"
            ElseIf Res(3) = "W" Then
                Ret_buf = "CCW"
            ElseIf Res(3) = "E" Then
                Ret_buf = "CW/CCW"
            ElseIf Res(3) = "K" Then
                Ret_buf = "-"
            Else
                Ret_buf = ""
            End If
        Catch ex As System.Exception
            Return ("")
        Finally
            Acc_Flg = False                                         '## 20220810
        End Try
        Return (Ret_buf)
    End Function

    ''' <summary>
    ''' Reads the C item of InsideInformation for one axis and returns field 2 as an Integer.
    ''' Returns -1 when refused, on I/O failure, for a reply under three fields, or when the text
    ''' cannot convert, because the implicit string-to-Integer conversion then throws into the
    ''' Catch.
    ''' </summary>
    Public Function GetFreeHold(ByVal Axis As Integer, Optional ByVal Block As Integer = 0) As Integer
        Dim Cmd_buf As String
        Dim Res As String()
        Dim Ret_buf As Integer
        GetFreeHold = -1
        If Check_2Acc() = False Then
            Return (-1)
        End If
        Try

            Cmd_buf = Command.InsideInformation(Axis, "C", Block)       ' ### 20221105
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If IOobj.SGIORead2(Cmd_buf, False) = False Then
                Throw New System.Exception
            End If
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If

            Cmd_buf = Cmd_buf.TrimEnd() '#### 2108021
            Res = Cmd_buf.Split(",")
            If Res Is Nothing OrElse Res.Length < 3 Then
                Throw New System.Exception
            End If
            Ret_buf = Res(2)
        Catch ex As System.Exception
            Return (-1)
        Finally
            Acc_Flg = False                                             '## 20220810
        End Try
        Return (Ret_buf)
    End Function

    ' ###  軸の速度情報取得ファンクション
    Public Function GetSpeed(ByVal Axis As Integer, ByRef tSpeed() As String, Optional ByVal Block As Integer = 0) As Boolean
        ' Fills tSpeed(0) to tSpeed(2) with fields 2, 3 and 4 of the D item of InsideInformation,
        ' kept as text. The caller's array needs at least three elements and the reply at least
        ' five fields; otherwise the result is False and tSpeed is left unchanged.
        Dim Cmd_buf As String
        Dim Res As String()
        If Check_2Acc() = False Then
            Return (False)
        End If
        Try

            If tSpeed Is Nothing OrElse tSpeed.Length < 3 Then
                Throw New System.Exception
            End If

            Cmd_buf = Command.InsideInformation(Axis, "D", Block)       ' ### 20221105
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If
            If IOobj.SGIOWrite2(Cmd_buf) = False Then
                Throw New System.Exception
            End If

            Thread.Sleep(50) '「いい加減」IOエラー防止
            Cmd_buf = ""
            If IOobj.SGIORead2(Cmd_buf, False) = False Then
                Throw New System.Exception
            End If
            If Cmd_buf Is Nothing OrElse Cmd_buf = "" Then
                Throw New System.Exception
            End If

            Cmd_buf = Cmd_buf.TrimEnd() '#### 2108021
            Res = Cmd_buf.Split(",")
            If Res Is Nothing OrElse Res.Length < 5 Then
                Throw New System.Exception
            End If
            tSpeed(0) = Res(2)
            tSpeed(1) = Res(3)
            tSpeed(2) = Res(4)
        Catch ex As System.Exception
            Return (False)
        Finally
            Acc_Flg = False                                             '## 20220810
        End Try
        Return (True)
    End Function

End Class
