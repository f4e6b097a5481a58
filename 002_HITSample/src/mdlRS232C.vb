''' <summary>
''' Sends, receives, opens and closes through one of three transport objects, picked by
''' Interface_Renamed (1 serial, 2 USB, 3 LAN). On failure each routine shows a message box in
''' Japanese or English, depending on Language, and returns False. SGRead polls the chosen object
''' and appends chunks until one of four things happens: the interface's delimiter appears, Rnum
''' characters arrive, TerminalEnd_Flg is set, or the timeout passes. Unless MonitorFlg is set, it
''' then strips unprintable characters with DelGarbage. SGOpen opens a device only when it is not
''' already open. SGClose rebuilds the LAN object while keeping its connection settings.
''' </summary>
Module mdlRS232C

    ''' <summary>
    ''' SGRead tests this at the top of every polling pass. When it is True, the loop ends and
    ''' SGRead returns True without copying the buffered text into Rcmd.
    ''' </summary>
    Public TerminalEnd_Flg As Boolean

    ''------------------------------------------------------------------------------
    '' Function :SGWrite
    '' Description: Send communication commands after drive operation of COM port, USB, driver
    '' Arguments:
    '' A.WCMD:(In) Send characters
    '' Return Value:
    '' True : Normal
    '' False: Abnormal
    ''------------------------------------------------------------------------------
    Public Function SGWrite(ByRef Wcmd As String) As Boolean
        On Error GoTo L1

        Dim msg As String
        Dim Sts As Boolean

        ' Any Interface_Renamed value other than 1, 2 or 3 sends nothing and still returns True.
        If Interface_Renamed = 1 Then
            ' The serial and LAN write results are not checked, so only a failed USB write reaches
            ' the error message.
            RSobj.SGIOWrite(Wcmd)

        ElseIf Interface_Renamed = 2 Then
            Sts = USBobj.SGIOWrite(Wcmd)
            System.Threading.Thread.Sleep(10)
            If Sts = False Then GoTo L1
        ElseIf Interface_Renamed = 3 Then
            LANobj.SGIOWrite(Wcmd)
            Application.DoEvents()
        End If

        SGWrite = True
        Exit Function

L1:
        If Language = True Then
            msg = "送信時にエラーが発生しました。"
        Else
            msg = "Error occurred at the transmission."
        End If

        MsgBox(msg, vbCritical, My.Application.Info.Title)

        SGWrite = False
    End Function

    ''------------------------------------------------------------------------------
    '' Function : SGRead
    '' Description : Receives control response signals from slave of COM port or USB driver
    '' Arguments :
    ''   A. RCMD   : (Out)receive characters
    ''   B. RNum   : (In)receive character specified(default)
    ''   C. TmMsg  : (In)timeout message show(default)
    '' Return Values
    '' True    : Normal
    '' False   : Abnormal
    ''------------------------------------------------------------------------------
    Public Function SGRead(ByRef Rcmd As String, Optional ByRef Rnum As Short = 0, Optional ByRef tmmsg As Boolean = True) As Boolean
        Dim Sts As Boolean
        Dim TResult As Boolean
        Dim Sbuf As String
        Dim MsgStr As String
        Dim RtnCmd As String
        Dim TmpCmd As String
        Dim RsTemp As Boolean
        Dim TmpStr As String
        Dim RStr As String
        Dim RspTimeOut As Short
        Dim BeginTime As Object

        ' RsTemp keeps the loop running; only the delimiter or Rnum checks set it to False.
        RsTemp = True
        On Error GoTo L1
        TmpCmd = ""
        '通信終了まで通信を受信、Split するとファイルに取り込んだ文字の一部が、取り込まれないため文字が欠ける
        RStr = ""
        ' When Interface_Renamed is outside 1-3, RStr stays empty and RspTimeOut stays 0, so only
        ' Rnum or TerminalEnd_Flg can end the loop.
        If Interface_Renamed = 1 Then
            RStr = Comm_Delimiter
            RspTimeOut = Comm_Timeout
        ElseIf Interface_Renamed = 2 Then
            RStr = USB_Delimiter
            RspTimeOut = USB_TimeOut
        ElseIf Interface_Renamed = 3 Then
            RStr = LAN_Delimiter
            RspTimeOut = LAN_TimeOut
        End If
        ' Timer counts seconds since midnight, so the timeout below is a seconds count added to
        ' this start value.
        BeginTime = DateAndTime.Timer
        '受信が途中の時もあるため、受信が完了するまで継続する時
        Do While RsTemp = True
            ' The Terminal's Close sets TerminalEnd_Flg: its read ends here.
            If TerminalEnd_Flg = True Then Exit Do
            If Interface_Renamed = 1 Then
                Sbuf = ""
                ' The serial and LAN read status is ignored; an empty chunk just leads to another
                ' pass.
                Sts = RSobj.SGIORead(Sbuf, 0)
                If Sbuf <> "" Then
                    TmpCmd = TmpCmd & Sbuf
                    Sbuf = ""
                End If
            ElseIf Interface_Renamed = 2 Then
                Sleep(USBReadWait)
                Application.DoEvents()
                Sbuf = ""
                Sts = USBobj.SGIORead(Sbuf, 0)
                System.Threading.Thread.Sleep(10)
                ' After each USB read, listening stops on the USB slot at index ID - 1 before the
                ' next pass.
                TResult = USBobj.SG_USBStopListen(USBobj.ID - 1)

                System.Threading.Thread.Sleep(10)

                ' A failed USB read goes straight to the reception error, with Rcmd unchanged.
                If Sts = False Then GoTo L1
                If Sbuf = "" Then
                Else
                    TmpCmd = TmpCmd & Sbuf
                End If
            ElseIf Interface_Renamed = 3 Then
                Sbuf = ""
                Sts = LANobj.SGIORead(Sbuf, 0)
                Application.DoEvents()
                If Sbuf <> "" Then
                    TmpCmd = TmpCmd & Sbuf
                    Sbuf = ""
                End If
            End If

            '通常通信用
            If RStr <> "" Then
                ' Rcmd gets the whole buffer, including the delimiter and any bytes received after
                ' it.
                If InStr(1, TmpCmd, RStr) <> 0 Then
                    Rcmd = TmpCmd
                    RsTemp = False
                End If
            End If
            '特殊処理用
            If Rnum <> 0 Then
                ' Fixed-length mode: with Rnum = 5, a buffer of 7 characters ends the loop and is
                ' returned whole.
                If Len(TmpCmd) >= Rnum Then
                    Rcmd = TmpCmd
                    RsTemp = False
                End If
            End If

            ' With a zero timeout the loop has no exit other than the delimiter, Rnum or TerminalEnd_Flg.
            If RspTimeOut <> 0 Then
                ' The second test catches Timer wrapping at midnight. With BeginTime = 86399.5 and
                ' a next reading of 0.2, the wait times out at once instead of hanging.
                If DateAndTime.Timer > (BeginTime + RspTimeOut) Or DateAndTime.Timer < BeginTime Then
                    If tmmsg = True Then
                        If Language = True Then
                            MsgStr = "通信タイムアウトです。"
                        Else
                            MsgStr = "Communication is timeout."
                        End If
                        MsgBox(MsgStr, vbExclamation, My.Application.Info.Title)
                    End If
                    ' On timeout, the partial buffer goes back uncleaned and the function returns
                    ' its default False.
                    Rcmd = TmpCmd
                    Exit Function
                End If
            End If

        Loop

        ' Reached when the delimiter or Rnum condition or TerminalEnd_Flg ended the loop.
        SGRead = True
        ' In monitor mode the raw reply, control bytes included, reaches the caller.
        If MonitorFlg = False Then
            TmpStr = DelGarbage(Rcmd)
            Rcmd = TmpStr
        End If

        Exit Function

L1:
        If Language = True Then
            MsgStr = "受信時にエラーが発生しました。"
        Else
            MsgStr = "Error occurred at the reception."
        End If
        MsgBox(MsgStr, vbCritical, My.Application.Info.Title)

        SGRead = False

    End Function

    ''------------------------------------------------------------------------------
    '' Function:SGOpen
    '' Description:To open the COM port, USB, driver
    '' Argument: void
    '' Return Value:
    '' True : Normal
    '' False : Abnormal
    ''------------------------------------------------------------------------------
    Public Function SGOpen() As Boolean
        On Error GoTo L1
        Dim MsgStr As String

        If Interface_Renamed = 1 Then
            ' The serial read-stop flag is cleared on every call, even when the port is already
            ' open.
            RSobj.IO_Read_Stop = False
            ' A device that is already open is reused, so calling SGOpen again does not reopen it.
            If RSobj.IO_Open_State = False Then
                If RSobj.SGIOOpen = False Then GoTo L1
            End If
        ElseIf Interface_Renamed = 2 Then
            If USBobj.IO_Open_State = False Then
                If USBobj.SGIOOpen = False Then GoTo L1
            End If
        ElseIf Interface_Renamed = 3 Then
            If LANobj.IO_Open_State = False Then
                If LANobj.SGIOOpen = False Then GoTo L1
            End If
        End If
        SGOpen = True
        Exit Function

L1:
        If Language = True Then
            MsgStr = "デバイスOPEN時にエラーが発生しました。"
        Else
            MsgStr = "Error occurred at the device open."
        End If
        MsgBox(MsgStr, vbCritical, My.Application.Info.Title)
        SGOpen = False

    End Function

    ''------------------------------------------------------------------------------
    '' Function:SGClose
    '' Description: To close the COM port, USB
    '' Argument: void
    '' Return Value:
    '' True : Normal
    '' False : Abnormal
    ''------------------------------------------------------------------------------
    Public Function SGClose() As Boolean
        On Error GoTo L0
        Dim MsgStr As String
        Dim TmpDelimiter As String
        Dim TmpTimeOut As Integer, TmpSGPort As Integer
        Dim TmpAddr As String
        TmpDelimiter = ""
        ' For an unknown interface nothing is closed, and the result is still True.
        If Interface_Renamed = 1 Then
            RSobj.SGIOClose()
            RSobj.IO_Read_DoEvents = True
        ElseIf Interface_Renamed = 2 Then
            USBobj.SGIOClose()
            USBobj.IO_Read_DoEvents = True
        ElseIf Interface_Renamed = 3 Then
            'ELD-Sync7 20041008
            TmpDelimiter = LANobj.Delimiter
            ' These four LAN settings are saved first because LANobj is replaced below. Only they
            ' carry over to the new SGLAN object.
            TmpTimeOut = LANobj.TimeOut
            TmpSGPort = LANobj.PortNum
            TmpAddr = LANobj.Host
            LANobj.SGIOClose()
            LANobj.IO_Read_DoEvents = True
            '
            LANobj = New SGLAN
            LANobj.Delimiter = TmpDelimiter
            LANobj.TimeOut = TmpTimeOut
            LANobj.PortNum = TmpSGPort
            LANobj.Host = TmpAddr
            'ELD-Sync7 20041008
        End If

        SGClose = True
        Exit Function

L0:
        If Language = True Then
            MsgStr = "デバイスCLOSE時にエラーが発生しました。"
        Else
            MsgStr = "Error occurred at the device close."
        End If
        MsgBox(MsgStr, vbCritical, My.Application.Info.Title)
        SGClose = False

    End Function

    ''------------------------------------------------------------------------------
    '' Function: Div_Port_Str
    '' Description: Of the decomposition COM port
    '' Arguments :
    ''   Setting: (in)COMSetting
    ''   Div: (In)place to divide
    '' Return Value :COM port
    ''------------------------------------------------------------------------------
    Public Function Div_Port_Str(ByRef Settings As String, ByRef Div As Short) As String
        ' Splits a comma-separated settings string and returns field Div (1-4). For example,
        ' "COM1,9600,8,N" with Div = 2 gives "9600". Any other Div returns "".
        Dim Dum1, Dum2, Dum3, Dum4 As String
        Dim MojiVL, FCDoll, FCHstr As Short

        MojiVL = Len(Settings)

        'First
        FCDoll = 1
        ' Fields 1 to 3 each need a following comma; InStr gives the comma position that ends the
        ' field.
        FCHstr = InStr(FCDoll, Settings, ",")
        ' The length is the comma position minus the start. For field 2 of "COM1,9600,8,N" that is
        ' Mid(s, 6, 10 - 6) = "9600".
        Dum1 = Mid(Settings, FCDoll, FCHstr - FCDoll)
        If Div = 1 Then
            Div_Port_Str = Dum1
            Exit Function
        End If
        'Second
        FCDoll = FCHstr + 1
        FCHstr = InStr(FCDoll, Settings, ",")
        Dum2 = Mid(Settings, FCDoll, FCHstr - FCDoll)
        If Div = 2 Then
            Div_Port_Str = Dum2
            Exit Function
        End If
        'Third
        FCDoll = FCHstr + 1
        FCHstr = InStr(FCDoll, Settings, ",")
        Dum3 = Mid(Settings, FCDoll, FCHstr - FCDoll)
        If Div = 3 Then
            Div_Port_Str = Dum3
            Exit Function
        End If
        'Fourth
        FCDoll = FCHstr + 1
        ' The fourth field is everything after the third comma. In the example, the length is 13 -
        ' 12 = 1, which yields "N".
        FCHstr = MojiVL - FCHstr
        Dum4 = Mid(Settings, FCDoll, FCHstr)
        If Div = 4 Then
            Div_Port_Str = Dum4
            Exit Function
        End If

        Div_Port_Str = ""

    End Function

    ''------------------------------------------------------------------------------
    '' Function: DelGarbage
    '' Description : Receive data buffer is purged unnecessary data
    '' Argument: Bufm (in) receive data
    '' Return Value : Purged data
    ''------------------------------------------------------------------------------
    Private Function DelGarbage(ByRef Buf As String) As String

        ' num is never used in the filter loop.
        Dim num, i As Short

        Dim str_lm As Short
        Dim str_na As Short
        Dim Moji As String
        str_lm = Len(Buf)

        DelGarbage = ""

        ' Keeps LF (10), CR (13), character 26 and printable ASCII 32-126, and drops everything
        ' else, so delimiters made of CR/LF survive. An empty buffer returns "".
        For i = 1 To str_lm
            Moji = Mid(Buf, i, 1)
            str_na = Asc(Moji)
            If str_na = 10 Then
                DelGarbage = DelGarbage & Moji
            ElseIf str_na = 13 Then
                DelGarbage = DelGarbage & Moji
            ElseIf str_na = 26 Then
                DelGarbage = DelGarbage & Moji
            ElseIf str_na >= 32 And str_na <= 126 Then
                DelGarbage = DelGarbage & Moji
            Else
            End If
        Next

    End Function

End Module
