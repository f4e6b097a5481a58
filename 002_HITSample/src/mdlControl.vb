Option Strict Off
Option Explicit On

Imports sigma_usb_hit_1221

Module mdlControl

    ''' <summary>
    ''' This is the highest memory-switch number. MS_Data is sized 0..MSHIT, and the read, write and
    ''' parse helpers only use indexes 1..MSHIT.
    ''' </summary>
    Public Const MSHIT As Short = 171
    Public HIT_Type As Integer = 0        'HIT Connection select flag

    Public MS_Data(MSHIT) As Integer         'Memory switch data 

    ''' <summary>
    ''' The Wait_* loops check WR_Stp and WR_Move_Stp between DoEvents calls. WR_Doing is True while
    ''' one of those loops runs.
    ''' </summary>
    Public WR_Doing As Boolean, WR_Stp As Boolean, WR_Move_Stp As Boolean
    Public Timer2Count As Integer, CmdTimOut As Integer, StpTimOut As Integer
    ''' <summary>
    ''' Check_2Act claims this busy flag. A command that gets True from it must clear the flag on
    ''' every exit.
    ''' </summary>
    Public Act_Flg As Boolean
    Public MemorySwitchCount As Short
    Public PG_Stp As Boolean

    Public HighSpeedFlg As Boolean                    'High Speed communicatoin flag
    Public CtsHoldingChkFlg As Boolean                'Hardware handshake check flag

    '-------------------Common subroutine------------------------------------*
    '   Sub Name : ConnectTest                                               *
    '   Content  : Connection test                                           *
    '   Arguments :                                                          *
    '   ByRef IOObj As Object   : COM object(RS or USB or LAN)               *
    '   tNum    As Short : Retry count                                       *
    '                      Only No.1 communication port is used by HIT       *
    '---------------------------------------------------------------------------*
    Public Function std_ConnectTest(ByRef IOobj As Object, Optional ByRef tNum As Short = 1) As Boolean

        Dim RcvData As String                                '* Receive string 
        Dim ReadDataBuff As String

        ' Returns True only when the reply to the memory-select query contains "HIT-M" after
        ' upper-casing. Any failure closes the port if it is open.
        On Error GoTo ConTest_error

        RcvData = ""
        frmTest.ProgressBar.Value = 3

        IOobj.IO_Read_Stop = False
        If IOobj.IO_Open_State = False Then
            If IOobj.SGIOOpen = False Then GoTo ConTest_error
        End If

        Sleep(50)
        System.Windows.Forms.Application.DoEvents()

        frmTest.ProgressBar.Value = 5

        '********** Pass-through from General Control (HIT MEMO SELECT?) *********

        'For RS-232C
        If IOobj.SGIOWrite(SGobj.InsideInformation(CShort(Mark204.xInsideInformation.stMemortSelect))) = False Then
            GoTo ConTest_error
        End If
        'For RS-232C
        If IOobj.SGIORead(RcvData) = False Then

            'For USB
            If Interface_Renamed = 2 Then
                ' On USB the listener is stopped before the single retry. A second failed read
                ' ends the test.
                If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                    GoTo ConTest_error
                End If
                System.Threading.Thread.Sleep(10)
            End If

            '-------- Second time commiunication retry ---------
            If IOobj.SGIOWrite(SGobj.InsideInformation(CShort(Mark204.xInsideInformation.stMemortSelect))) = False Then
                GoTo ConTest_error
            End If
            If IOobj.SGIORead(RcvData) = False Then
                GoTo ConTest_error
            End If
        End If

        ' For USB
        If Interface_Renamed = 2 Then
            ' USB listening is also stopped after every successful exchange, not only before the
            ' retry.
            If IOobj.SG_USBStopListen(IOobj.ID - 1) = False Then
                GoTo ConTest_error
            End If
            System.Threading.Thread.Sleep(10)
        End If


        frmTest.ProgressBar.Value = 8
        ReadDataBuff = UCase(RcvData)

        ' UCase followed by a binary compare makes the match case-insensitive, so "hit-m" also
        ' passes.
        If InStr(ReadDataBuff, "HIT-M", vbBinaryCompare) Then
            std_ConnectTest = True
        Else
            GoTo ConTest_error
        End If

        frmTest.ProgressBar.Value = 9

        Exit Function

ConTest_error:
        '    *** Does not reciev character string correctly. ***

        If IOobj.IO_Open_State = True Then
            IOobj.SGIOClose()
        End If
        IOobj.IO_Read_DoEvents = True
        std_ConnectTest = False

    End Function

End Module
