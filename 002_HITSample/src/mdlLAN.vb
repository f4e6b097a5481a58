''' <summary>
''' Telnet login handshake for the LAN link; works on the shared bytReceiveData and bytSendData
''' buffers and the LAN_TelnetInfo_flg flag.
''' </summary>
Module mdlLAN

    ''------------------------------------------------------------------------------
    '' Function: Telnet_Wait
    '' Description: Receive telnet data
    ''Arguments: void
    '' Return Values:
    '' True: Normal
    '' False: Abnormal
    ''------------------------------------------------------------------------------
    Public Function Telnet_Wait() As Boolean
        ' Lets the form process queued events before the thread blocks in the fixed 500 ms wait.
        Application.DoEvents()
        'ELD-IIIは408ms(CR送信後、ポート上でスイープするのは408ms)
        Sleep(500)
        ' Reads once after the delay with no retry; a False here ends Telnet_Connect or
        ' Telnet_Pass with failure.
        If LANobj.Telnet_Read() = True Then
            Telnet_Wait = True
        Else
            Telnet_Wait = False
        End If
        Exit Function

    End Function

    ''------------------------------------------------------------------------------
    '' Function: Telnet_Connect
    '' Description : Connection of telnet
    '' Argument : void
    '' Return Value:
    '' True : Normal
    '' False : Abnormal
    ''------------------------------------------------------------------------------
    Public Function Telnet_Connect() As Boolean
        Dim Status As Boolean
        Status = True
        ' Cleared first so a flag left set by an earlier session cannot end the loop before any
        ' reply is read.
        LAN_TelnetInfo_flg = False
        ' No count limit: the loop ends only when SetTelnetOption sets the flag or a read or write
        ' fails.
        Do
            If LAN_TelnetInfo_flg = True Then
                Exit Do
            End If
            If Telnet_Wait() = False Then
                Status = False
                Exit Do
            End If
            If SetTelnetOption() = False Then
                Status = False
                Exit Do
            End If
        Loop
        Telnet_Connect = Status

    End Function

    ''------------------------------------------------------------------------------
    '' Function: Telnet_Pass
    '' Description: Telnet passwords
    '' Argument : void
    '' Return Value :
    '' True : Normal
    '' False : Abnormal
    '' Comment : In RS-232C PRIOR INPUT, Password is output if sent [CR]    
    '' Received = "RS232C" CCHR$(13) & CHR$(10) & "/>")
    ''------------------------------------------------------------------------------
    Public Function Telnet_Pass() As Boolean
        Dim Status As Boolean
        Status = True
        ' Cleared here too, because the flag set by Telnet_Connect would otherwise end this loop
        ' at once.
        LAN_TelnetInfo_flg = False

        Do
            ' Checks the reply already in bytReceiveData before reading again, so the first pass
            ' sees the last reply from Telnet_Connect.
            If SetTelnetPass() = False Then
                Status = False
                Exit Do
            End If
            If LAN_TelnetInfo_flg = True Then
                Exit Do
            End If
            If Telnet_Wait() = False Then
                Status = False
                Exit Do
            End If
        Loop
        Telnet_Pass = Status

    End Function

    ''------------------------------------------------------------------------------
    '' Function: SetTelnetOption
    '' Description : Setting of telnet
    '' Argument : void
    '' Return Value :
    '' True: Normal
    '' False:Abnormal
    '' Comment : Fixed'240'  -> '225'
    ''------------------------------------------------------------------------------
    Public Function SetTelnetOption() As Boolean
        On Error GoTo L0

        SetTelnetOption = True
        'in case of ELD-II 10+2 connection of password 
        If UBound(bytReceiveData) = 11 Then
            'Array <- {&HFF & &HFB & &H18 & &HFF & &HFA & &H18 & &H0 & &H56 & &H54 & &H31 & &H31 & &H30 & &HFF & &HF0 & &HFF & &HFD & &H3 }
            Erase bytSendData
            ' Sized to exactly 17 bytes because the whole array is written out.
            ReDim bytSendData(16)
            bytSendData(0) = &HFF
            bytSendData(1) = &HFB
            bytSendData(2) = &H18
            bytSendData(3) = &HFF
            bytSendData(4) = &HFA
            bytSendData(5) = &H18
            bytSendData(6) = &H0
            bytSendData(7) = &H56
            bytSendData(8) = &H54
            bytSendData(9) = &H31
            bytSendData(10) = &H31
            bytSendData(11) = &H30
            bytSendData(12) = &HFF
            bytSendData(13) = &HF0
            bytSendData(14) = &HFF
            bytSendData(15) = &HFD
            bytSendData(16) = &H3
            'telnet send operation
            If LANobj.TelnetByteWrite = False Then
                SetTelnetOption = False
            End If
            Erase bytSendData

            'in case of ELD-Sync 7 connection of password
        ElseIf UBound(bytReceiveData) = 2 Then
            'Received = &HFF & &HFD & &H18  'down array to 5
            'Send = &HFF & &HFD & &H1
            Erase bytSendData
            ReDim bytSendData(2)
            bytSendData(0) = &HFF
            bytSendData(1) = &HFD
            bytSendData(2) = &H1
            If LANobj.TelnetByteWrite = False Then
                SetTelnetOption = False
            End If
            Erase bytSendData
            'in case of ELD-IIIconnection of password

        ElseIf UBound(bytReceiveData) = 10 Then

            ' Only an 11-byte reply matching this exact byte sequence ends negotiation; other
            ' 11-byte replies send nothing.
            If bytReceiveData(0) = &HD And bytReceiveData(1) = &HA And bytReceiveData(2) = &H50 And bytReceiveData(3) = &H41 And bytReceiveData(4) = &H53 And bytReceiveData(5) = &H53 And bytReceiveData(6) = &H57 And bytReceiveData(7) = &H4F And bytReceiveData(8) = &H52 And bytReceiveData(9) = &H44 And bytReceiveData(10) = &H3A Then
                ' Reused without Erase; all three elements are overwritten before each write.
                ReDim bytSendData(2)
                bytSendData(0) = &HFF
                bytSendData(1) = &HFC
                bytSendData(2) = &H1
                ' A failed write does not stop the second write or the flag below, but the False
                ' result still makes Telnet_Connect fail.
                If LANobj.TelnetByteWrite = False Then
                    SetTelnetOption = False
                End If
                Application.DoEvents()

                ' Keeps the two 3-byte messages 500 ms apart.
                Sleep(500)

                bytSendData(0) = &HFF
                bytSendData(1) = &HFE
                bytSendData(2) = &H1
                If LANobj.TelnetByteWrite = False Then
                    SetTelnetOption = False
                End If
                Application.DoEvents()

                Sleep(500)

                LAN_TelnetInfo_flg = True
            End If

        End If

        Exit Function

