' Sends the chosen setup items to the connected device in a fixed order and returns True when
' every selected step succeeds. Each True parameter selects one item, and its value comes from the
' matching GlobalVariables.Setup_value_n. Each command is built by an SGobj method, followed by
' Comm_Delimiter, and sent with SGWrite. When GlobalVariables.ACK_type is 1, one reply is read
' with SGRead and checked for OK or NG. The per-axis items are sent only when
' GlobalVariables.System_type is 1. Any failure jumps to ERR_THROUGH, which clears Act_Flg, and
' SetupNumberWrite flags are cleared for each item written.
Partial Friend Class frmMemorySw
	Inherits System.Windows.Forms.Form
	
	''' <summary>セットアップシーケンス</summary>
	'''
	''' <param name="SetupNumber1">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber2">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber3">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber4">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber5">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber6">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber7">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber8">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber9">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber10">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber11">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber12">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber13">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber14">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber15">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber16">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber17">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber18">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber19">セットアップナンバー指定 1=Read、0=Write</param>
	''' <param name="SetupNumber20">セットアップナンバー指定 1=Read、0=Write</param>
	Public Function SetSetupTORVORIO02A(ByVal SetupNumber1 As Boolean, ByVal SetupNumber2 As Boolean, ByVal SetupNumber3 As Boolean, ByVal SetupNumber4 As Boolean, ByVal SetupNumber5 As Boolean, ByVal SetupNumber6 As Boolean, ByVal SetupNumber7 As Boolean, ByVal SetupNumber8 As Boolean, ByVal SetupNumber9 As Boolean, ByVal SetupNumber10 As Boolean, ByVal SetupNumber11 As Boolean, ByVal SetupNumber12 As Boolean, ByVal SetupNumber13 As Boolean, ByVal SetupNumber14 As Boolean, ByVal SetupNumber15 As Boolean, ByVal SetupNumber16 As Boolean, ByVal SetupNumber17 As Boolean, ByVal SetupNumber18 As Boolean, ByVal SetupNumber19 As Boolean, ByVal SetupNumber20 As Boolean) As Boolean
		Dim Reply As String = ""
        Dim repno, nam As Short
		Dim loopcount As Short = 1
		' Stays True unless the ERR_THROUGH path runs, which sets it to False; the normal Return
		' hands back True.
		Dim result As Boolean = True
        Dim Sys_type, k, l As Short '軸を指定する変数
        Dim flgSysTypeChg As Boolean = False '' システムタイプを変更する場合には警告メッセージを発行するためのフラグ
        Dim t_systype As Short = 0
        Dim t_ms As String = "" '' 警告メッセージに入れるシステムタイプを文字列で指定する

        Try

            ''システムタイプ１
            If SetupNumber1 Then
                ' The requested system type is kept here so it can be compared with the model
                ' string the device reports below.
                t_systype = GlobalVariables.Setup_value_1


                ' The device-name query is sent twice. The reply to the first is read, then
                ' overwritten by the second, and only the second reply is checked against the
                ' model names.
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter) = True Then
                Else
                    GoTo ERR_THROUGH
                End If
                ' A 100 ms pause separates each query from its read. The reply is read with no
                ' ACK_type check, since this query always returns data.
                System.Threading.Thread.Sleep(100)
                Reply = ""
                If SGRead(Reply) = True Then
                Else
                    GoTo ERR_THROUGH
                End If

                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter) = True Then
                Else
                    GoTo ERR_THROUGH
                End If
                System.Threading.Thread.Sleep(100)
                Reply = ""
                If SGRead(Reply) = True Then
                Else
                    GoTo ERR_THROUGH
                End If
                ''2014.11.06 機種の選択ミスを警告
                If Mid(Reply, 1, 12) = "TORVORIO-02A" Then
                    If t_systype = 0 Then
                        flgSysTypeChg = False
                    Else
                        flgSysTypeChg = True
                    End If
                End If

                If Mid(Reply, 1, 12) = "TORVORIO-02B" Then
                    If t_systype = 1 Then
                        flgSysTypeChg = False
                    Else
                        flgSysTypeChg = True
                    End If
                End If
                ''
                If SGWrite(SGobj.SystemType(GlobalVariables.Setup_value_1) & Comm_Delimiter) = True Then
                Else
                    GoTo ERR_THROUGH
                End If

                ' With ACK_type 1, the device answers every command. Substring(1, 2) looks at the
                ' second and third characters, so the reply's first character is skipped. A reply
                ' shorter than three characters throws, and the Catch sends it to ERR_THROUGH. A
                ' reply that is neither OK nor NG is accepted and the sequence goes on.
                If GlobalVariables.ACK_type = 1 Then

                    Reply = ""
                    If SGRead(Reply) = True Then
                        If Reply.Substring(1, 2) = "OK" Then

                        ElseIf Reply.Substring(1, 2) = "NG" Then
                            GoTo ERR_THROUGH
                        End If
                    Else
                        GoTo ERR_THROUGH
                    End If

                End If

            End If


            ' The axis items 2 to 20 are sent only when the current global System_type is 1; this
            ' method does not update it from Setup_value_1. With any other value, only the system
            ' type step and the local ACK update further down run.
            If GlobalVariables.System_type = 1 Then

                ''分周比(ゲタの設定)軸1
                If SetupNumber2 Then
                    ' Odd-numbered items from here on (3, 5, ..., 13) address axis T2, and
                    ' even-numbered ones address axis T1. Each pair shares one SGobj builder.
                    If SGWrite(SGobj.DirectionChange(GlobalVariables.Setup_value_2, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    ' The write flag is cleared as soon as SGWrite succeeds, before the
                    ' acknowledgement is read. An NG reply still exits with this flag already
                    ' cleared.
                    SetupNumberWrite(2) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If

                ''分周比(ゲタの設定)軸2
                If SetupNumber3 Then
                    ' Same pattern as item 2, for axis T2, using Setup_value_3.
                    If SGWrite(SGobj.DirectionChange(GlobalVariables.Setup_value_3, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(3) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''リミットセンサロジック軸1
                If SetupNumber4 Then
                    ' Limit sensor logic for axis T1; item 5 sends the same setting for axis T2.
                    If SGWrite(SGobj.LimitSensorLogic(GlobalVariables.Setup_value_4, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(4) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''リミットセンサロジック軸2
                If SetupNumber5 Then
                    If SGWrite(SGobj.LimitSensorLogic(GlobalVariables.Setup_value_5, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(5) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''原点センサロジック軸1
                If SetupNumber6 Then
                    ' Origin sensor logic per axis: item 6 goes to T1 and item 7 to T2.
                    If SGWrite(SGobj.OrigineSensorLogic(GlobalVariables.Setup_value_6, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(6) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''原点センサロジック軸2
                If SetupNumber7 Then
                    If SGWrite(SGobj.OrigineSensorLogic(GlobalVariables.Setup_value_7, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(7) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''ニアーセンサロジック軸1
                If SetupNumber8 Then

                    ' Near sensor logic per axis: item 8 goes to T1 and item 9 to T2.
                    If SGWrite(SGobj.NearSensorLogic(GlobalVariables.Setup_value_8, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(8) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''ニアーセンサロジック軸2
                If SetupNumber9 Then
                    If SGWrite(SGobj.NearSensorLogic(GlobalVariables.Setup_value_9, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(9) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''原点復帰方式軸1
                If SetupNumber10 Then
                    ' Return-to-origin method per axis: item 10 goes to T1 and item 11 to T2.
                    If SGWrite(SGobj.MethodOfReturnToOrigine(GlobalVariables.Setup_value_10, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(10) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''原点復帰方式軸2
                If SetupNumber11 Then
                    If SGWrite(SGobj.MethodOfReturnToOrigine(GlobalVariables.Setup_value_11, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(11) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''分割数設定軸1
                If SetupNumber12 Then
                    ' Division count per axis: item 12 goes to T1 and item 13 to T2.
                    If SGWrite(SGobj.DivisionSet(GlobalVariables.Setup_value_12, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(12) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''分割数設定軸2
                If SetupNumber13 Then
                    If SGWrite(SGobj.DivisionSet(GlobalVariables.Setup_value_13, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(13) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If


                ''応答メッセージ
                If SetupNumber14 Then
                    ' No reply is read after this command, whatever ACK_type is. The local ACK
                    ' state is only updated after all later commands, so items 15 to 20 are still
                    ' checked under the old ACK_type.
                    If SGWrite(SGobj.ACKset(GlobalVariables.Setup_value_14) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(14) = False
                End If

                ''数値設定軸1
                If SetupNumber15 Or SetupNumber16 Or SetupNumber17 Then
                    ' Speed and origin values travel together in one command. If any of items 15,
                    ' 16 or 17 is selected, all three current values are sent, so an unselected
                    ' one is sent with whatever value it holds.
                    If SGWrite(SGobj.SetSpeedOrigin(TORVORIO02A.AxisNumber2W.AxisT1, GlobalVariables.Setup_value_15, GlobalVariables.Setup_value_16, GlobalVariables.Setup_value_17) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    ' All three flags are cleared because all three values were sent in the single
                    ' command.
                    SetupNumberWrite(15) = False : SetupNumberWrite(16) = False : SetupNumberWrite(17) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If

                ''数値設定軸2
                If SetupNumber18 Or SetupNumber19 Or SetupNumber20 Then
                    ' Same combined command for axis T2, built from Setup_value_18 to
                    ' Setup_value_20.
                    If SGWrite(SGobj.SetSpeedOrigin(TORVORIO02A.AxisNumber2W.AxisT2, GlobalVariables.Setup_value_18, GlobalVariables.Setup_value_19, GlobalVariables.Setup_value_20) & Comm_Delimiter) = True Then
                    Else
                        GoTo ERR_THROUGH
                    End If
                    SetupNumberWrite(18) = False : SetupNumberWrite(19) = False : SetupNumberWrite(20) = False

                    If GlobalVariables.ACK_type = 1 Then

                        Reply = ""
                        If SGRead(Reply) = True Then
                            If Reply.Substring(1, 2) = "OK" Then

                            ElseIf Reply.Substring(1, 2) = "NG" Then
                                GoTo ERR_THROUGH
                            End If
                        Else
                            GoTo ERR_THROUGH
                        End If

                    End If
                End If

            End If


            ''ACK設定
            If SetupNumber14 Then
                ' This runs outside the System_type check, so the local ACK mode follows
                ' Setup_value_14 even when the ACK command itself was not sent. Only the value 1
                ' turns ACK on. Any other value, for example 2, sets ACK_type to 0, sets Mode_ACK
                ' to False and resets Setup_value_14 to 0.
                If GlobalVariables.Setup_value_14 = 1 Then
                    GlobalVariables.ACK_type = 1 : Mode_ACK = True : GlobalVariables.Setup_value_14 = 1
                Else
                    GlobalVariables.ACK_type = 0 : Mode_ACK = False : GlobalVariables.Setup_value_14 = 0
                End If
            End If


            ''2014.11.06 機種の選択ミスを警告
            If flgSysTypeChg = True Then

                ' The warning is shown only after every selected item has been sent. It does not
                ' affect the return value.
                Beep()

                ' The letter reflects the requested type, not the detected model. Setup_value_1 =
                ' 0 gives "A", and any other value gives "B".
                If GlobalVariables.Setup_value_1 = 0 Then
                    t_ms = "A"
                Else
                    t_ms = "B"
                End If

                ' Langage True selects the Japanese text; otherwise the English text is shown.
                ' Both ask for the device to be powered on again.
                If Langage = True Then ''日本語
                    MessageBox.Show("system type" & t_ms & " に変更するために" + vbCrLf + "TORVORIO-02Aの電源を再投入してください。", "注意:", MessageBoxButtons.OK)
                Else
                    MessageBox.Show("Please return on power of TORVORIO-02A" + vbCrLf + " because it need to change to system type " & t_ms & ".", "ATTENTION:", MessageBoxButtons.OK)
                End If
                Beep()
            End If
            ''

        Catch ex As Exception
            ' VB allows a GoTo out of a Catch block to a label outside the Try. Any exception,
            ' including a reply too short for Substring, ends on the common failure exit.
            GoTo ERR_THROUGH
        End Try

        ' This is reached only when no step jumped to ERR_THROUGH. Act_Flg is left unchanged on
        ' success.
        Return result

ERR_THROUGH:
        ' Every failure path ends here. Act_Flg is cleared and False is returned, and items
        ' already sent stay written on the device.
        Act_Flg = False : result = False
        Return result


    End Function
End Class
