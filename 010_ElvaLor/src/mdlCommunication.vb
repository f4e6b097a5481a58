''' <summary>
''' Sits between the application and a controller reached over either a serial port or a LAN link.
''' mdlLAN runs a Telnet handshake. Telnet_Connect and Telnet_Pass loop: each pass reads a reply
''' through Telnet_Wait, and SetTelnetOption or SetTelnetPass answers it from the shared
''' bytReceiveData and bytSendData buffers until one of them sets LAN_TelnetInfo_flg. mdlMarkCOM
''' holds command field constants and parsers that take a reply, cut it at the delimiter for the
''' current InterfaceType, and return one axis's field. mdlRS232C sends open, write, read and close
''' to RSobj or LANobj according to InterfaceType, and turns runtime errors into a message box and a
''' False result.
''' </summary>
Module mdlLAN
    '**
    '** LAN制御関連　処理　モジュール
    '**
    Public Function Telnet_Wait() As Boolean
        'Telnetの初期設定(コマンド)処理を行う

        System.Windows.Forms.Application.DoEvents()
        ' Pumps pending UI messages and pauses half a second before reading, giving the host time
        ' to send its next bytes. The result simply mirrors LANobj.Telnet_Read, and callers stop
        ' their loop on False.
        System.Threading.Thread.Sleep(500)

        ' Both branches exit at once, so nothing runs after the read.
        If (LANobj.Telnet_Read() = True) Then
            Telnet_Wait = True
            Exit Function
        Else
            Telnet_Wait = False
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Clears the flag, then on each pass reads one reply and lets SetTelnetOption answer it.
    ''' Returns True only once SetTelnetOption has set LAN_TelnetInfo_flg, which happens in its
    ''' prompt branch. Returns False as soon as a read, a write or an error fails. A reply that
    ''' matches no case still returns True from SetTelnetOption, so the loop just reads again.
    ''' </summary>
    Public Function Telnet_Connect() As Boolean
        Dim success As Boolean = True
        Dim sts As Boolean
        'Telnetの初期設定(コマンド)処理

        LAN_TelnetInfo_flg = False

        Do
            ' The flag is tested before reading, so the pass after SetTelnetOption sets it exits
            ' without another read.
            If LAN_TelnetInfo_flg Then
                Exit Do
            Else
                sts = Telnet_Wait()
            End If

            If sts = False Then
                success = False
                Exit Do
            Else
                ' SetTelnetOption returns True even for a reply it ignores, so only a failed write
                ' or a runtime error ends the loop here.
                sts = SetTelnetOption()
                If sts = False Then
                    success = False
                    Exit Do
                End If
            End If
        Loop
        Return success
    End Function

    ''' <summary>
    ''' Answers first and reads afterwards, the reverse of Telnet_Connect. The first SetTelnetPass
    ''' therefore acts on whatever the previous read left in bytReceiveData. The flag is cleared
    ''' above because Telnet_Connect leaves it True; if it stayed True, the loop would exit after
    ''' the first answer.
    ''' </summary>
    Public Function Telnet_Pass() As Boolean
        Dim success As Boolean = True
        Dim sts As Boolean
        ' LANコネクション接続完了
        ' RSコマンドにてパスの設定が必要な時にのみ呼ばれる
        LAN_TelnetInfo_flg = False

        Do
            sts = SetTelnetPass()
            If Not sts Then
                success = False
                Exit Do
            End If

            ' Tested after SetTelnetPass, so the pass that recognises the closing reply exits
            ' without reading again.
            If LAN_TelnetInfo_flg = True Then
                Exit Do
            Else
                If Not Telnet_Wait() Then
                    success = False
                    Exit Do
                End If
            End If
        Loop

        Return success
    End Function
    '-------- テレネットオプションのセット
    Public Function SetTelnetOption() As Boolean
        ' ホストから来たテレネットコマンドに応える
        ' クライアントからのテレネットコマンドに対しても応答
        On Error GoTo LocalError

        ' The default is success, so an unrecognised reply returns True with nothing sent; only a
        ' failed write or a runtime error gives False.
        SetTelnetOption = True

        'ホストからの返信(Receive)と比較

        If UBound(bytReceiveData) = 11 Then
            'Receive Telnet交信
            'Send Telnet交信
            'Telnet Data Write(17 Byte)
            Erase bytSendData
            ' A 12-byte reply (UBound 11) gets a fixed 17-byte answer; only the reply's length is
            ' checked, not its contents.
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

            ' TelnetByteWrite takes no argument, so the bytes must already be in the shared
            ' bytSendData before the call. The buffer is erased afterwards so the next branch
            ' starts from a fresh array.
            If (LANobj.TelnetByteWrite() = False) Then
                SetTelnetOption = False
            End If
            Erase bytSendData
            Exit Function
        ElseIf UBound(bytReceiveData) = 2 Then
            'Telnet Data Write(3 Byte)
            Erase bytSendData
            ' A 3-byte reply gets a fixed 3-byte answer, again chosen by length alone.
            ReDim bytSendData(2)
            bytSendData(0) = &HFF
            bytSendData(1) = &HFD
            bytSendData(2) = &H1
            If (LANobj.TelnetByteWrite() = False) Then
                SetTelnetOption = False
            End If
            Erase bytSendData
            Exit Function
        ElseIf (UBound(bytReceiveData) = 10 _
          AndAlso (bytReceiveData(0) = &HD _
          And bytReceiveData(1) = &HA _
          And bytReceiveData(2) = &H50 _
          And bytReceiveData(3) = &H41 _
          And bytReceiveData(4) = &H53 _
          And bytReceiveData(5) = &H53 _
          And bytReceiveData(6) = &H57 _
          And bytReceiveData(7) = &H4F _
          And bytReceiveData(8) = &H52 _
          And bytReceiveData(9) = &H44 _
          And bytReceiveData(10) = &H3A)) Then
            'Receive Telnet交信
            'Send Telnet交信
            '"PASSWORD:"
            'Telnet Data Write
            ReDim bytSendData(2)
            ' This is the only branch here that checks contents. UBound 10 means exactly 11 bytes,
            ' and AndAlso keeps the byte comparisons from running on a shorter buffer. Two 3-byte
            ' answers are sent half a second apart.
            bytSendData(0) = &HFF
            bytSendData(1) = &HFC
            bytSendData(2) = &H1
            If (LANobj.TelnetByteWrite() = False) Then
                SetTelnetOption = False
            End If

            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            ' The same 3-element array is reused for the second answer; only its contents change.
            bytSendData(0) = &HFF
            bytSendData(1) = &HFE
            bytSendData(2) = &H1
            If (LANobj.TelnetByteWrite() = False) Then
                SetTelnetOption = False
            End If

            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            ' Set even if a write above failed. In that case Telnet_Connect stops on the False
            ' result before it tests the flag again.
            LAN_TelnetInfo_flg = True
        Else
            ' Any other reply length sends nothing and keeps the True result, so the caller reads
            ' again.
            Exit Function
        End If

        Exit Function