L0:
        ' Any runtime error here is shown and reported as False, which ends the calling loop.
        MsgBox(Err.Number & " " & Err.Description, vbCritical, My.Application.Info.Title)
        SetTelnetOption = False

    End Function

    ''------------------------------------------------------------------------------
    '' Function: SetTelnetPass
    '' Description : By sending [CR] password protections at LAN Rs-232C is displayed
    '' Argument: void
    '' Return Value :
    '' True: Normal
    '' False : Abnormal
    '' Comment : Fixed'240'  -> '225'
    ''------------------------------------------------------------------------------
    Public Function SetTelnetPass() As Boolean
        On Error GoTo L0

        SetTelnetPass = True
        'At the time of Password output(char count>16)(RS232C)
        If UBound(bytReceiveData) > 16 Then
            If bytReceiveData(0) = &HD And bytReceiveData(1) = &HA And bytReceiveData(2) = &HD And bytReceiveData(3) = &HA And bytReceiveData(4) = &H52 And bytReceiveData(5) = &H53 And bytReceiveData(6) = &H32 And bytReceiveData(7) = &H33 And bytReceiveData(8) = &H32 And bytReceiveData(9) = &H43 Then
                LAN_TelnetInfo_flg = True
                Exit Function
            End If
            'ELD-Sync7  when connecting(Password output) after that
        ElseIf UBound(bytReceiveData) = 10 Then
            If bytReceiveData(0) = &HD And bytReceiveData(1) = &HA And bytReceiveData(2) = &H50 And bytReceiveData(3) = &H41 And bytReceiveData(4) = &H53 And bytReceiveData(5) = &H53 And bytReceiveData(6) = &H57 And bytReceiveData(7) = &H4F And bytReceiveData(8) = &H52 And bytReceiveData(9) = &H44 And bytReceiveData(10) = &H3A Then
                ' Answers the prompt with a fixed text line; the next Telnet_Wait reads what comes
                ' back.
                LANobj.SGIOWrite("RAS" & vbCrLf)
            End If
        End If

        Exit Function

L0:
        MsgBox(Err.Number & " " & Err.Description, vbCritical, My.Application.Info.Title)
        SetTelnetPass = False

    End Function

End Module
