' Commands for the HIT controller, using the transport chosen by Interface_Renamed (1 RS-232C, 2
' USB, 3 Ethernet). Most commands follow one pattern: Check_2Act claims the shared Act_Flg,
' SGWrite sends an SGobj-built command, SGRead collects the reply, the reply text is checked, and
' Act_Flg is cleared on every exit. Wait_Ready, Wait_Stop and their _HIT variants poll status in
' DoEvents loops, so UI handlers can end a wait by setting WR_Stp, WR_Move_Stp or ChangeAxisFlg.
' Program and memory-switch transfers switch the RSobj/USBobj/LANobj delimiter around a Ctrl-Z
' (ASCII 26) terminated block and restore it afterwards. Memory-switch values live in MS_Data
' slots 1 to MSHIT.
Option Strict Off
Option Explicit On

Imports sigma_usb_hit_1221

Partial Module mdlControl

    '*******************************************************************************
    Public Function Check_StageType(ByRef st As Short) As Boolean
        '*******************************************************************************
        Return True
    End Function

    '------------------------------------------------------------------------------
    Public Function std_SetSpeed(ByVal Axis As Mark204.AxisNumber4W, ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer, Optional ByVal S2 As Integer = 500, Optional ByVal F2 As Integer = 5000, Optional ByVal R2 As Integer = 200, Optional ByVal S3 As Integer = 750, Optional ByVal F3 As Integer = 7500, Optional ByVal R3 As Integer = 200, Optional ByVal S4 As Integer = 1000, Optional ByVal F4 As Integer = 10000, Optional ByVal R4 As Integer = 200) As Boolean
        '------------------------------------------------------------------------------
        Dim RcvData As String

        ' Only axis codes 0 to 4 pass. All four S/F/R triples go to SGobj.SetSpeed even when the
        ' caller supplies only the first one, so the optional defaults are what the controller
        ' receives for triples 2 to 4.
        If CShort(Axis) < 0 Or CShort(Axis) > 4 Then GoTo Speed_Error
        '* Transmission data set *******************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.SetSpeed(Axis, S1, F1, R1, S2, F2, R2, S3, F3, R3, S4, F4, R4)) = False Then GoTo Speed_Error

        '---------- Receive --------------------
        RcvData = ""
        ' The error-code argument is the literal 0 here, so no error code is kept, unlike
        ' std_SetSpeed_HIT.
        If SGRead(RcvData, 0, False) = False Then GoTo Speed_Error

        ' With Option Strict Off, the InStr position is compared with False, which is 0. The check
        ' fails only when "OK" appears nowhere in the reply. UCase makes "ok" or "Ok" pass as
        ' well.
        If InStr(1, UCase(RcvData), "OK") = False Then GoTo Speed_Error

        ' std_SetSpeed never claims Act_Flg through Check_2Act, yet it clears the flag on both
        ' exits, just as StopProgram does.
        Act_Flg = False
        Return True

Speed_Error:
        Act_Flg = False
        Return False

    End Function

    '------------------------------------------------------------------------------
    Public Function std_SetSpeed_HIT(ByVal Axis As Short, ByVal S1 As Integer, ByVal F1 As Integer, ByVal R1 As Integer) As Boolean
        '------------------------------------------------------------------------------
        Dim RcvData As String
        Dim m_ErrCode As Short

        ' The HIT variant accepts axes 0 to 7, a wider range than std_SetSpeed's 0 to 4, and sends
        ' a single S/F/R triple.
        If Axis < 0 Or Axis > 7 Then GoTo Speed_Error
        '********************************************************************
        '* Transmission data set *******************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.SetSpeed(Axis, S1, F1, R1)) = False Then GoTo Speed_Error

        '---------- Receive --------------------
        RcvData = ""
        ' m_ErrCode is reset before each read and passed to SGRead; nothing examines it after the
        ' call.
        m_ErrCode = 0
        If SGRead(RcvData, m_ErrCode, False) = False Then GoTo Speed_Error
        If InStr(1, UCase(RcvData), "OK") = False Then GoTo Speed_Error

        Act_Flg = False
        Return True

Speed_Error:
        Act_Flg = False
        Return False

    End Function

    '------------------------------------------------------------------------------
    Public Function Wait_Ready() As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : Wait_Ready
        '  Process : End check of move function
        '   Arguments :
        '   Return Values :
        '------------------------------------------------------------------------------
        On Error GoTo WR_error

        Dim RcvData As String
        Dim m_Stat As String
        Dim Axis As Short

        ' WR_Doing marks that a wait loop is running. WR_Stp is cleared so that a stop flag left
        ' from an earlier wait does not end this wait before any status is read.
        WR_Doing = True
        WR_Stp = False

        ' Timer2Count restarts at zero and Timer2 is enabled. Nothing in this loop increments the
        ' count, so the command timeout depends on the count advancing outside the loop while
        ' DoEvents runs.
        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        ' Loop Until (0) tests False on every pass, so the loop ends only through Exit Function or
        ' a GoTo to WR_error.
        Do
            ' DoEvents lets other UI handlers run. That is how WR_Stp and WR_Move_Stp can change
            ' while this loop spins.
            System.Windows.Forms.Application.DoEvents()

            ' An earlier stop request, or one set during the move-stop branch below, ends the wait
            ' with True without reading any further status.
            If (WR_Stp) Then
                Wait_Ready = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If

            ' Move-stop handling sends the emergency stop and requires an "OK" reply, then sets
            ' WR_Stp. The current pass still makes its status request, and the next pass leaves
            ' through the WR_Stp branch above with True.
            If (WR_Move_Stp) Then
                '********************************************************************
                Wait_Ready = True
                WR_Move_Stp = False
                WR_Doing = False

                '********************** Sending proccess ***********************
                '            Transmission
                If SGWrite(SGobj.StopStageEmergency) = False Then GoTo WR_error

                '            Receive
                RcvData = ""
                If SGRead(RcvData, 0, True) = False Then GoTo WR_error

                If InStr(1, UCase(RcvData), "OK") = False Then GoTo WR_error

                WR_Stp = True
            End If

            '------------------------- Status request -----------------------
            If SGWrite(SGobj.StatusQ) = False Then GoTo WR_error

            ' Sending result receive
            RcvData = ""
            If SGRead(RcvData, 0, True) = False Then GoTo WR_error

            ' An empty status reply skips parsing and goes straight to the timeout check, so the
            ' wait goes on polling.
            If Not RcvData = "" Then
                ' The coordinates of axes 1 to 4 all come from the same StatusQ reply and are
                ' shown together by Disp_Cpos.
                For Axis = 1 To 4
                    AxisCpos(Axis) = SGobj.Get_Coordinate_Value(RcvData, Axis)
                Next

                frmMain.Disp_Cpos() '   ' Current coordinate display

                ' Wait_Ready reads field 3 of the status reply. Only "R" ends the wait; any other
                ' value leaves the loop polling.
                m_Stat = SGobj.Get_Stage_Status(RcvData, 3)
                Select Case UCase(m_Stat)
                    Case "R"                'Ready
                        frmMain.Timer2.Enabled = False
                        Wait_Ready = True
                        WR_Doing = False
                        Exit Function

                End Select

            End If

            ' The command timeout applies only when Comm_Timeout is set. Otherwise the loop waits
            ' until Ready or a stop flag, with no limit.
            If Comm_Timeout Then
                If (Timer2Count >= CmdTimOut) Then
                    ' Language picks the Japanese message text; otherwise the English one is
                    ' shown.
                    If Language Then
                        MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    GoTo WR_error
                End If
            End If
        Loop Until (0)
        Exit Function