LocalError:
        ' Any runtime error lands here, for example UBound on a bytReceiveData that was never
        ' allocated. The error number and text are shown, and False is returned.
        MsgBox(CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetTelnetOption = False

    End Function
    '-------- テレネットパスワードのセット
    Public Function SetTelnetPass() As Boolean
        ' パスワードのセット
        On Error GoTo LocalError

        ' Defaults to True, so a reply matching neither pattern sends nothing and Telnet_Pass
        ' reads again.
        SetTelnetPass = True

        'ホストからの返信(Receive)と比較

        If (UBound(bytReceiveData) > 16 _
              AndAlso (bytReceiveData(0) = &HD _
              And bytReceiveData(1) = &HA _
              And bytReceiveData(2) = &HD _
              And bytReceiveData(3) = &HA _
              And bytReceiveData(4) = &H52 _
              And bytReceiveData(5) = &H53 _
              And bytReceiveData(6) = &H32 _
              And bytReceiveData(7) = &H33 _
              And bytReceiveData(8) = &H32 _
              And bytReceiveData(9) = &H43)) Then

            ' A reply of at least 18 bytes (UBound above 16) that begins with this fixed 10-byte
            ' prefix ends the login. Only the flag is set and nothing is sent.
            LAN_TelnetInfo_flg = True
            Exit Function
        ElseIf (UBound(bytReceiveData) = 10 _
          AndAlso (bytReceiveData(0) = &HD _
          And bytReceiveData(1) = &HA _
          And bytReceiveData(2) = &H50 _
          And bytReceiveData(3) = &H41 _
          And bytReceiveData(4) = &H53 _
          And bytReceiveData(5) = &H53 _
          And bytReceiveData(6) = &H57 _
          And bytReceiveData(7) = &H4F _
          And bytReceiveData(8) = &H52 _
          And bytReceiveData(9) = &H44 _
          And bytReceiveData(10) = &H3A)) Then

            ' The prompt is answered with a text line through SGIOWrite rather than the byte
            ' writer. The call's result is not checked, so the function still returns True.
            LANobj.SGIOWrite("RAS" & vbCrLf)

            Exit Function
        End If

        Exit Function

LocalError:
        MsgBox(CStr(Err.Number) & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetTelnetPass = False

    End Function
End Module

''' <summary>
''' Constants give the numeric codes for command fields. The functions after them pull per-axis
''' values out of reply strings: fixed-width fields for In4 coordinates and status, comma lists or a
''' bit mask otherwise.
''' </summary>
Module mdlMarkCOM
    '**
    '** SHRC用追加コマンド　及び　自動生成された[as400_cmd_V1.bas]の定数
    '**
    '----コメント-------------------------------------------------------------------------------------

    'Positioning Command definition
    'Positioning Ax Start Pls Div Count DirUS_Flg DtaAx2 DtUS2_Flg... + as400_cmd.bas
    '                            ~~~~~~~~~~~~~~~~~~~~
    '                                               → '硬山 2以降のAccel指定 S_Flg 追加

    'Interrupt Command definition
    'Enable Interrupt Ax Method Value Rg' as400_cmd.bas

    'Maximum Current set Command definition
    'Maximum Current set CURACC Ax Dct as400_cmd.bas

    'Input Command Definition
    'Input Ngc  as400_cmd.bas

    'Page Command definition
    'Page mode as400_cmd.bas

    'Test  Command definition  Move-Condition
    'TestMove Cnd as400_cmd.bas

    'Test Command definition
    'Test as400_cmd.bas

    Public Const Obdeto203_M2_SHOT As Short = 0 '( ｼｮｯﾄ位置決め)
    Public Const Obdeto203_M2_HIT As Short = 1 '( ﾋｯﾄ位置決め)
    Public Const Obdeto203_M2_ESP As Short = 2 '( ｴﾝｺｰﾀﾞ　ｽﾃｯﾌﾟ位置決め)
    Public Const Obdeto203_M2_GCODE As Short = 3 '( ﾏｰｸｺｰﾄﾞG祇ｮｰﾄﾞ命令)

    '軸走行条件
    Public Const Ax1 As Short = 1
    Public Const Ax2 As Short = 2
    Public Const Ax3 As Short = 3
    ''' <summary>
    ''' AxW is 0 while Ax1 to Ax3 are 1 to 3. The slave-status parsers below likewise treat axis 0
    ''' as "all three axes".
    ''' </summary>
    Public Const AxW As Short = 0 '(AxT 割込み Ax Mode Value Rg）

    Public Const Rg1 As Short = 1 ' Rg 1or2     →　Cg# レジスタ番号
    Public Const Rg2 As Short = 2
    Public Const TrgTim As Short = 1 ' Mode 0:時間　Value:
    Public Const TrgPls As Short = 2 ' Mode 1:ﾊﾟｽ 　Value:
    Public Const TrgStp As Short = 3 ' Mode 3:状態　Value:状態
    Public Const TrgOut As Short = 4 ' Mode 4:出力  Value:

    'Step Division Assignment
    Public Const Div1 As Short = 1     '×1
    ''' <summary>
    ''' Each division constant equals its own multiplier, so Div25 is 25, and no lookup table is
    ''' needed to get the factor.
    ''' </summary>
    Public Const Div2 As Short = 2     '×2
    Public Const Div4 As Short = 4     '×4
    Public Const Div5 As Short = 5     '×5
    Public Const Div8 As Short = 8     '×8
    Public Const Div10 As Short = 10    '×10
    Public Const Div20 As Short = 20    '×20
    Public Const Div25 As Short = 25    '×25
    Public Const Div40 As Short = 40    '×40
    Public Const Div50 As Short = 50    '×50
    Public Const Div80 As Short = 80    '×80
    Public Const Div100 As Short = 100   '×100
    Public Const Div125 As Short = 125   '×125
    Public Const Div200 As Short = 200   '×200
    Public Const Div250 As Short = 250   '×250

    ''' <summary>
    ''' Information codes run consecutively from 1 to 9, one per readable item.
    ''' </summary>
    Public Const InV As Short = 1    ' 設定速度   'In1 ID Ax Pm
    Public Const InVS As Short = 2    ' 開始速度
    Public Const InP As Short = 3    ' 現在位置
    Public Const InS As Short = 4    ' ステップ
    Public Const InD As Short = 5    ' 軸方向
    Public Const InB As Short = 6    ' ビジー
    Public Const InN As Short = 7    ' オグスペまでの残り
    Public Const InZ As Short = 8    ' ゼロレジスタ
    Public Const InL As Short = 9    ' 負側ｿﾌﾄﾘﾐｯﾄ

    ''' <summary>
    ''' Page codes run consecutively from 1 to 11.
    ''' </summary>
    Public Const PgR As Short = 1    'Run
    Public Const PgH As Short = 2    'Hi-Pos
    Public Const PgP As Short = 3    'Position
    Public Const PgS As Short = 4    'Status
    Public Const PgE As Short = 5    'Error
    Public Const PgU0 As Short = 6    'User0
    Public Const PgU1 As Short = 7    'User1
    Public Const PgC0 As Short = 8    'Count0
    Public Const PgC1 As Short = 9    'Count1
    Public Const PgT0 As Short = 10   'Table0
    Public Const PgT1 As Short = 11   'Table1

    Public Const PgN1 As Short = 1     'Page 1 ～ 2
    Public Const PgN2 As Short = 2     'Page 1 ～ 2
    Public Const fPg As Short = 1     'ステージ全体
    Public Const fMe As Short = 2     'ステージ１軸
    Public Const UpL As Short = 0
    Public Const DwL As Short = 1

    ''' <summary>
    ''' Only the sign is returned. Zero counts as positive, so 0 gives "+".
    ''' </summary>
    Public Function GetAxisDir(ByRef Value As Integer) As String
        If Value < 0 Then
            GetAxisDir = "-"
        Else
            GetAxisDir = "+"
        End If
    End Function
    ''' <summary>
    ''' Takes a direction flag instead of a number: False gives "-" and True gives "+". The result
    ''' is typed Object but is always one of these two strings.
    ''' </summary>
    Public Function GetAxisDir2(ByRef Value As Boolean) As Object
        '2009.1.28Add
        If Value = False Then
            GetAxisDir2 = "-"
        Else
            GetAxisDir2 = "+"
        End If
    End Function
    ''' <summary>
    ''' Double version of GetAxisDir. Both 0.0 and -0.0 give "+", because -0.0 &lt; 0 is false.
    ''' </summary>
    Public Function GetAxisDir3(ByRef Value As Double) As String
        '2009.1.28Add
        If Value < 0 Then
            GetAxisDir3 = "-"
        Else
            GetAxisDir3 = "+"
        End If
    End Function
    '2009.2.7Add
    'In4インフォメーション 【Stage Coordinate】読み取り処理
    Function In4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        ' Reads a fixed-width reply. Each axis has a 10-character field starting at 1, 12, 23 or
        ' 34 for axes 1 to 4, so fields are 11 apart with one separator between them. Any Axes
        ' value other than 2, 3 or 4 reads the first field.
        Dim Set_Value As String
        Dim pos As Short
        '2009.11.10
        If Len(Qstatus) < 49 Then
            ' A reply shorter than 49 characters gives "0" instead of a partial field. 49 is also
            ' the furthest position In4Get_Stage_Status reads.
            In4Get_Coordinate_Value = "0"
            Exit Function
        End If

        If Axes = 4 Then
            pos = 34
        ElseIf Axes = 3 Then
            pos = 23
        ElseIf Axes = 2 Then
            pos = 12
        Else
            pos = 1
        End If

        ' Example: Axes 2 takes characters 12 to 21; Axes 4 takes 34 to 43. The text is returned
        ' as-is, without converting it to a number.
        Set_Value = Mid(Qstatus, pos, 10)

        In4Get_Coordinate_Value = Set_Value
    End Function

    Function In4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        Dim Stat As String
        Dim pos As Short
        '2010.4.14
        If Len(Qstatus) < 49 Then
            In4Get_Stage_Status = "0"
            Exit Function
        End If

        ' Returns one character: position 45 for ACKNumber 1, 47 for 2, and 49 for any other
        ' value. The length check above guarantees each of these exists.
        If ACKNumber = 1 Then 'ACK202
            pos = 45
        ElseIf ACKNumber = 2 Then  'ACK212
            pos = 47
        Else
            pos = 49
        End If
        Stat = Mid(Qstatus, pos, 1)
        In4Get_Stage_Status = Stat
    End Function
    'In4インフォメーションSlave Status【Stage Info】読み取り処理
    Function In4Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ' Cuts the reply at the first delimiter for the current interface, splits it on commas and
        ' skips three leading fields. Axis 1 to 3 maps to element Axis+2, and axis 0 joins
        ' elements 3, 4 and 5. The reply must therefore have at least six comma fields. An empty
        ' reply gives "".
        Dim Set_Value() As String
        Dim Local_Value As String
        Dim pos As Short
        Dim Dlmt As String

        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter

        ElseIf InterfaceType = IF_LAN Then
            Dlmt = LAN_Delimiter

        End If
        If (Qstatus = "") Then
            In4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Cutting at the first delimiter drops the terminator and anything after it. A reply with
        ' no delimiter is used whole.
        pos = InStr(Qstatus, Dlmt)
        If pos = 0 Then
            Local_Value = Qstatus
        Else
            Local_Value = Mid(Qstatus, 1, pos - 1)
        End If

        Set_Value = Split(Local_Value, ",")
        ' Example: "a,b,c,10,20,30" followed by the delimiter gives "10,20,30" for axis 0 and "20"
        ' for axis 2.
        If Axis = 0 Then
            In4Get_SlaveStatus_Value = Set_Value(0 + 3) + "," + Set_Value(1 + 3) + "," + Set_Value(2 + 3)
        Else
            In4Get_SlaveStatus_Value = Set_Value(CInt(Axis) + 2)
        End If

    End Function
    'In8インフォメーションSlave Status【Stage Info】読み取り処理
    Function In8Get_SlaveStatus_Value(ByVal Qstatus As String, ByVal Axis As Short) As String
        ' Parses exactly like In4Get_SlaveStatus_Value: cut at the delimiter, split on commas,
        ' axis n gives field n+2, and axis 0 joins fields 3 to 5 with commas.
        Dim Set_Value() As String
        Dim Local_Value As String
        Dim pos As Short

        Dim Dlmt As String

        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter

        ElseIf InterfaceType = IF_LAN Then
            Dlmt = LAN_Delimiter

        End If

        If (Qstatus = "") Then
            In8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        pos = InStr(Qstatus, Dlmt)
        If pos = 0 Then
            Local_Value = Qstatus
        Else
            Local_Value = Mid(Qstatus, 1, pos - 1)
        End If

        Set_Value = Split(Local_Value, ",")
        If Axis = 0 Then
            In8Get_SlaveStatus_Value = Set_Value(0 + 3) + "," + Set_Value(1 + 3) + "," + Set_Value(2 + 3)
        Else
            In8Get_SlaveStatus_Value = Set_Value(CInt(Axis) + 2)
        End If

    End Function
    'In8インフォメーション 【HIT Coordinate】読み取り処理
    Function In8Get_HITCoordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String
        ' Expects exactly three comma fields, one per axis, and returns field Axes-1. An empty
        ' reply, a different field count or an empty field gives "0", where the slave-status
        ' parsers return "" for an empty reply. Axes must be 1 to 3 to stay inside the array.
        Dim HIT_Value() As String
        Dim Local_Value As String
        Dim pos As Short

        Dim Dlmt As String

        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter

        ElseIf InterfaceType = IF_LAN Then
            Dlmt = LAN_Delimiter

        End If

        If (Qstatus = "") Then
            In8Get_HITCoordinate_Value = "0"
            Exit Function
        End If

        pos = InStr(Qstatus, Dlmt)
        If pos = 0 Then
            Local_Value = Qstatus
        Else
            Local_Value = Mid(Qstatus, 1, pos - 1)
        End If

        HIT_Value = Split(Local_Value, ",")

        ' UBound 2 means exactly three fields. Example: "12,-5,300" with Axes 2 gives "-5", while
        ' "12,,300" with Axes 2 gives "0".
        If UBound(HIT_Value) <> 2 Then
            In8Get_HITCoordinate_Value = "0"
            Exit Function
        Else

            If HIT_Value(Axes - 1) = "" Then
                In8Get_HITCoordinate_Value = "0"
            Else
                In8Get_HITCoordinate_Value = HIT_Value(Axes - 1)

            End If
        End If
    End Function

    ''' <summary>
    ''' Parses the same way as In8Get_HITCoordinate_Value: exactly three comma fields, field Axes-1
    ''' returned, and "0" for an empty reply, a wrong field count or an empty field.
    ''' </summary>
    Function In8Get_HITStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Dim Set_Value() As String
        Dim local_Value As String
        Dim Pos As Short

        Dim Dlmt As String

        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter

        ElseIf InterfaceType = IF_LAN Then
            Dlmt = LAN_Delimiter

        End If


        If (Status = "") Then
            In8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If

        Pos = InStr(Status, Dlmt)
        If Pos = 0 Then
            local_Value = Status
        Else
            local_Value = Mid(Status, 1, Pos - 1)
        End If


        Set_Value = Split(local_Value, ",")

        If UBound(Set_Value) <> 2 Then
            In8Get_HITStage_ReadyBusy = "0"
            Exit Function
        Else

            If Set_Value(Axes - 1) = "" Then
                In8Get_HITStage_ReadyBusy = "0"
            Else
                In8Get_HITStage_ReadyBusy = Set_Value(Axes - 1)
            End If
        End If

    End Function
    ''' <summary>
    ''' Treats the first character of the cut reply as a bit mask. Bit 0 is axis 1, bit 1 is axis 2
    ''' and bit 2 is axis 3. Returns "1" when the axis's bit is set, and "0" when it is clear or
    ''' Axes is outside 1 to 3.
    ''' </summary>
    Function In8Get_ESPStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        Dim local_Value As String
        Dim Pos As Short

        Dim Dlmt As String

        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter

        ElseIf InterfaceType = IF_LAN Then
            Dlmt = LAN_Delimiter

        End If

        If (Status = "") Then
            In8Get_ESPStage_ReadyBusy = "0"
            Exit Function
        End If

        Pos = InStr(Status, Dlmt)
        If Pos = 0 Then
            local_Value = Status
        Else
            local_Value = Mid(Status, 1, Pos - 1)
        End If

        ' The cut value must not be empty; a reply that starts with the delimiter leaves no
        ' character for Chars(0), and this function has no error handler.
        Dim Code As Integer = Asc(local_Value.Chars(0))
        ' Example: a first character of "5" has code 0x35, which has bits 0 and 2 set. Axes 1 and
        ' 3 then give "1", and axis 2 gives "0".
        If Axes = 1 AndAlso (Code And &H1) <> 0 Then
            In8Get_ESPStage_ReadyBusy = "1"
        ElseIf Axes = 2 AndAlso (Code And &H2) <> 0 Then
            In8Get_ESPStage_ReadyBusy = "1"
        ElseIf Axes = 3 AndAlso (Code And &H4) <> 0 Then
            In8Get_ESPStage_ReadyBusy = "1"
        Else
            In8Get_ESPStage_ReadyBusy = "0"
        End If

    End Function
    '2010.3.31 Add
    '(In8 GCODEインフォメーション 【Stage Status】読み取り処理)
    Function In8Get_GCODEStage_ReadyBusy(ByVal Status As String, ByVal Axes As Short) As String
        ' Same three-field parsing as In8Get_HITStage_ReadyBusy: field Axes-1 is returned, or "0"
        ' for an empty reply, a wrong field count or an empty field.
        Dim Set_Value() As String
        Dim local_Value As String
        Dim pos As Short

        Dim Dlmt As String

        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter

        ElseIf InterfaceType = IF_LAN Then
            Dlmt = LAN_Delimiter

        End If


        If (Status = "") Then
            In8Get_GCODEStage_ReadyBusy = "0"
            Exit Function
        End If

        pos = InStr(Status, Dlmt)
        If pos = 0 Then
            local_Value = Status
        Else
            local_Value = Mid(Status, 1, pos - 1)
        End If


        Set_Value = Split(local_Value, ",")

        If UBound(Set_Value) <> 2 Then
            In8Get_GCODEStage_ReadyBusy = "0"
            Exit Function
        Else

            If Set_Value(Axes - 1) = "" Then
                In8Get_GCODEStage_ReadyBusy = "0"
            Else
                In8Get_GCODEStage_ReadyBusy = Set_Value(Axes - 1)

            End If
        End If
    End Function

End Module

''' <summary>
''' Wraps the low-level I/O objects: each call goes to RSobj or LANobj according to InterfaceType,
''' and failures become a localised message box plus a False result.
''' </summary>
Module mdlRS232C
    '**
    '** RS-232C制御関連　処理　モジュール
    '**
    Public TerminalEnd_Flg As Boolean      'True:Terminal End Activated

    '==============================================================================================
    '●機能:　RS-232C処理(SGIOWrite関数)の呼び出し後にエラー処理を行う
    '
    '==============================================================================================
    Public Function SGWrite(ByRef Wcmd As String) As Boolean
        Dim msg As String

        On Error GoTo LocalError

        ' If InterfaceType is neither value, nothing is sent but True is still returned.
        ' SGIOWrite's own return value is ignored, so only an exception reaches the error path.
        If (InterfaceType = IF_RS232C) Then
            Call RSobj.SGIOWrite(Wcmd)
        ElseIf (InterfaceType = IF_LAN) Then
            Call LANobj.SGIOWrite(Wcmd)
            ' After a LAN send, pending UI messages are pumped before returning.
            System.Windows.Forms.Application.DoEvents()
        End If
        SGWrite = True
        Exit Function

LocalError:
        If (Language = True) Then
            msg = "送信時にエラーが発生しました。"
        Else
            msg = "Error occurred at the transmission."
        End If
        MsgBox(msg, MsgBoxStyle.Critical, My.Application.Info.Title)
        SGWrite = False

    End Function


    '==============================================================================================
    '●機能:　RS-232C処理(SGIORead 関数)の呼び出し後にエラー処理を行う
    '
    '==============================================================================================
    '    Date       Ver   By                      Content of Change(発行へ報告【ﾘﾗｰｽ備考】記載)
    'NewDate 85DateNew11/16/2004SHRNo.014 Timeout 設定値（Comm_Timeout）の単位が mWole のため、
    '寄替条件 Timer を Use 出来ない。→ Timer を mWole に変換する。       　
    '==============================================================================================
    Public Function SGRead(ByRef Rcmd As String, Optional ByRef Rnum As Short = 0, Optional ByRef tmmsg As Boolean = True) As Boolean

        ' If Rnum is non-zero, the read ends once that many characters have arrived. If tmmsg is
        ' False, a timeout returns quietly without a message box.
        On Error GoTo LocalError

        Dim Write_Flg As Boolean   'Loop制御フラグ
        Dim msg1 As String         '受信データ格納変数
        Dim msg As String
        Dim Read_Data As String
        Dim Dlmt As String
        Dim Timeout2 As Short
        Dim TimeOut_Temp As Object
        '2007.10.3Add
        Dim buff As String

        Read_Data = ""
        buff = ""
        Dlmt = ""
        If (InterfaceType = IF_RS232C) Then
            Dlmt = Comm_Delimiter
            ' The timeout value is added directly to DateAndTime.Timer, which counts seconds, so
            ' it acts as a number of seconds. A value of 0 disables the timeout, and the loop then
            ' runs until a delimiter, enough characters or a stop request.
            Timeout2 = Comm_Timeout         '2003.11.16Add
        ElseIf (InterfaceType = IF_LAN) Then
            Dlmt = LAN_Delimiter
            Timeout2 = LAN_TimeOut
        End If

        '--- Timeout 設定値（Comm_Timeout）の単位は mWole
        TimeOut_Temp = DateAndTime.Timer                         '2003.11.16 Add

        ' Write_Flg is cleared only just before jumping to escape_while_loop, so the loop test
        ' ends the loop after a delimiter or length match. A stop request and a timeout leave
        ' through their own labels instead.
        Write_Flg = True
        Do While (Write_Flg = True)
            'ｽﾃｰｼｮｽに停止指示がきた場合
            If (TerminalEnd_Flg = True) Then

                ' A stop request is checked at the top of every pass. It tells the current object
                ' to stop reading and hide its messages, then returns True without setting Rcmd.
                ' The result alone therefore does not tell a stopped read from a finished one.
                If (InterfaceType = IF_RS232C) Then
                    RSobj.IO_Read_Stop = True
                    RSobj.Msg_Show = False
                    GoTo Exit_Loop

                ElseIf (InterfaceType = IF_LAN) Then
                    LANobj.IO_Read_Stop = True
                    LANobj.Msg_Show = False
                    GoTo Exit_Loop

                End If
            End If

            '*********
            '* 受信処理
            '*********
            If (InterfaceType = IF_RS232C) Then
                buff = ""
                ' SGIORead is called with 0 on each pass, and each non-empty chunk is appended.
                ' Read_Data grows across passes until one of the end checks matches.
                If (RSobj.SGIORead(buff, 0) = True) Then
                    If buff <> "" Then
                        Read_Data = Read_Data + buff
                        buff = ""
                    End If
                End If
            ElseIf (InterfaceType = IF_LAN) Then
                buff = ""
                If (LANobj.SGIORead(buff, 0) = True) Then
                    ' On LAN, pending UI messages are pumped after each successful read call.
                    System.Windows.Forms.Application.DoEvents()
                    If buff <> "" Then
                        Read_Data = Read_Data + buff
                        buff = ""
                    End If
                End If
            End If

            '*************
            '* 受信終了判定
            '*************
            If (Dlmt <> "") Then
                ' The delimiter check comes before the length check. The whole accumulated text,
                ' delimiter and any trailing characters included, goes to Rcmd; the parsers in
                ' mdlMarkCOM cut it at the delimiter later.
                If (InStr(1, Read_Data, Dlmt) <> 0) Then
                    Rcmd = Read_Data            '受信データを変数へ格納
                    Write_Flg = False
                    GoTo escape_while_loop
                End If
            End If
            If (Rnum <> 0) Then
                ' Example: with Rnum 5, a 3-character chunk followed by a 4-character chunk ends
                ' after the second pass and returns all 7 characters.
                If (Len(Read_Data) >= Rnum) Then
                    Rcmd = Read_Data            '受信データを変数へ格納
                    Write_Flg = False      '寄替違反時サンプル
                    GoTo escape_while_loop
                End If
            End If

            '*********************
            '* 通信タイムアウト処理
            '*********************
            If (Timeout2 <> 0) Then                 '2003.11.16 Mod
                ' Example: with Timeout2 3 and a start time of 100.0, the read gives up once Timer
                ' passes 103.0.
                If (DateAndTime.Timer > (TimeOut_Temp + Timeout2)) Then         '2003.11.16 Mod
                    If (tmmsg = True) Then
                        If (Language = True) Then
                            msg1 = "通信タイムアウトです。"
                        Else
                            msg1 = "Communication is timeout."
                        End If
                        MsgBox(msg1, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    End If
                    ' Whatever arrived before the timeout is still handed back in Rcmd, but the
                    ' result is False.
                    Rcmd = Read_Data            '受信データを変数へ格納
                    GoTo Exit_Loop1
                End If
            End If

            '*************************************
            '* タイムループ内でコントロールへの　処理
            '*************************************
escape_while_loop:
        Loop
        ' Reached only through the delimiter or length match, because the loop test fails only
        ' after Write_Flg is cleared.
        System.Windows.Forms.Application.DoEvents()     '2009/1/19 Add
        SGRead = True
        Exit Function

LocalError:
        If (Language = True) Then
            msg1 = "受信時にエラーが発生しました。"
        Else
            msg1 = "Error occurred at the reception."
        End If
        MsgBox(msg1, MsgBoxStyle.Critical, My.Application.Info.Title)
        SGRead = False
        Exit Function

Exit_Loop:                                  'SGIO I/F Interval Stop
        SGRead = True
        Exit Function

Exit_Loop1:                                 'Communication Time Out?
        SGRead = False
    End Function


    '==============================================================================================
    '●機能:　RS-232C処理(SG_Onnection_Open 関数)の呼び出し後にエラー処理を行う
    '
    '=============================================================================================
    '2005/11/18             Table-068 RS-232C制御追加（マルチOSサポート）
    '==============================================================================================
    Public Function SGOpen() As Boolean
        Dim msg As String

        On Error GoTo LocalError

        If (InterfaceType = IF_RS232C) Then                  'RS-232C
            ' IO_Read_Stop is cleared before the open-state check. An RS-232C link stopped by
            ' SGRead becomes readable again even when it is already open.
            RSobj.IO_Read_Stop = False '2007.10.4Add
            ' An already open link counts as success and is not reopened. A False from SGIOOpen is
            ' routed to the error message.
            If (RSobj.IO_Open_State = True) Then GoTo Exit_Loop   '2003.8.28Add
            If (RSobj.SGIOOpen = False) Then GoTo LocalError

        ElseIf (InterfaceType = IF_LAN) Then
            If (LANobj.IO_Open_State = True) Then GoTo Exit_Loop   '2005.7.6Add
            If (LANobj.SGIOOpen = False) Then GoTo LocalError       '2005.8.25add

        End If
Exit_Loop:
        SGOpen = True
        Exit Function

LocalError:
        If (Language = True) Then
            msg = "デバイスOPEN時にエラーが発生しました。"
        Else
            msg = "Error occurred at the device open."
        End If
        MsgBox(msg, MsgBoxStyle.Critical, My.Application.Info.Title)
        SGOpen = False
    End Function


    Public Function SGClose() As Boolean
        Dim msg As String
        Dim Dlmt As String
        Dim Timout As Integer
        Dim Port As Integer
        Dim Host As String
        Dlmt = ""
        Host = ""

        On Error GoTo LocalError

        If (InterfaceType = IF_RS232C) Then
            Call RSobj.SGIOClose()
            ' IO_Read_DoEvents is set after the close on both interfaces.
            RSobj.IO_Read_DoEvents = True

        ElseIf (InterfaceType = IF_LAN) Then
            ' The LAN settings are copied out before closing because the object is replaced with a
            ' new SGLAN. They are then written back so a later SGOpen reconnects with the same
            ' delimiter, timeout, port and host.
            Dlmt = LANobj.Delimiter
            Timout = LANobj.TimeOut
            Port = LANobj.PortNum
            Host = LANobj.Host
            Call LANobj.SGIOClose()
            LANobj.IO_Read_DoEvents = True
            '※ LANコネクションでResetするとMainWinが重くなる
            '※LANコネクションでObjectを削除する '2010.7.30 'Mod

            LANobj = New SGLAN()

            LANobj.Delimiter = Dlmt
            LANobj.TimeOut = Timout
            LANobj.PortNum = Port
            LANobj.Host = Host
        End If
        SGClose = True
        Exit Function

LocalError:
        If (Language = True) Then
            msg = "デバイスCLOSE時にエラーが発生しました。"
        Else
            msg = "Error occurred at the device close."
        End If
        MsgBox(msg, MsgBoxStyle.Critical, My.Application.Info.Title)
        SGClose = False

    End Function


    ''' <summary>
    ''' Returns part Div (1 to 4) of a four-part comma-separated settings string, and "" for other
    ''' Div values. Each part is found by searching for the next comma just past the previous one,
    ''' and the last part runs to the end of the string. All four parts are parsed before "" is
    ''' returned for Div above 4.
    ''' </summary>
    Public Function Div_Port_Str(ByRef Settings As String, ByRef Div As Short) As String
        Dim RS_Port As String
        Dim Baud_Rate As String
        Dim Parity As String
        Dim Bit As String
        Dim Temp_Str As String
        Dim Pos As Short
        Dim Ary_S As Short
        Dim Sett_Len As Short

        Sett_Len = Len(Settings)
        Ary_S = 1
        Pos = InStr(Ary_S, Settings, ",", CompareMethod.Binary)
        ' The first three parts each need a following comma. Without one, Pos is 0, the length
        ' becomes negative and Mid raises an error, since this function has no error handler.
        Temp_Str = Mid(Settings, Ary_S, CShort(Pos - Ary_S))
        If (Div = 1) Then
            Div_Port_Str = Temp_Str
            Exit Function
        End If

        Ary_S = Pos + 1
        Pos = InStr(Ary_S, Settings, ",", CompareMethod.Binary)
        Baud_Rate = Mid(Settings, Ary_S, CShort(Pos - Ary_S))
        If (Div = 2) Then
            Div_Port_Str = Baud_Rate
            Exit Function
        End If

        Ary_S = Pos + 1
        Pos = InStr(Ary_S, Settings, ",", CompareMethod.Binary)
        Parity = Mid(Settings, Ary_S, CShort(Pos - Ary_S))
        If (Div = 3) Then
            Div_Port_Str = Parity
            Exit Function
        End If

        Ary_S = Pos + 1
        ' The last part's length is the number of characters after the third comma. Example:
        ' "COM1,9600,N,8" has length 13 and its third comma at 12, so Mid(13, 1) gives "8"; Div 2
        ' on the same string gives "9600".
        Pos = Sett_Len - Pos
        Bit = Mid(Settings, Ary_S, CShort(Pos))
        If (Div = 4) Then
            Div_Port_Str = Bit
            Exit Function
        End If
        ' Reached only when Div is outside 1 to 4.
        Div_Port_Str = ""

    End Function

    '2006.4.12 Add 内部関数
    Private Function DelGarbage(ByRef buf As String) As String
        ' Copies the string one character at a time, keeping only LF, CR, code 26 and the
        ' printable range 32 to 126. Example: "A" & Chr(9) & "B" & vbCr becomes "AB" & vbCr,
        ' because the tab is dropped.
        Dim i, j As Short
        Dim tmp, Tbuf As String
        Dim hex As Short
        Dim Maxsize As Short
        Maxsize = Len(buf)
        Tbuf = ""
        For i = 1 To Maxsize
            tmp = Mid(buf, i, 1)
            hex = Asc(tmp)
            'どの文字なら受け付けるか
            If hex = 10 Then              'LF
                Tbuf = Tbuf + tmp
            ElseIf hex = 13 Then        'CR
                Tbuf = Tbuf + tmp
            ElseIf hex = 26 Then        'EOF
                Tbuf = Tbuf + tmp
            ElseIf (hex >= 32 And hex <= 126) Then      '文字列
                Tbuf = Tbuf + tmp
            End If
        Next i

        DelGarbage = Tbuf
    End Function


    ''' <summary>
    ''' Only the RS-232C object has its input buffer cleared; with LAN selected this does nothing.
    ''' </summary>
    Public Sub RSBuf_Clear()
        If (InterfaceType = IF_RS232C) Then
            RSobj.InBufClear()
        End If
    End Sub

End Module