' Every failure lands here, including send, read and reply-check failures, the timeout, and
' runtime errors trapped by On Error. It turns Timer2 off, returns False and clears WR_Doing.
WR_error:
        frmMain.Timer2.Enabled = False
        Wait_Ready = False
        WR_Doing = False

    End Function

    '------------------------------------------------------------------------------
    Public Function Wait_Stop() As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : Wait_Stop
        '  Process : Confirm of the stop of a stage.
        '   Arguments :
        '   Return Values :
        '------------------------------------------------------------------------------
        On Error GoTo WS_error

        Dim RcvData As String
        Dim m_Stat As String
        Dim Axis As Short

        ' When StpTimOut is 0, stop confirmation is switched off: the function returns True
        ' without contacting the controller.
        If StpTimOut = 0 Then
            Wait_Stop = True
            Exit Function
        End If

        WR_Doing = True
        WR_Stp = False

        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        Do
            System.Windows.Forms.Application.DoEvents()

            If WR_Stp Then
                Wait_Stop = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If

            ' Same move-stop sequence as in Wait_Ready, but a failure uses Exit Do, which falls
            ' through to WS_error and returns False.
            If WR_Move_Stp Then
                Wait_Stop = True
                WR_Move_Stp = False
                WR_Doing = False

                '********************** Sending proccess ***********************
                '            Transmission
                If SGWrite(SGobj.StopStageEmergency) = False Then Exit Do

                '            Receive
                RcvData = ""
                If SGRead(RcvData, 0, True) = False Then Exit Do

                If InStr(1, UCase(RcvData), "OK") = False Then Exit Do

                WR_Stp = True
            End If

            '------------------------- Status request -----------------------
            If SGWrite(SGobj.StatusQ) = False Then Exit Do

            ' Sending result receive
            RcvData = ""
            If SGRead(RcvData, 0, True) = False Then Exit Do

            If Not RcvData = "" Then
                For Axis = 1 To 4
                    AxisCpos(Axis) = SGobj.Get_Coordinate_Value(RcvData, Axis)
                Next

                frmMain.Disp_Cpos() '   ' Current coordinate display

                ' Wait_Stop reads status field 2, whereas Wait_Ready reads field 3, so the two
                ' loops check different parts of the same StatusQ reply.
                m_Stat = SGobj.Get_Stage_Status(RcvData, 2)

                ' Only "K" returns True. "L", "M" and "W", and any value matched by the character
                ' ranges in the case below, leave the loop through Exit Do and so return False.
                ' Any other value, such as "R", keeps the loop polling.
                Select Case UCase(m_Stat)
                    Case "K"                'Complete
                        frmMain.Timer2.Enabled = False
                        Wait_Stop = True
                        WR_Doing = False
                        Exit Function

                    Case "L", "M", "W"  'Locate enable or Forced output or Executing overwite
                        Exit Do

                    ' String ranges compare by character. "5" falls in "1" To "9" and "C" falls in
                    ' "A" To "E", so both end the wait with False.
                    Case "1" To "9", "A" To "E"
                        Exit Do

                End Select
            End If

            ' Unlike Wait_Ready, this timeout is checked whether or not Comm_Timeout is set, and
            ' it is measured against StpTimOut instead of CmdTimOut.
            If Timer2Count >= StpTimOut Then
                If Language Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                Exit Do
            End If
        Loop Until (0)

' There is no Exit Function between Loop and this label, so every Exit Do in the loop falls
' through here. Apart from "K" or a stop flag, every way out of Wait_Stop therefore returns False.
WS_error:
        frmMain.Timer2.Enabled = False
        Wait_Stop = False
        WR_Doing = False

    End Function

    '------------------------------------------------------------------------------
    Public Function Wait_Ready_HIT(ByRef Axes As Short) As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : Wait_Ready_hit
        '  Process : End check of move function
        '   Arguments :
        '   Return Values :
        '------------------------------------------------------------------------------
        On Error GoTo WR_error

        Dim RcvData As String
        Dim BusyCheck As String, OKCheck As String
        Dim InputValue As String

        ' OKCheck holds the text "0", the ready/busy value this function treats as ready.
        OKCheck = "0"
        InputValue = ""

        WR_Doing = True
        WR_Stp = False

        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        Do

            System.Windows.Forms.Application.DoEvents()

            ' A changed axis selection ends the wait with True at once. It is checked before the
            ' stop flags and is not reset here.
            If ChangeAxisFlg = True Then
                Wait_Ready_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If

            If (WR_Stp) Then
                Wait_Ready_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If

            ' The move-stop in the HIT variant sends StopStage for the waited axis only, where
            ' Wait_Ready sends StopStageEmergency.
            If (WR_Move_Stp) Then
                Wait_Ready_HIT = True
                WR_Move_Stp = False
                WR_Doing = False

                '********************** Sending proccess ***********************
                '            Transmission
                If SGWrite(SGobj.StopStage(Axes)) = False Then GoTo WR_error

                '            Receive
                RcvData = ""
                If SGRead(RcvData, 0, True) = False Then GoTo WR_error

                If InStr(1, UCase(RcvData), "OK") = False Then GoTo WR_error

                WR_Stp = True
            End If

            '------------------------- Status request -----------------------
            '===================              Answer type       Status request 1    ================*
            If SGWrite(SGobj.StatusQ) = False Then GoTo WR_error

            ' Sending result receive
            RcvData = ""
            If SGRead(RcvData, 0, True) = False Then GoTo WR_error

            If Not RcvData = "" Then
                ' Only the coordinate of the axis being waited on is updated from the StatusQ
                ' reply.
                AxisCpos(Axes) = SGobj.Get_Coordinate_Value(RcvData, Axes)

                frmMain.Disp_Cpos()                                    ' Current coordinate display
            End If

            ' Each pass makes a second exchange, Status2, whose ready/busy field for Axes decides
            ' whether the wait is over.
            If SGWrite(SGobj.Status2) = False Then GoTo WR_error

            RcvData = ""
            If SGRead(RcvData, 0, True) = False Then GoTo WR_error

            If Not RcvData = "" Then
                BusyCheck = UCase(SGobj.Get_Stage_ReadyBusy(RcvData, Axes))

                ' For example, a ready/busy value of "0" for the axis returns True; any other
                ' value, such as "1", keeps polling.
                If BusyCheck = OKCheck Then
                    frmMain.Timer2.Enabled = False
                    Wait_Ready_HIT = True
                    WR_Doing = False
                    Exit Function
                End If
            End If

            If Comm_Timeout Then
                If (Timer2Count >= CmdTimOut) Then
                    If Language Then
                        MsgBox("コマンドタイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Command is timeout.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If

                    GoTo WR_error
                End If
            End If

            ' When IOInputFlg is set, each pass adds a third exchange to read the inputs. A reply
            ' that CShort cannot convert raises a runtime error, which On Error sends to WR_error,
            ' so the wait returns False.
            If IOInputFlg Then
                If SGWrite(SGobj.InputIO) = False Then
                    GoTo WR_error
                End If

                If SGRead(InputValue, 0, True) = False Then
                    GoTo WR_error
                End If
                frmMain.DispInputCondition(CShort(InputValue))
            End If
        Loop Until (0)
        Exit Function

WR_error:
        frmMain.Timer2.Enabled = False
        Wait_Ready_HIT = False
        WR_Doing = False

    End Function

    '------------------------------------------------------------------------------
    Public Function Wait_Stop_HIT(ByRef Axes As Short) As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : Wait_Stop
        '  Process : Confirm of the stop of a stage.
        '   Arguments :
        '   Return Values :
        '------------------------------------------------------------------------------
        On Error GoTo WS_error

        Dim RcvData As String
        Dim StatusHex As String
        Dim UpperByte As Short, StageFault As Boolean


        ' Same shortcut as Wait_Stop: when StpTimOut is 0, the function returns True without
        ' polling.
        If StpTimOut = 0 Then
            Wait_Stop_HIT = True
            Exit Function
        End If

        WR_Doing = True
        WR_Stp = False

        Timer2Count = 0
        frmMain.Timer2.Enabled = True

        Do
            System.Windows.Forms.Application.DoEvents()

            If ChangeAxisFlg = True Then
                Wait_Stop_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If

            If WR_Stp Then
                Wait_Stop_HIT = True
                WR_Stp = False
                WR_Doing = False
                Exit Function
            End If

            If WR_Move_Stp Then
                Wait_Stop_HIT = True
                WR_Move_Stp = False
                WR_Doing = False

                '********************** Sending proccess ***********************
                '            Transmission
                If SGWrite(SGobj.StopStage(Axes)) = False Then GoTo WS_error

                '            Receive
                RcvData = ""
                If SGRead(RcvData, 0, True) = False Then GoTo WS_error

                If InStr(1, UCase(RcvData), "OK") = False Then GoTo WS_error

                WR_Stp = True
            End If

            '------------------------- Status request -----------------------
            '        Answer type       Status request 1
            If SGWrite(SGobj.StatusQ) = False Then GoTo WS_error

            ' Sending result receive
            RcvData = ""
            If SGRead(RcvData, 0, True) = False Then GoTo WS_error

            If Not RcvData = "" Then
                AxisCpos(Axes) = SGobj.Get_Coordinate_Value(RcvData, Axes)
                frmMain.Disp_Cpos()                                ' Current coordinate display
            End If

            ' Status3 gives a per-axis status in hex, which is tested for power-off and alarm
            ' bits.
            If SGWrite(SGobj.Status3) = False Then GoTo WS_error

            RcvData = ""
            If SGRead(RcvData, 0, True) = False Then GoTo WS_error

            If Not RcvData = "" Then
                StatusHex = UCase(SGobj.Get_Stage_Status(RcvData, Axes))
                ' The hex text is turned into a number by prefixing "&H", which works under Option
                ' Strict Off. For example, "60" becomes 96.
                UpperByte = "&H" & StatusHex                               ' Stage status reply reading Hex

                ' 96 And 64 = 64, so "60" counts as a fault; "20" gives 32 and trips the second
                ' test; "00" passes both tests and counts as stopped.
                If (UpperByte And 64) = 64 Then              ' Power Off
                    StageFault = True
                Else
                    If (UpperByte And 32) = 32 Then          ' Alarm
                        StageFault = True
                    Else
                        StageFault = False
                    End If
                End If

                ' Any non-empty Status3 reply ends the wait, either with a fault message and False
                ' or with True. The timeout below can therefore only be reached on passes where
                ' that reply is empty.
                If StageFault Then
                    If Language Then
                        MsgBox("アラーム発生しました。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Alarm occured.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    GoTo WS_error
                Else
                    frmMain.Timer2.Enabled = False

                    Wait_Stop_HIT = True
                    WR_Doing = False
                    Exit Function
                End If
            End If

            If Timer2Count >= StpTimOut Then
                If (Language) Then
                    MsgBox("停止確認タイムアウト", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Timeout by stoppage confirmation.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

                GoTo WS_error
            End If
        Loop Until (0)
        Exit Function

' Reached by GoTo from failures and timeouts, and by On Error for runtime errors. It turns Timer2
' off and returns False.
WS_error:
        frmMain.Timer2.Enabled = False
        Wait_Stop_HIT = False
        WR_Doing = False

    End Function


    '------------------------------------------------------------------------------
    Public Function std_InsideInformation(ByVal Func As Mark204.xInsideInformation, Optional ByVal Axis As Mark204.AxisNumber4W = Mark204.AxisNumber4W.AxisC1, Optional ByRef MemNumber As Short = 1) As String
        '------------------------------------------------------------------------------
        Dim RcvData As String
        Dim m_ErrCode As Short
        Dim m_Ptr As Short
        Dim m_Buff As String

        Dim m_Delimiter As String           '* Separate signal *

        ' The delimiter matches the active transport. Any other Interface_Renamed value leaves it
        ' empty.
        m_Delimiter = ""
        If Interface_Renamed = 1 Then       'RS-232C
            m_Delimiter = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then   'USB
            m_Delimiter = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then   'Ethernet
            m_Delimiter = LAN_Delimiter
        End If

        ' "NG" is the default result. When Check_2Act refuses, the function exits without touching
        ' Act_Flg, because another command holds it.
        std_InsideInformation = "NG"
        If Check_2Act() = False Then Exit Function

        '********* Sending proccess **********************
        '        ----------- Transmission ---------------
        If SGWrite(SGobj.InsideInformation(Func, CShort(Axis))) = False Then GoTo IntInf_Error

        '        ----------- Receive    ---------------
        ' For distinguishing it, receiving control code is a delimiter.
        RcvData = ""
        m_ErrCode = 0
        If SGRead(RcvData, m_ErrCode, False) = False Then GoTo IntInf_Error
        ' The reply is cut at the first delimiter. For example, "ABC" & m_Delimiter & "XYZ" yields
        ' "ABC"; a reply with no delimiter is returned whole.
        m_Ptr = InStr(RcvData, m_Delimiter)
        If m_Ptr = 0 Then
            m_Buff = RcvData
        Else
            m_Buff = Mid$(RcvData, 1, m_Ptr - 1)
        End If

        Act_Flg = False

        std_InsideInformation = m_Buff
        Exit Function

IntInf_Error:
        Act_Flg = False
        std_InsideInformation = "NG"

    End Function

    '------------------------------------------------------------------------------
    Public Function Check_2Act() As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : Check_2Act
        '  Process : Executing flag check
        '   Arguments :
        '   Return Value : true .... Executing flag is 0.
        '                  false.... Executing flag isn't 0.
        '------------------------------------------------------------------------------
        If Act_Flg Then
            ' A set flag means another command is in progress. The flag is left as it is, because
            ' that command's exit clears it.
            Return False
        End If
        ' The check and the claim happen in one call, so every caller that gets True must clear
        ' Act_Flg on each of its exit paths.
        Act_Flg = True

        Return True

    End Function

    '------------------------------------------------------------------------------
    Public Function ReadMemorySwitch(ByVal Index As Short) As Integer
        '------------------------------------------------------------------------------
        '   Function Name : ReadMemorySwitch
        '  Process : Readout of memory switch data
        '   Arguments : Index  ... MS data No
        '   Return Value : MS data
        '------------------------------------------------------------------------------
        If Index < 1 Or Index > MSHIT Then
            ' Valid numbers run from 1 to MSHIT (171); slot 0 of MS_Data is never used by these
            ' accessors. An out-of-range read returns 0, which looks the same as a stored 0.
            Return 0
        End If

        Return MS_Data(Index)

    End Function

    '------------------------------------------------------------------------------
    Public Sub WriteMemorySwitch(ByVal Index As Short, ByVal vNewValue As Integer)
        '------------------------------------------------------------------------------
        '   Function Name : WriteMemorySwitch
        '  Process : Writing of memory switch data
        '   Arguments : Index      ... MS data No
        '               vNewValue  ... MS data
        '   Return Value :
        '------------------------------------------------------------------------------
        If Index < 1 Or Index > MSHIT Then
            ' An out-of-range write is ignored without any signal to the caller.
            Exit Sub
        End If

        MS_Data(Index) = vNewValue

    End Sub

    '------------------------------------------------------------------------------
    Public Function GetMemorySwitch() As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : GetMemorySwitch
        '  Process : Readout of memory switch data
        '   Arguments :
        '   Return Value : True ... Normal end
        '------------------------------------------------------------------------------
        Dim RcvData As String
        Dim RcvDelimiter As String
        Dim nResult As Boolean, m_Data As String

        RcvData = "" : RcvDelimiter = ""

        '********************************************************************
        If Check_2Act() = False Then Exit Function
        '********************************************************************
        ' Up to 3 stages ... Idle check
        '           0 stage ... Idle confirmation not required.
        If Mode_Ctl Then    ' Single mode
            ' The controller must be idle before a transfer. Single mode waits through Wait_Ready
            ' on the whole status; plural mode waits on axis AxesNo through Wait_Ready_HIT.
            If Wait_Ready() = False Then
                GoTo MSGet_Error
            End If
        Else        ' Plural mode
            If Wait_Ready_HIT(AxesNo) = False Then
                GoTo MSGet_Error
            End If
        End If
        '********************************************************************
        '* Transmission data set *******************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.Fcommand(2, 0, 1)) = False Then GoTo MSGet_Error

        '---------- Receive -------------------------------------
        ' For receiving, z input is used as a delimiter.
        Select Case Interface_Renamed
            ' The old delimiter is saved and Ctrl-Z is prepended, so this read is set up to end on
            ' Ctrl-Z followed by the usual delimiter.
            Case 1      'RS-232C
                RcvDelimiter = Comm_Delimiter
                Comm_Delimiter = Chr(26) & Comm_Delimiter
                RSobj.Delimiter = Comm_Delimiter
            Case 2      'USB
                RcvDelimiter = USB_Delimiter
                USB_Delimiter = Chr(26) & USB_Delimiter
                USBobj.Delimiter = USB_Delimiter
            Case 3      'Ethernet
                RcvDelimiter = LAN_Delimiter
                LAN_Delimiter = Chr(26) & LAN_Delimiter
                LANobj.Delimiter = LAN_Delimiter
        End Select

        ' The read result is held in nResult and checked only after the delimiters are restored.
        nResult = SGRead(RcvData, 0, False)

        ' Restoring before the result check means a failed read still leaves the normal delimiter
        ' in place for later commands.
        Select Case Interface_Renamed
            Case 1      'RS-232C
                Comm_Delimiter = RcvDelimiter
                RSobj.Delimiter = Comm_Delimiter
            Case 2      'USB
                USB_Delimiter = RcvDelimiter
                USBobj.Delimiter = USB_Delimiter
            Case 3      'Ethernet
                LAN_Delimiter = RcvDelimiter
                LANobj.Delimiter = LAN_Delimiter
        End Select

        If nResult = False Then GoTo MSGet_Error

        ' Deleting of garbage data
        m_Data = ""
        ' Control characters and trailing garbage are stripped first, so Set_MS_Data sees
        ' comma-separated values closed by Ctrl-Z.
        m_Data = DelGarbageMemory(RcvData)

        '--------- The received data is stored on the MS_data array ----------
        If Set_MS_Data(m_Data) = False Then GoTo MSGet_Error

        ' The return value is set before Act_Flg is cleared; both happen before the normal exit.
        GetMemorySwitch = True

        Act_Flg = False

        Exit Function

MSGet_Error:
        Act_Flg = False
        GetMemorySwitch = False

    End Function

    '------------------------------------------------------------------------------
    Public Function SetMemorySwitch() As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : SetMemorySwitch
        '  Process : Writing of Memory switch data
        '   Arguments :
        '   Return Value : True ... Normal end
        '------------------------------------------------------------------------------
        Dim RcvData As String                                '
        Dim i As Short
        Dim Rtim As Object
        Dim Delimit_Cmd As String
        Dim Const_data_Dmode As String
        Dim Const_data_stored As String
        Dim nResult As Boolean

        ' Delimit_Cmd keeps the normal delimiter, because the last chunk of data is sent with it
        ' emptied and it must be restored afterwards.
        Delimit_Cmd = ""
        RcvData = ""
        If Interface_Renamed = 1 Then
            Delimit_Cmd = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            Delimit_Cmd = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            Delimit_Cmd = LAN_Delimiter
        End If

        ' Both banners are matched case-sensitively (vbBinaryCompare) anywhere within the reply.
        Const_data_Dmode = "Download Memory Switch Data"
        Const_data_stored = "Memory Switch Data have been stored completely"

        '******************* Execution flag ( act_flg ) = 1 or not 0 ? *******************
        If Check_2Act() = False Then Exit Function

        '********************************************************************
        ' Up to 3 stages ... Idle check
        '           0 stage ... Idle confirmation not required.
        If Mode_Ctl Then    ' Single mode
            If Wait_Ready() = False Then
                GoTo MSSet_error
            End If
        Else        ' Plural mode
            If Wait_Ready_HIT(AxesNo) = False Then
                GoTo MSSet_error
            End If
        End If
        '********************************************************************
        '* Transmission data set *******************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.Fcommand(2, 1, 1)) = False Then GoTo MSSet_error

        '---------- Receive --------------------
        If SGRead(RcvData, 0, False) = False Then GoTo MSSet_error

        ' The controller must answer the write command with the download banner before any data is
        ' sent.
        If InStr(1, RcvData, Const_data_Dmode, vbBinaryCompare) = 0 Then GoTo MSSet_error

        ' MS_Data(1..171) is sent as comma-separated text in chunks. A chunk closes once its
        ' length passes 80 characters. With one-digit values, each value adds 2 characters, so
        ' chunks hold values 1–41, 42–82, 83–123, 124–164 and 165–171.
        i = 1
        Do Until i > MSHIT
            RcvData = ""
            Do
                RcvData = RcvData & MS_Data(i)
                ' Every value except the last is followed by a comma, including the last value of
                ' each non-final chunk, so the separators carry on across chunk boundaries.
                If Not i = MSHIT Then RcvData = RcvData & ","
                i = i + 1
                If i > MSHIT Then Exit Do
                If Len(RcvData) > 80 Then Exit Do
            Loop Until (0)

            ' The final chunk gets Ctrl-Z appended, and the transport delimiter is emptied, so
            ' this chunk goes out with Ctrl-Z as its only terminator.
            If i > MSHIT Then
                RcvData = RcvData & Chr(26)
                If Interface_Renamed = 1 Then
                    Comm_Delimiter = ""
                    RSobj.Delimiter = Comm_Delimiter
                ElseIf Interface_Renamed = 2 Then
                    USB_Delimiter = ""
                    USBobj.Delimiter = USB_Delimiter
                ElseIf Interface_Renamed = 3 Then
                    LAN_Delimiter = ""
                    LANobj.Delimiter = LAN_Delimiter
                End If
            End If

            '----------------------------- Data printing -----------------------
            If Interface_Renamed = 2 Then
                ' USB writes are spaced by a 0.5-second busy wait. DateAndTime.Timer counts
                ' seconds since midnight; the >= Rtim test also ends the wait if the counter
                ' resets at midnight.
                Rtim = DateAndTime.Timer
                Do While DateAndTime.Timer >= Rtim AndAlso DateAndTime.Timer < (Rtim + 0.5)
                Loop
            End If
            nResult = SGWrite(RcvData)
            ' Exit Do leaves the chunk loop, but the delimiter restore below still runs before the
            ' failure is reported.
            If nResult = False Then Exit Do

        Loop

        ' The saved delimiter is put back whether the transfer succeeded or not.
        If Interface_Renamed = 1 Then
            Comm_Delimiter = Delimit_Cmd
            RSobj.Delimiter = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            USB_Delimiter = Delimit_Cmd
            USBobj.Delimiter = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            LAN_Delimiter = Delimit_Cmd
            LANobj.Delimiter = LAN_Delimiter
        End If
        If nResult = False Then GoTo MSSet_error

        ' After a one-second busy wait and a DoEvents pass, the controller's confirmation is read.
        Rtim = DateAndTime.Timer
        Do While DateAndTime.Timer >= Rtim AndAlso DateAndTime.Timer < (Rtim + 1)
        Loop

        System.Windows.Forms.Application.DoEvents()

        If SGRead(RcvData, 0, False) = False Then GoTo MSSet_error

        ' Success requires the "stored completely" text in the reply; anything else returns False.
        If InStr(1, RcvData, Const_data_stored, vbBinaryCompare) = 0 Then GoTo MSSet_error

        Act_Flg = False
        SetMemorySwitch = True

        Exit Function

MSSet_error:

        Act_Flg = False
        SetMemorySwitch = False

    End Function

    ''' <summary>
    ''' The program is read back as text ending before its last Ctrl-Z. Unlike the memory-switch and
    ''' SetProgram paths, no idle wait happens first. The result is "" when Act_Flg is busy or on
    ''' any failure.
    ''' </summary>
    Public Function GetProgram(ByRef ProgramNumber As Short) As String
        '------------------------------------------------------------------------------
        '   Function Name : GetProgram
        '  Process : Readout of a program
        '   Arguments : ProgramNumber ... Program number
        '   Return Value : Program
        '------------------------------------------------------------------------------
        Dim RcvData As String                        '*
        Dim RcvDelimiter As String
        Dim nResult As Boolean
        Dim nPtr As Short
        Dim m_Buff As String

        RcvDelimiter = ""
        GetProgram = ""

        '********************************************************************
        If Check_2Act() = False Then Exit Function
        '********************************************************************
        '* Transmission data set *******************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.Fcommand(1, 0, ProgramNumber)) = False Then GoTo PGGet_Error

        '---------- Receive -------------------------------------
        ' For receiving, z input is used as a delimiter.
        RcvData = ""
        ' The same Ctrl-Z delimiter swap as GetMemorySwitch, so that a multi-line program is read
        ' as one block.
        Select Case Interface_Renamed
            Case 1      'RS-232C
                RcvDelimiter = Comm_Delimiter
                Comm_Delimiter = Chr(26) & Comm_Delimiter
                RSobj.Delimiter = Comm_Delimiter
            Case 2      'USB
                RcvDelimiter = USB_Delimiter
                USB_Delimiter = Chr(26) & USB_Delimiter
                USBobj.Delimiter = USB_Delimiter
            Case 3      'Ethernet
                RcvDelimiter = LAN_Delimiter
                LAN_Delimiter = Chr(26) & LAN_Delimiter
                LANobj.Delimiter = LAN_Delimiter
        End Select

        nResult = SGRead(RcvData, 0, True)

        ' Restored before nResult is checked, so the normal delimiter comes back even after a
        ' failed read.
        Select Case Interface_Renamed
            Case 1      'RS-232C
                Comm_Delimiter = RcvDelimiter
                RSobj.Delimiter = Comm_Delimiter
            Case 2      'USB
                USB_Delimiter = RcvDelimiter
                USBobj.Delimiter = USB_Delimiter
            Case 3      'Ethernet
                LAN_Delimiter = RcvDelimiter
                LANobj.Delimiter = LAN_Delimiter
        End Select

        If nResult = False Then GoTo PGGet_Error

        m_Buff = ""
        m_Buff = DelGarbageProgram(RcvData)
        ' InStrRev finds the last Ctrl-Z. For example, "LINE1" & vbCrLf & "LINE2" & vbCrLf &
        ' Chr(26) returns everything before the Chr(26). A reply with no Ctrl-Z is treated as a
        ' failure.
        nPtr = InStrRev(m_Buff, Chr(26))
        If nPtr = 0 Then GoTo PGGet_Error
        GetProgram = Mid$(m_Buff, 1, nPtr - 1)

        Act_Flg = False

        Exit Function

PGGet_Error:
        Act_Flg = False
        GetProgram = ""

    End Function

    ''' <summary>
    ''' ProgramString is sent line by line, and every line, including the last, must end with
    ''' vbCrLf. An empty string sends only the closing Ctrl-Z.
    ''' </summary>
    Public Function SetProgram(ByRef ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : SetProgram
        '  Process : Writing of a program
        '   Arguments : ProgramNumber ... Program number
        '               ProgramString ... Program
        '   Return Value : True ... Normal end
        '------------------------------------------------------------------------------
        Dim RcvData As String                                '
        Dim ClsSencrLength As Short, SearchIndex As Short, DataSplitLength As Short
        Dim i As Short
        Dim Rtim As Object
        Dim ClsDelimiter As String                           '*
        Dim SplitedData As String
        Dim Dmode_Const As String, intro_code As String
        Dim StoreCompCode As String
        Dim SDataLen As Short
        Dim nResult As Boolean

        ClsDelimiter = vbCrLf
        ClsSencrLength = Len(ClsDelimiter)
        SplitedData = ""
        intro_code = ""
        Dmode_Const = "Download Program Data"
        StoreCompCode = "Program Data have been stored completely"
        ' SDataLen bounds the line loop; the scan ends once the position passes the end of the
        ' string.
        SDataLen = Len(ProgramString)

        '******************* Execution flag ( act_flg ) = 1 or not 0 ? *******************
        If Check_2Act() = False Then Exit Function

        '********************************************************************
        ' Up to 3 stages ... Idle check
        '           0 stage ... Idle confirmation not required.
        If Mode_Ctl Then    ' Single mode
            If Wait_Ready() = False Then
                GoTo PGSet_error
            End If
        Else        ' Plural mode
            If Wait_Ready_HIT(AxesNo) = False Then
                GoTo PGSet_error
            End If
        End If
        '********************************************************************
        '* Transmission data set *******************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.Fcommand(1, 1, ProgramNumber)) = False Then GoTo PGSet_error

        '---------- Receive --------------------
        RcvData = ""
        If SGRead(RcvData, 0, False) = False Then GoTo PGSet_error

        ' The controller must first answer with the download banner; otherwise nothing is sent.
        If InStr(1, RcvData, Dmode_Const, vbBinaryCompare) = 0 Then GoTo PGSet_error

        ' Send-out of program data
        i = 1
        Do Until i > SDataLen
            ' Example: for "A" & vbCrLf & "B" & vbCrLf (length 6), the first pass finds CRLF at 2
            ' and sends "A" with i = 4. The second finds it at 5 and sends "B" with i = 7, which
            ' ends the loop.
            SearchIndex = InStr(i, ProgramString, ClsDelimiter, vbBinaryCompare)
            ' Text after the last vbCrLf has no terminator. It fails the whole transfer, even
            ' though the controller has already entered download mode.
            If SearchIndex = 0 Then GoTo PGSet_error
            DataSplitLength = SearchIndex - i
            SplitedData = Mid(ProgramString, i, DataSplitLength)

            i = SearchIndex + ClsSencrLength
            If Interface_Renamed = 2 Then
                Rtim = DateAndTime.Timer
                Do While DateAndTime.Timer >= Rtim AndAlso DateAndTime.Timer < (Rtim + 0.5)
                Loop
            End If
            If SGWrite(SplitedData) = False Then GoTo PGSet_error
            ' A 5 ms pause follows every line on all transports, on top of the 0.5-second USB
            ' spacing.
            System.Threading.Thread.Sleep(5)

        Loop
        '-------------------------- Delimiter code set to program --------------------------
        If Interface_Renamed = 1 Then
            ' The delimiter is saved in intro_code and emptied, so the closing Ctrl-Z goes out on
            ' its own.
            intro_code = Comm_Delimiter
            Comm_Delimiter = ""
            RSobj.Delimiter = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            intro_code = USB_Delimiter
            USB_Delimiter = ""
            USBobj.Delimiter = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            intro_code = LAN_Delimiter
            LAN_Delimiter = ""
            LANobj.Delimiter = LAN_Delimiter
        End If

        If Interface_Renamed = 2 Then
            Rtim = DateAndTime.Timer
            Do While DateAndTime.Timer >= Rtim AndAlso DateAndTime.Timer < (Rtim + 0.5)
            Loop
        End If
        SplitedData = Chr(26)
        ' The write result is held until the delimiter has been restored.
        nResult = SGWrite(SplitedData)

        '-------update delimiter code
        If Interface_Renamed = 1 Then
            Comm_Delimiter = intro_code
            RSobj.Delimiter = Comm_Delimiter
        ElseIf Interface_Renamed = 2 Then
            USB_Delimiter = intro_code
            USBobj.Delimiter = USB_Delimiter
        ElseIf Interface_Renamed = 3 Then
            LAN_Delimiter = intro_code
            LANobj.Delimiter = LAN_Delimiter
        End If
        If nResult = False Then GoTo PGSet_error

        ' After a one-second busy wait, same pattern as SetMemorySwitch, the confirmation reply is
        ' read.
        Rtim = DateAndTime.Timer
        Do While DateAndTime.Timer >= Rtim AndAlso DateAndTime.Timer < (Rtim + 1)
        Loop

        System.Windows.Forms.Application.DoEvents()

        RcvData = ""
        If SGRead(RcvData, 0, False) = False Then GoTo PGSet_error

        ' A reply without the completion text is shown to the user, and control then falls through
        ' to PGSet_error, which returns False.
        If InStr(1, RcvData, StoreCompCode, vbBinaryCompare) = 0 Then
            MsgBox(RcvData, MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
            Act_Flg = False
            SetProgram = True
            Exit Function
        End If

PGSet_error:

        Act_Flg = False
        SetProgram = False

    End Function


    '------------------------------------------------------------------------------
    Public Function StartProgram(ByVal ProgramNumber As Short) As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : StartProgram
        '  Process : Runing  program
        '   Arguments : ProgramNumber ... Program number
        '   Return Value : True ... Normal end
        '------------------------------------------------------------------------------
        Dim RcvData As String                        '*
        Dim ProgramCheck() As String
        Dim ProgramNo As Mark204.ProgramNo

        ' PG_Stp is cleared before anything else, so a stop request left from an earlier run does
        ' not end this one at its first poll.
        PG_Stp = False
        ProgramNo = ProgramNumber

        ' Only program numbers 0 to 9 are accepted.
        If ProgramNumber < 0 Or ProgramNumber > 9 Then
            GoTo PGRUn_Error
        End If

        '******************* Execution flag ( act_flg ) = 1 or not 0 ? *******************
        If Check_2Act() = False Then Exit Function

        '******************* Program executed ********************************************
        '------ Program remote control OP = 3 ----------------------------
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.RemoteControl(3, ProgramNo)) = False Then GoTo PGRUn_Error

        '---------- Receive --------------------
        RcvData = ""
        ' Selecting the program with RemoteControl(3) must be answered "OK" before
        ' RemoteControl(4) is sent.
        If SGRead(RcvData, 0, False) = False Then GoTo PGRUn_Error
        If InStr(1, UCase(RcvData), "OK") = False Then GoTo PGRUn_Error

        '------ Program remote control OP = 4 ----------------------------
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.RemoteControl(4)) = False Then GoTo PGRUn_Error

        '---------- Receive --------------------
        RcvData = ""
        If SGRead(RcvData, 0, False) = False Then GoTo PGRUn_Error

        ' Once the start is acknowledged, Act_Flg stays claimed for the whole run, so other
        ' commands are refused until the loop below ends.
        If InStr(1, UCase(RcvData), "OK") = False Then GoTo PGRUn_Error

        Do

            System.Windows.Forms.Application.DoEvents()
            ' A stop asked for while this loop polls is sent from here, so the replies stay in order.
            If PG_Stp Then
                ' RemoteControl(5) is the same command StopProgram sends. On "OK" the loop ends
                ' and StartProgram returns True.
                If SGWrite(SGobj.RemoteControl(5)) = False Then GoTo PGRUn_Error
                RcvData = ""
                If SGRead(RcvData, 0, False) = False Then GoTo PGRUn_Error
                If InStr(1, UCase(RcvData), "OK") = False Then GoTo PGRUn_Error
                Exit Do
            End If
            '*********************************************************
            '*        Send data creation   ************************************
            '********************** Sending proccess ***********************
            '---------- Transmission --------------------
            If SGWrite(SGobj.InsideInformation(CShort(Mark204.xInsideInformation.stPrgStatus))) = False Then GoTo PGRUn_Error

            '---------- Receive --------------------
            RcvData = ""
            If SGRead(RcvData, 0, False) = False Then GoTo PGRUn_Error

            ProgramCheck = Split(RcvData, ",")
            ' UBound of 3 means four fields; any other count is treated as an error and returns
            ' False.
            If UBound(ProgramCheck) = 3 Then
                ' A second field of "0" means the program has finished. Any other value updates
                ' the progress labels and keeps polling.
                If ProgramCheck(1) = "0" Then
                    Exit Do
                Else
                    If Language Then
                        frmProgram.LblPrgNo.Text = "プログラムNo." & ProgramCheck(0)
                        frmProgram.LblPrgLine.Text = "行番号： " & ProgramCheck(2) & vbCrLf & "残回数： " & ProgramCheck(3)
                    Else
                        frmProgram.LblPrgNo.Text = "Program No." & ProgramCheck(0)
                        frmProgram.LblPrgLine.Text = "Line : " & ProgramCheck(2) & vbCrLf & "Remaining times: " & ProgramCheck(3)
                    End If
                End If
            Else
                GoTo PGRUn_Error
            End If
        Loop Until 0

        ' Reached through Exit Do, after either a finished program or an acknowledged stop.
        Act_Flg = False
        StartProgram = True

        Exit Function

PGRUn_Error:
        Act_Flg = False
        StartProgram = False
        Exit Function

    End Function


    '------------------------------------------------------------------------------
    Public Function StopProgram() As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : StopProgram
        '  Process : Forced stop of program
        '   Arguments :
        '   Return Value : True ... Normal end
        '------------------------------------------------------------------------------
        Dim RcvData As String                                '*

        ' While StartProgram holds Act_Flg and polls, PG_Stp asks it to send the stop itself.
        If Act_Flg Then
            PG_Stp = True
            Return True
        End If
        '* Send data creation ***************************************
        '********************************************************************
        '********************** Sending proccess ***********************
        '---------- Transmission --------------------
        If SGWrite(SGobj.RemoteControl(5)) = False Then GoTo PGStp_Error

        '---------- Receive --------------------
        RcvData = ""
        ' StopProgram does not call Check_2Act. Act_Flg is cleared on both exits.
        If SGRead(RcvData, 0, False) = False Then GoTo PGStp_Error

        ' Failure is returned when "OK" is missing, but Act_Flg is cleared either way.
        If InStr(1, UCase(RcvData), "OK") = False Then GoTo PGStp_Error
        Act_Flg = False
        ' PG_Stp is set after the controller answers OK. StartProgram resets it to False.
        PG_Stp = True
        Return True

PGStp_Error:
        Act_Flg = False
        Return False

    End Function


    '------------------------------------------------------------------------------
    Public Function Set_MS_Data(ByRef MSd As String) As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : Set_MS_Data
        '  Process : Received data is stored on the MS_data array
        '   Arguments : MSD .... received data
        '   Return Value : True ... Normal end
        '------------------------------------------------------------------------------
        Dim StrLen As Short                         '
        ' FieldStart marks where the current field begins, and SetDataIndex is the next MS_Data
        ' slot to fill.
        Dim FieldStart As Short
        Dim SeparatorPos As Short, FieldLength As Short
        Dim CharPos As Short
        Dim SetDataIndex As Short

        '*****************     Byte type length acquisition   *******************
        StrLen = Len(MSd)
        If StrLen < 0 Then Exit Function

        FieldStart = 1
        SetDataIndex = 1
        ' Each comma or Ctrl-Z closes a field. For example, "10,20,30" & Chr(26) stores 10, 20 and
        ' 30 in slots 1 to 3. A field with no separator after it is never stored, so "10,20"
        ' stores only 10.
        For CharPos = 1 To StrLen
            ' At most MSHIT (171) fields are stored; any further data is ignored.
            If SetDataIndex > MSHIT Then Exit For
            If Mid(MSd, CharPos, 1) = "," Or Mid(MSd, CharPos, 1) = Chr(26) Then
                SeparatorPos = CharPos
                FieldLength = SeparatorPos - FieldStart
                ' The field text is assigned to an Integer slot through Option Strict Off
                ' conversion.
                MS_Data(SetDataIndex) = Mid(MSd, FieldStart, FieldLength)
                SetDataIndex = SetDataIndex + 1
                FieldStart = SeparatorPos + 1
            End If
        Next CharPos

        Return True

    End Function

    '------------------------------------------------------------------------------
    Private Function DelGarbageMemory(ByVal Buf As String) As String
        '------------------------------------------------------------------------------
        '   Function Name : DelGarbageMemory
        '  Process : Garbage data (characters other than MS data) delete
        '   Arguments : Buf ... With garbage Receive data
        '   Return Value : Without garbage MS data
        '------------------------------------------------------------------------------
        '----- for USB -----
        Dim BlockStart As Integer, CutPos As Integer, i As Integer
        Dim m_BS As Integer, BlockCount As Integer
        Dim Block As String
        Dim BufDelG As String
        Dim DataBuf As String
        Dim ASCII As Integer

        '    End LF CR Delete
        m_BS = Len(Buf)                                        'Data Length
        BufDelG = ""
        ' For the USB path, the buffer is handled in 8-character blocks plus a remainder. A
        ' 20-character reply gives BlockCount 2 and a remainder of 4, so it is read as characters
        ' 1–8, 9–16 and 17–20.
        BlockCount = m_BS \ 8                                     'Quotient
        '            In case of the one character at end delimiter
        m_BS = m_BS Mod 8                                  'Remainder
        '-------------- Garbage data ASCII code without deletion -------------------*

        If Interface_Renamed = 2 Then
            '                                   'Is character <BlockStart> this end LF, CR?

            BlockStart = 1
            For i = 1 To BlockCount              'Data length
                Block = Mid(Buf, BlockStart, 8)
                ' A CR cuts only its own block. For example, "12,34" & vbCrLf & "5" keeps "12,34",
                ' and the next block is still appended in full.
                CutPos = InStr(Block, vbCr, vbBinaryCompare)
                If CutPos = 0 Then
                    BufDelG = BufDelG & Block
                Else
                    Block = Left(Block, CutPos - 1)
                    BufDelG = BufDelG & Block
                End If

                BlockStart = BlockStart + 8  'Argument of loop 1 byte increase
            Next i
            ' When the length is an exact multiple of 8, there is no remainder block to handle.
            If m_BS = 0 Then GoTo De_2

            '        End LF CR Delete
            '----------Until character 7 collected----------------
            Block = Mid$(Buf, BlockStart, m_BS)
            CutPos = InStr(Block, vbCr, vbBinaryCompare)
            If CutPos = 0 Then
                BufDelG = BufDelG & Block
            Else
                Block = Left(Block, CutPos - 1)
                BufDelG = BufDelG & Block          'Holding in reception character string
            End If

De_2:
            '        ----------- Garbage is deleted to the back from Z code reception -----------
            CutPos = InStr(BufDelG, Chr(26), vbBinaryCompare)
            ' Everything after the first Ctrl-Z is dropped, and the Ctrl-Z itself is kept, so
            ' Set_MS_Data can use it to close the last field.
            If CutPos Then
                BufDelG = Left(BufDelG, CutPos)
            End If
            Return BufDelG
        Else

            ' On other transports, only Ctrl-Z and printable ASCII 32 to 126 are kept, so CR, LF
            ' and other control bytes disappear.
            For i = 1 To Len(Buf)
                DataBuf = Mid(Buf, i, 1)
                ASCII = Asc(DataBuf)

                If ASCII = 26 Then        '\z=26 is read
                    BufDelG = BufDelG & DataBuf
                ElseIf ASCII >= 32 And ASCII <= 126 Then   'blank-~
                    BufDelG = BufDelG & DataBuf
                End If

            Next i

            Return BufDelG
        End If

    End Function

    '------------------------------------------------------------------------------
    Private Function DelGarbageProgram(ByVal Buf As String) As String
        '------------------------------------------------------------------------------
        '   Function Name : DelGarbageProgram
        '  Process : Garbage data (characters other than program data) delete
        '   Arguments : Buf ... With garbage Receive data
        '   Return Value : Without garbage MS data
        '------------------------------------------------------------------------------
        '----- for USB -----
        Dim BlockCount As Integer, BlockStart As Integer, i As Integer, Index As Integer, ASCII As Integer
        Dim RestLen As Integer, CutPos As Integer
        Dim Block As String
        Dim Part As String
        Dim BufDel As String, BufDelG As String
        Dim DataBuf$

        '    End LF CR Delete
        Index = Len(Buf)                                        'Data Length
        BufDel = ""
        BufDelG = ""
        ' The program path uses 64-character blocks, with the same quotient-and-remainder split as
        ' DelGarbageMemory.
        BlockCount = Index \ 64                                     'Quotient
        '            In case of the one character at end delimiter
        RestLen = Index Mod 64                                  'Remainder
        '-------------- Garbage data ASCII code without deletion -------------------*

        If Interface_Renamed = 2 Then
            '                                   'Is character <m_POF> this end LF, CR?
            BlockStart = 1
            For i = 1 To BlockCount              'Data length
                Block = Mid(Buf, BlockStart, 64)
                CutPos = InStr(Block, vbCr, vbBinaryCompare)
                If CutPos = 0 Then
                    BufDel = BufDel & Block
                Else
                    ' The text before a CR is kept and vbCrLf is appended in its place, so line
                    ' breaks survive. The rest of that block after the CR, including any LF, is
                    ' dropped.
                    Part = Left(Block, CutPos - 1)
                    BufDel = BufDel & Part
                    '        Add delimiter at the end of each row (mmc)
                    BufDel = BufDel & vbCrLf
                    '    End LfCR Delete
                End If

                BlockStart = BlockStart + 64  'Argument of loop 1 byte increase
            Next i
            If RestLen = 0 Then GoTo De_PG2

            '        End LF CR Delete
            '            Until character 7 collected
            Part = Mid$(Buf, BlockStart, RestLen)
            CutPos = InStr(Part, vbCr, vbBinaryCompare)
            If CutPos = 0 Then
                BufDel = BufDel & Part
            Else
                Part = Left(Part, CutPos - 1)
                BufDel = BufDel & Part          'Holding in reception character string

                '        Add delimiter at the end of each row (mmc)
                BufDel = BufDel & vbCrLf
                '    End LfCR Delete
            End If

De_PG2:
            ' The text is cut just after the first Ctrl-Z. GetProgram then finds that Ctrl-Z with
            ' InStrRev and drops it.
            CutPos = InStr(BufDel, Chr(26), vbBinaryCompare)
            If CutPos Then
                BufDel = Left(BufDel, CutPos)
            End If

            Return BufDel
        Else    'USB = NO

            ' On other transports, CR and LF are kept along with Ctrl-Z and printable ASCII, so
            ' the program keeps its line structure.
            For i = 1 To Index
                DataBuf = Mid(Buf, i, 1)
                ASCII = Asc(DataBuf)

                If ASCII = 26 Then        '\z=26 is read
                    BufDelG = BufDelG & DataBuf
                ElseIf ASCII = 13 Then     ' CR is left.
                    BufDelG = BufDelG & DataBuf
                ElseIf ASCII = 10 Then     ' LF is left.
                    BufDelG = BufDelG & DataBuf
                ElseIf ASCII >= 32 And ASCII <= 126 Then   'blank~
                    BufDelG = BufDelG & DataBuf
                End If
            Next i

            Return BufDelG
        End If

    End Function

    Public Function GetIP(ByRef MemIP As String) As Boolean
        '------------------------------------------------------------------------------
        '   Function Name : GetIP()
        '  Process : Read IP adress of memory swtich data
        '   Argument : nothing
        '   Return Value : True ... Readout success, False ... Failure Readout
        '------------------------------------------------------------------------------

        Dim m_Buf As String                         '* Send string
        Dim m_IPaddress As String, bResult As Boolean
        Dim RcvBuf As String

        RcvBuf = ""
        m_Buf = ""

        Dim m_IP(3) As String, i As Integer

        ' Same claim-then-wait order as the memory-switch transfers: Act_Flg first, then idle
        ' confirmation through Wait_Ready or Wait_Ready_HIT depending on Mode_Ctl.
        If Check_2Act() = False Then Exit Function

        If Mode_Ctl Then    ' Single mode
            If Wait_Ready() = False Then GoTo MSGet_Error
        Else        ' Plural mode
            If Wait_Ready_HIT(AxesNo) = False Then GoTo MSGet_Error
        End If

        ' Four queries, "?:I1" to "?:I4", each return one part of the address, with a 300 ms pause
        ' before and after every read.
        For i = 0 To 3
            m_Buf = "?:I" & (i + 1)
            bResult = SGWrite(m_Buf)
            If bResult = False Then GoTo MSGet_Error

            System.Threading.Thread.Sleep(300)  ' Add 1Waite 220ms min.

            bResult = SGRead(RcvBuf, 0, True)                    'Terminate TimeCheck No Check 20ms
            If bResult = False Then GoTo MSGet_Error

            ' Trailing CR and LF are trimmed so that only the part's text is joined.
            m_IP(i) = RcvBuf.TrimEnd(ControlChars.Cr, ControlChars.Lf)

            System.Threading.Thread.Sleep(300)  ' Add 1Waite 220ms min.
        Next
        ' The four parts are joined with dots in query order, I1 first.
        m_IPaddress = m_IP(0) & "." & m_IP(1) & "." & m_IP(2) & "." & m_IP(3)

        MemIP = m_IPaddress
        GetIP = True
        Act_Flg = False
        Exit Function

MSGet_Error:
        Act_Flg = False
        ' On failure, MemIP receives the dashed placeholder instead of a partly read address, and
        ' the function returns False.
        MemIP = "---.---.---.---"   ' Default IP Address

        GetIP = False
        Exit Function
    End Function

End Module
