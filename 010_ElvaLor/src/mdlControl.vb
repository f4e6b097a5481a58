' Sends text commands to a motion controller through SGWrite and SGRead and checks each reply. It
' covers the connection check, the command format, the memory-switch tables, stored programs and
' program runs in SHOT, HIT, ESP and G-CODE modes. Most command functions follow one pattern: take
' the Act_Flg guard through Check_2Act, write one command, sleep MS_General milliseconds, read one
' reply and test its first characters, then release the guard in Finally only if this call took
' it. Memory-switch values move between the device and the MS_Data3 table, and GetMemorySwitch3
' and SetMemorySwitch3 walk it in the same group-and-item order. The start functions hold the
' guard for the whole run while they poll status and pump UI events, and the stop functions send
' their command even while the guard is held.
Option Strict Off
Option Explicit On

Imports System.Threading
Imports System.Threading.Thread

Module mdlControl

    '///////////////////////////////////////////////////////////
    '//SG_Set関数用定数

    '  検索対象
    Public Const MSHSC As Short = 158

    ''' <summary>
    ''' Each constant from MS_General to MS_Wcs is the highest item index of one memory-switch
    ''' group. The loops run from 0 to that value inclusive, so a group has one more item than its
    ''' value. MS_Item is the highest group index, which gives 14 groups numbered 0 to 13.
    ''' MS_General is also the 10 ms pause after every write and read and the final progress bar
    ''' value in Std_ConnectTest, so changing it changes all three.
    ''' </summary>
    Public Const MS_Item As Integer = 13
    Public Const MS_General As Integer = 10
    Public Const MS_Interface As Integer = 9
    Public Const MS_Sensor As Integer = 8
    Public Const MS_Axis As Integer = 42
    Public Const MS_MotorDriver As Integer = 8
    Public Const MS_Spd_General As Integer = 5
    Public Const MS_Spd_sfh As Integer = 35
    Public Const MS_Spd_ge As Integer = 47
    Public Const MS_Org_General As Integer = 11
    Public Const MS_Org_sfh As Integer = 8
    Public Const MS_Org_ge As Integer = 17
    Public Const MS_FeedBack As Integer = 20
    Public Const MS_SoftLimit As Integer = 8
    Public Const MS_Wcs As Integer = 17

    ''' <summary>
    ''' Holds one group's values as text, indexed by item number from 0 to that group's MS_
    ''' constant. The array is not sized here, so it must be allocated to at least that length
    ''' before any memory-switch function indexes it.
    ''' </summary>
    Structure MS_ValueString
        Public Value() As String   '値1
    End Structure

    ''' <summary>
    ''' Holds all groups as Data(group).Value(item), with group running from 0 to MS_Item. Like
    ''' Value, Data must be allocated before use; a missing or short array makes the accessing
    ''' function end in its Catch.
    ''' </summary>
    Structure MS_StructureString
        Public Data() As MS_ValueString
    End Structure

    ''' <summary>
    ''' Filled by GetMemorySwitch3, edited through WriteMemorySwitch3, read back with
    ''' ReadmemorySwitch3 and sent to the device by SetMemorySwitch3.
    ''' </summary>
    Public MS_Data3 As MS_StructureString

    ''' <summary>
    ''' Declared with upper bound MSHSC, so it has 159 Integer elements, indexes 0 to 158.
    ''' </summary>
    Public MS_Data(MSHSC) As Integer

    '//////////////////////////////////////////////////////////
    Public DevCtl_SHOT As IAxes = New IAxes
    Public DevCtl_HIT As IAxesHIT = New IAxesHIT
    Public DevCtl_ESP As IAxesESP = New IAxesESP
    Public DevCtl_GCode As IAxesGCODE = New IAxesGCODE

    Public WR_Doing As Boolean
    Public WR_Stp As Boolean
    Public WR_Move_Stp As Boolean
    Public Timer2Count As Integer
    Public CmdTimOut As Integer
    Public StpTimOut As Integer
    ''' <summary>
    ''' Guard for the command functions. Check_2Act sets it, and each function that took it clears
    ''' it in Finally; while it is True, every call that depends on Check_2Act is refused.
    ''' </summary>
    Public Act_Flg As Boolean
    Public MemorySwitchCount As Short
    ''' <summary>
    ''' Set True by a stop function only after the device acknowledges the stop, and reset to False
    ''' at the start of each StartProgram2 variant.
    ''' </summary>
    Public PG_Stp As Boolean
    Public HighSpeedFlg As Boolean
    ''' <summary>
    ''' Cleared just before each start function's polling loop. When it is True at the end of a
    ''' pass, the loop exits and the start function returns True even if the device still reports
    ''' running.
    ''' </summary>
    Public StopPrgFlg As Boolean

    ''' <summary>
    ''' Opens the link if needed and sends the identity query for the current Mode_Ctl. The device
    ''' is accepted only when the second comma-separated field of the upper-cased reply contains
    ''' DevName. The progress bar moves through 3, 5, 7 and 9 and is set to MS_General (10) in
    ''' Finally on every path, success included.
    ''' </summary>
    Public Function Std_ConnectTest(ByRef IOobj As Object) As Boolean
        Dim strIDN As String = ""
        Dim Cmd As String = ""

        Try
            FrmTest.ProgressBar.Value = 3
            IOobj.IO_Read_Stop = False
            ' AndAlso means SGIOOpen is tried only when the link is not already open. The test
            ' fails here only when the link was closed and opening it also fails.
            If IOobj.IO_Open_State = False AndAlso IOobj.SGIOOpen = False Then Throw (New Exception)
            Thread.Sleep(50)
            Application.DoEvents()

            FrmTest.ProgressBar.Value = 5
            Const DevName = "OBDETO-203-M2"

            ' When Mode_Ctl matches none of the four modes, strIDN stays empty and the next line
            ' fails the test.
            If (Mode_Ctl = ModeType.MODE_SHOT_FC) Then
                strIDN = Cmd_SHOT.IDN
            ElseIf (Mode_Ctl = ModeType.MODE_HIT) Then
                strIDN = Cmd_HIT._IDN
            ElseIf (Mode_Ctl = ModeType.MODE_ESP) Then
                strIDN = Cmd_ESP._IDN
            ElseIf (Mode_Ctl = ModeType.MODE_GCODE) Then
                strIDN = Cmd_GCODE._IDN
            End If
            If strIDN = "" Then Throw (New Exception)

            ' The identity query gets one write, a 50 ms pause and one read; a failed write or
            ' read goes straight to the Catch.
            If IOobj.SGIOWrite(strIDN) = False Then Throw (New Exception)
            Thread.Sleep(50)
            If IOobj.SGIORead(Cmd) = False Then Throw (New Exception)
            FrmTest.ProgressBar.Value = 7
            ' Upper-casing the reply before splitting lets the upper-case DevName match whatever
            ' letter case the device uses. A reply with fewer than three comma fields is rejected,
            ' so a bare OK or a single-field reply fails.
            Dim arg() As String = UCase(Cmd).Split(CChar(","))
            If arg Is Nothing OrElse arg.Length < 3 Then Throw (New Exception)

            FrmTest.ProgressBar.Value = 9
            ' InStr returns the 1-based position, or 0 when there is no match. Option Strict Off
            ' lets that number stand as the condition, so a match at any position counts.
            If InStr(arg(1), DevName) Then
                Return True
            Else
                Throw (New Exception)
            End If

        Catch ex As Exception
            ' On any failure the link is closed only if it reports open, and IO_Read_DoEvents is
            ' set True before the function returns False.
            If IOobj.IO_Open_State = True Then IOobj.SGIOClose()
            IOobj.IO_Read_DoEvents = True
            Return False

        Finally
            FrmTest.ProgressBar.Value = MS_General
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Accepts every stage type: st is not read and the result is always True.
    ''' </summary>
    Public Function Check_StageType(ByRef st As Short) As Boolean

        Check_StageType = True

    End Function
    ''' <summary>
    ''' Returns False without changing anything when Act_Flg is already set; otherwise it sets the
    ''' flag and returns True. Callers record a True result in Owned so that only the call that set
    ''' the flag clears it. Clearing on refusal would release a guard that another call still holds,
    ''' such as a start loop that pumps events through DoEvents.
    ''' </summary>
    Public Function Check_2Act() As Boolean
        If (Act_Flg) Then
            Return False
        End If
        Act_Flg = True  '実行中フラグON
        Check_2Act = True
    End Function
    ''' <summary>
    ''' Sends FMT: followed by the format name for modes 0 to 3 (0 SHOT_FC, 1 HIT, 2 ESP, 3 G_CODE),
    ''' so mode 2 sends FMT:ESP. A mode outside 0 to 3 fails before the guard is taken, which is why
    ''' the Case Else branch is never reached.
    ''' </summary>
    Public Function SetFormat(ByVal mode As Integer) As Boolean

        Dim Buf As String
        Dim Len As Short
        Dim Fmt_Str As String
        Dim Owned As Boolean = False

        Fmt_Str = "SHOT_FC"

        Try
            If (0 > mode Or mode > 3) Then Throw (New Exception) ''(0:MSHC-203-M2  1:SHIT 2: ESP 3: G-CODE

            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Select Case mode
                Case 0
                    Fmt_Str = "SHOT_FC"
                Case 1
                    Fmt_Str = "HIT"
                Case 2
                    Fmt_Str = "ESP"
                Case 3
                    Fmt_Str = "G_CODE"
                Case Else
                    '本来ならここに来ることは無いはず
            End Select
            Buf = "FMT:" & Fmt_Str
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            Buf = Buf.TrimEnd()
            ' The reply is trimmed of trailing whitespace first. A one-character reply must be 0
            ' and a two-character reply must be OK in any letter case, so 0 or ok passes while 1
            ' or NG fails; replies of other lengths are not tested.
            If Buf.Length = 1 Then '1桁の場合、0:OKまたは数字
                If (Mid(Buf, 1, 1)).ToUpper <> "0" Then Throw (New Exception) '大文字に変換
            ElseIf Buf.Length = 2 Then
                If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)  '大文字に変換
            End If
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Sends ?:FMT and maps the trimmed reply to the mode numbers SetFormat uses. A bare 0 reply
    ''' also maps to 2, the ESP number. An unknown reply, a refused guard or a link failure gives
    ''' -1.
    ''' </summary>
    Public Function GetFormat() As Integer

        Dim Buf As String
        Dim Len As Short
        Dim rt As Integer
        Dim Owned As Boolean = False
        rt = -1
        Try
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True
            Buf = "?:FMT"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            ' The Boolean from SGRead lands in the Integer rt, so False becomes 0 and fails the
            ' call, while True becomes -1. The Select below then overwrites rt with the mode
            ' number.
            rt = SGRead(Buf, Len, result)
            If rt = 0 Then Throw (New Exception)
            Buf = Buf.TrimEnd()
            Select Case Buf
                Case "SHOT_FC" : rt = 0
                Case "HIT" : rt = 1
                Case "ESP" : rt = 2
                Case "G_CODE" : rt = 3
                Case "0" : rt = 2
                Case Else : rt = -1
            End Select

        Catch ex As Exception
            Return -1
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return rt

    End Function

    ''' <summary>
    ''' Sends MS:ON and succeeds only when the reply starts with OK in any letter case. Mid returns
    ''' whatever characters exist, so a reply shorter than two characters fails the comparison
    ''' rather than throwing.
    ''' </summary>
    Public Function InMemorySwitchm() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "MS:ON"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Counterpart of InMemorySwitchm: it sends MS:OFF with the same OK check.
    ''' </summary>
    Public Function OutMemorySwitchm() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "MS:OFF"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    '//////////////////////////////////////////////////////////
#If 1 Then
    ''' <summary>
    ''' Returns the stored text for group Index (0 to MS_Item) and item Num. A negative index, an
    ''' index past the array or an unallocated array ends in the Catch, and its 0 is converted to
    ''' the string 0 under Option Strict Off.
    ''' </summary>
    Public Function ReadmemorySwitch3(ByVal Index As Integer, ByVal Num As Integer) As String
        Dim Weight As String
        Try
            ' Only Index has an upper bound check here; a Num beyond the group's array is caught
            ' when the element is accessed.
            If (Index < 0) Or (Index > MS_Item) Or (Num < 0) Then Throw (New Exception)
            Weight = MS_Data3.Data(Index).Value(Num)
        Catch ex As Exception
            Return 0
        End Try
        Return Weight
    End Function
    ''' <summary>
    ''' Stores NewValue into the table for SetMemorySwitch3 to send later. A bad index or an
    ''' unallocated array is caught and ignored, so the caller gets no sign that nothing was stored.
    ''' </summary>
    Public Sub WriteMemorySwitch3(ByVal Index As Integer, ByVal Num As Integer, ByVal NewValue As String)
        Try
            If (Index < 0) Or (Index > MS_Item) Or (Num < 0) Then Throw (New Exception)
            MS_Data3.Data(Index).Value(Num) = NewValue
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads every memory switch into MS_Data3 with one MS:GET,group,item request per value; for
    ''' example, MS:GET,3,42 reads the last item of group 3. With the current constants the loops
    ''' make 259 requests, each followed by two 10 ms pauses, so the pauses alone take about 5.2
    ''' seconds. DoEvents keeps the UI responsive during that time.
    ''' </summary>
    Public Function GetMemorySwitch3() As Boolean
        Dim Buf As String
        Dim cmd As String
        Dim Len As Short
        Dim i As Integer
        Dim j As Integer
        Dim rt As Integer
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True

            ' The If chain maps the group index to its last item index. The Else branch cannot be
            ' reached because i never exceeds MS_Item.
            For i = 0 To MS_Item
                If i = 0 Then
                    rt = MS_General
                ElseIf i = 1 Then
                    rt = MS_Interface
                ElseIf i = 2 Then
                    rt = MS_Sensor
                ElseIf i = 3 Then
                    rt = MS_Axis
                ElseIf i = 4 Then
                    rt = MS_MotorDriver
                ElseIf i = 5 Then
                    rt = MS_Spd_General
                ElseIf i = 6 Then
                    rt = MS_Spd_sfh
                ElseIf i = 7 Then
                    rt = MS_Spd_ge
                ElseIf i = 8 Then
                    rt = MS_Org_General
                ElseIf i = 9 Then
                    rt = MS_Org_sfh
                ElseIf i = 10 Then
                    rt = MS_Org_ge
                ElseIf i = 11 Then
                    rt = MS_FeedBack
                ElseIf i = 12 Then
                    rt = MS_SoftLimit
                ElseIf i = 13 Then
                    rt = MS_Wcs
                Else
                    rt = 0
                End If
                ' The bound is inclusive, so group i has rt + 1 items; MS_Axis (42) gives 43
                ' requests.
                For j = 0 To CInt(rt)
                    Application.DoEvents()
                    cmd = "MS:GET"
                    Buf = cmd + "," + i.ToString + "," + j.ToString
                    If SGWrite(Buf) = False Then Throw (New Exception)
                    Thread.Sleep(MS_General)
                    Buf = "" : Len = 0 : Dim result = False
                    If SGRead(Buf, Len, result) = False Then Throw (New Exception)
                    Buf = Buf.TrimEnd()
                    ' Values are stored as they arrive. A failure part-way returns False with the
                    ' earlier entries already updated and the later ones untouched.
                    MS_Data3.Data(i).Value(j) = Buf
                    Thread.Sleep(MS_General)
                Next j
            Next i
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Writes the whole MS_Data3 table back with MS:SET,group,item,value in the order
    ''' GetMemorySwitch3 reads it, and each write needs an OK reply. The first failure stops the
    ''' run, so the device may keep only the earlier values changed. A refused guard returns False
    ''' before Owned is set, so Finally leaves the holder's flag alone.
    ''' </summary>
    Public Function SetMemorySwitch3() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim i As Short
        Dim j As Short
        Dim rt As Short
        Dim cmd As String
        Dim Ret As Boolean
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Return (False)
            Owned = True

            For i = 0 To MS_Item
                If i = 0 Then
                    rt = MS_General
                ElseIf i = 1 Then
                    rt = MS_Interface
                ElseIf i = 2 Then
                    rt = MS_Sensor
                ElseIf i = 3 Then
                    rt = MS_Axis
                ElseIf i = 4 Then
                    rt = MS_MotorDriver
                ElseIf i = 5 Then
                    rt = MS_Spd_General
                ElseIf i = 6 Then
                    rt = MS_Spd_sfh
                ElseIf i = 7 Then
                    rt = MS_Spd_ge
                ElseIf i = 8 Then
                    rt = MS_Org_General
                ElseIf i = 9 Then
                    rt = MS_Org_sfh
                ElseIf i = 10 Then
                    rt = MS_Org_ge
                ElseIf i = 11 Then
                    rt = MS_FeedBack
                ElseIf i = 12 Then
                    rt = MS_SoftLimit
                ElseIf i = 13 Then
                    rt = MS_Wcs
                Else
                    rt = 0
                End If
                ' Uses the same inclusive bound as GetMemorySwitch3; rt and the loop counters are
                ' Short here, which is wide enough for every group size.
                For j = 0 To rt
                    Application.DoEvents()
                    cmd = "MS:SET"
                    ' The stored text is appended as it stands; for example, group 0, item 2
                    ' holding 5 sends MS:SET,0,2,5.
                    Buf = cmd + "," + i.ToString + "," + j.ToString + "," + MS_Data3.Data(i).Value(j)
                    If SGWrite(Buf) = False Then Throw (New Exception)
                    Thread.Sleep(MS_General)
                    Buf = "" : Len = 0 : Dim result = False
                    If SGRead(Buf, Len, result) = False Then Throw (New Exception)

                    If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

                    Thread.Sleep(MS_General)
                Next j
            Next i
            Ret = True
        Catch ex As Exception
            Ret = False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return (Ret)

    End Function
#End If
    '//////////////////////////////////////////////////////////
    Public Function ProgramNumber(ByVal Pnum As Integer) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            ' The number follows the prefix directly, so Pnum 3 sends P:P3. Pnum is not
            ' range-checked here, unlike in StartProgram2.
            Buf = "P:P" + Pnum.ToString
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sends P:R and requires a reply starting with OK. OutProgram (P:H), InEditProgram (P:ON) and
    ''' OutEditProgram (P:OFF) use the same one-command pattern.
    ''' </summary>
    Public Function InProgram() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "P:R"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sends P:H with the OK check.
    ''' </summary>
    Public Function OutProgram() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "P:H"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)
            Return True

        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sends P:ON with the OK check.
    ''' </summary>
    Public Function InEditProgram() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "P:ON"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)
            Return True

        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sends P:OFF with the OK check.
    ''' </summary>
    Public Function OutEditProgram() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "P:OFF"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)
            Return True

        Catch ex As Exception
            Return False

        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds the ESP-mode command with the number first, so c = 5 sends 5EP. ESP replies signal
    ''' success with a leading 0 rather than OK, so the reply's first character is compared without
    ''' case folding.
    ''' </summary>
    Public Function InEditProgram_ESP(ByVal c As Integer) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = c.ToString + "EP" ''n E P(nはプログラムナンバー)
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 1)) <> "0" Then Throw (New Exception)

            Return True

        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends QP and, like the other ESP commands, accepts only a reply that begins with 0.
    ''' </summary>
    Public Function OutEditProgram_ESP() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "QP"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 1)) <> "0" Then Throw (New Exception)

            Return True

        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' G-CODE mode puts the number after the prefix, so c = 12 sends PG:O12. It expects OK, as the
    ''' SHOT and HIT commands do.
    ''' </summary>
    Public Function InEditProgram_GCODE(ByVal c As Integer) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "PG:O" + c.ToString
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)

            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            Return True

        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends PG:F with the same OK check.
    ''' </summary>
    Public Function OutEditProgram_GCODE() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            If (Check_2Act() = False) Then Throw (New Exception)
            Owned = True
            Buf = "PG:F"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = True
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            Return True

        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads a stored program line by line with P:GET,1, P:GET,2 and so on, appending each reply
    ''' without adding separators. It stops when a reply begins with END in any letter case or after
    ''' 4000 lines. The return value counts the replies kept, END included, so a two-line program
    ''' returns 3. A failure returns -1 and leaves PgBuf as it was passed.
    ''' </summary>
    Public Function GetProgram2(ByVal ProgramNumber As Short, ByRef PgBuf As String) As Integer
        Dim Buf As String
        Dim tmp As String
        Dim Len As Short
        Dim Lencnt As Integer = 0
        Dim i As Integer
        Dim Owned As Boolean = False
        tmp = ""

        Try
            ' Only program numbers 1 to 8 pass, and PgBuf must be at least an empty string rather
            ' than Nothing. Both checks run before the guard is taken.
            If ProgramNumber < 1 OrElse ProgramNumber > 8 Then Throw (New Exception)
            If PgBuf Is Nothing Then Throw (New Exception)
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True
            Lencnt = 0

            For i = 0 To 3999
                Buf = "P:GET," + (i + 1).ToString
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)
                Buf = ""
                Dim result = True
                Len = 0
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)

                ' The END reply is appended before it is tested, so it is part of PgBuf.
                tmp = tmp & Buf

                Lencnt += 1

                Select Case Mid(Buf, 1, 3).ToUpper ''ENDであるか

                Case "END"  'ENDを検出
                    Exit For

                End Select

                Thread.Sleep(MS_General)

            Next i

            PgBuf = tmp
            Return Lencnt
        Catch ex As Exception
            Return -1
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return -1
    End Function
    ''SHOTモ－ド時のプログラムを設定する.SHOT,HIT共通関数
    Public Function SetProgram2_SHOT_HIT(ByVal ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim i As Integer
        Dim prg() As String
        Dim prg_Max As Integer
        Dim Owned As Boolean = False

        Try
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True

            ' Splitting on CR and then stripping leading LF from each piece handles both CRLF and
            ' CR line endings. Each line is sent as P:SET, followed by the line and must be
            ' answered with OK. For example, X+100 CR LF END sends only P:SET,X+100.
            prg = ProgramString.Split(CChar(vbCr))

            If prg Is Nothing Then Throw (New Exception)
            prg_Max = prg.Length
            If prg_Max < 1 Then Throw (New Exception)
            For i = 1 To prg_Max
                prg(i - 1) = prg(i - 1).TrimStart(CChar(vbLf))    'lf→vbLfへ変更 2019/05
                Application.DoEvents()
                ' These checks run before sending. A line containing END anywhere after
                ' upper-casing is not sent, and nothing after the first empty line is sent. i >
                ' 4000 first holds at i = 4001, which caps the upload at 4000 lines; all three
                ' cases end the loop without error.
                If (InStr(prg(i - 1).ToUpper, "END") > 0) Or prg(i - 1) = "" Or i > 4000 Then Exit For
                Buf = "P:SET," + prg(i - 1)
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)
                Buf = "" : Len = 0 : Dim result = False
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)
                If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)
                Thread.Sleep(MS_General)

            Next i

            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''ESPコマンドにて、ESPモード時のプログラムを読み込む
    Public Function GetProgram2_ESP(ByVal ProgramNumber As Short, ByRef PgBuf As String) As Integer
        Dim Buf As String
        Dim tmp As String
        Dim Len As Short
        Dim Lencnt As Integer = 0
        Dim i As Integer
        Dim Owned As Boolean = False
        tmp = ""

        Try
            ' Accepts program numbers 1 to 100, a wider range than the 1 to 8 of the SHOT and HIT
            ' path.
            If ProgramNumber < 1 OrElse ProgramNumber > 100 Then Throw (New Exception)
            If PgBuf Is Nothing Then Throw (New Exception)
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True
            Lencnt = 0
            ' ESP mode sends one request with the number first, so program 12 sends 12LP, and then
            ' only reads. RSBuf_Clear runs before the write, so any clearing it does happens
            ' before the replies arrive. Reading stops at a reply that begins with END, or after
            ' 4000 reads, and the count includes the END reply.
            Buf = ProgramNumber.ToString + "LP"
            RSBuf_Clear()
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)

            For i = 0 To 3999
                Buf = ""
                Dim result = True
                Len = 0
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)

                tmp = tmp & Buf

                Lencnt += 1

                Select Case Mid(Buf, 1, 3).ToUpper ''ENDであるか

                    Case "END"  'ENDを検出
                        Exit For

                End Select

                Thread.Sleep(MS_General)

            Next i

            PgBuf = tmp
            Return Lencnt
        Catch ex As Exception
            Return -1
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return -1
    End Function
    ''ESP_HEX専用
    Public Function SetProgram2_ESP(ByVal ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        Dim Buf As String
        Dim i As Integer
        Dim prg() As String
        Dim prg_Max As Integer
        Dim Owned As Boolean = False

        Try
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True
            ' Uses the same splitting and stop rules as SetProgram2_SHOT_HIT, but each line is
            ' written as it stands and no reply is read. The 10 ms pause is the only spacing
            ' between lines, and a rejected line is not detected here.
            prg = ProgramString.Split(CChar(vbCr))
            If prg Is Nothing Then Throw (New Exception)
            prg_Max = prg.Length
            If prg_Max < 1 Then Throw (New Exception)
            For i = 1 To prg_Max

                prg(i - 1) = prg(i - 1).TrimStart(CChar(vbLf))    'lf→vbLfへ変更 2019/05
                Application.DoEvents()
                If (InStr(prg(i - 1).ToUpper, "END") > 0) Or prg(i - 1) = "" Or i > 4000 Then Exit For
                Buf = prg(i - 1)
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)

            Next i
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''G-CODEコマンドにて、GCODEモード時のプログラムを読み込む
    Public Function GetProgram2_GCODE(ByVal ProgramNumber As Short, ByRef PgBuf As String) As Integer
        Dim Buf As String
        Dim tmp As String
        Dim Len As Short
        Dim Lencnt As Integer = 0
        Dim i As Integer
        Dim Owned As Boolean = False
        tmp = ""

        Try
            If ProgramNumber < 1 OrElse ProgramNumber > 100 Then Throw (New Exception)
            If PgBuf Is Nothing Then Throw (New Exception)
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True
            Lencnt = 0
            ' Runs the same read loop as GetProgram2_ESP, started by a single PG:G request such as
            ' PG:G7 for program 7.
            Buf = "PG:G" + ProgramNumber.ToString ''(nはプログラムナンバー)
            RSBuf_Clear()
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)

            For i = 0 To 3999
                Buf = ""
                Dim result = True
                Len = 0
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)

                tmp = tmp & Buf

                Lencnt += 1

                Select Case Mid(Buf, 1, 3).ToUpper ''ENDであるか

                    Case "END"  'ENDを検出
                        Exit For

                End Select

                Thread.Sleep(MS_General)

            Next i

            PgBuf = tmp
            Return Lencnt
        Catch ex As Exception
            Return -1
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return -1
    End Function
    ''' <summary>
    ''' Writes each program line as it stands, with the same splitting and stop rules as
    ''' SetProgram2_SHOT_HIT. No reply is read per line, so lines go out 10 ms apart and errors
    ''' reported by the device are not seen here. ProgramNumber is not part of any command sent.
    ''' </summary>
    Public Function SetProgram2_GCODE(ByVal ProgramNumber As Short, ByRef ProgramString As String) As Boolean
        ''G-CODEではスキャンスピードが大幅に下がっていた為、他と作りを変更(X始動コマンドを実行しない2019.2.27)
        Dim Buf As String
        Dim i As Integer
        Dim prg() As String
        Dim prg_Max As Integer
        Dim Owned As Boolean = False

        Try
            If Check_2Act() = False Then Throw (New Exception)
            Owned = True
            prg = ProgramString.Split(CChar(vbCr))
            If prg Is Nothing Then Throw (New Exception)
            prg_Max = prg.Length
            If prg_Max < 1 Then Throw (New Exception)

            For i = 1 To prg_Max
                prg(i - 1) = prg(i - 1).TrimStart(CChar(vbLf))    'lf→vbLfへ変更 2019/05
                Application.DoEvents()
                If (InStr(prg(i - 1).ToUpper, "END") > 0) Or prg(i - 1) = "" Or i > 4000 Then Exit For
                Buf = prg(i - 1)
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)

            Next i
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Selects the program with P:P n, starts it with P:S, and then polls ?:L until the device
    ''' reports a stopped status or StopPrgFlg is set. Each pass shows the program, line and
    ''' remaining loops on FrmProgram with Japanese or English labels, chosen by Language. The guard
    ''' stays held for the whole run, so guarded commands are refused until this returns, while the
    ''' stop functions still send.
    ''' </summary>
    Public Function StartProgram2(ByVal ProgramNumber As Short) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Str() As String
        Dim Owned As Boolean = False

        Try
            ' PG_Stp is cleared before validation, so even a rejected call leaves it False.
            PG_Stp = False
            If (ProgramNumber < 1 Or ProgramNumber > 8) Then Throw (New Exception)  ''8以外の数字が来る場合がある

            If (Check_2Act() = False) Then Return (False)
            Owned = True

            ''m P:P ( m は プログラムナンバー)
            Buf = "P:P" + ProgramNumber.ToString ''(mはプログラムナンバー)
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)
            Thread.Sleep(MS_General)

            ''P:S 開始
            Buf = "P:S"
            ' P:S is sent only after P:P n has been acknowledged, so the start applies to the
            ' program just selected.
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            StopPrgFlg = False
            Do

                Application.DoEvents()
                ''?:run状態チェック
                Buf = "?:L"
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)
                Buf = "" : Len = 0 : result = False
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)
                ''m,s,n.loop
                Str = Split(Buf, ",")  ''プログラムナンバー,ステータス,行番号,ループ残回数
                If UBound(Str) <> 11 Then Throw (New Exception)
                If Str(1) = "0" Then Exit Do   'Run状態を抜け'
                If Language = True Then
                    FrmProgram.LblPrgNo.Text = "プログラムNo." + Str(0)
                    FrmProgram.LblPrgLine.Text = "行番号： " + Str(2) + vbCrLf + "ループ残回数： " + Str(3)
                Else
                    FrmProgram.LblPrgNo.Text = "Program No." + Str(0)
                    FrmProgram.LblPrgLine.Text = "Line : " + Str(2) + vbCrLf + "Loop remaining times: " + Str(3)
                End If
                ' This check comes after the display update, so a stop request set during DoEvents
                ' ends the loop on that same pass, and the function still returns True.
                If StopPrgFlg = True Then Exit Do   ''停止(E,F)コマンドを送信済みならプログラジグを抜け
                Thread.Sleep(MS_General)

            Loop
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The stop functions go ahead even when Check_2Act refuses. They can therefore be sent from a
    ''' UI event run by DoEvents while a start loop still holds the guard.
    ''' </summary>
    Public Function StopProgram2() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            ' Owned is True only when the guard was free. When a start loop holds the guard, P:E
            ' is still sent and Finally leaves that loop's flag set.
            Owned = Check_2Act()
            Buf = "P:E"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            ' Reached only after the device answers OK, so a failed stop leaves PG_Stp unchanged.
            PG_Stp = True
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Starts the program with the number followed by EX, for example 4EX, and needs a reply
    ''' starting with 0. It then polls with TX until the run bit clears or StopPrgFlg is set. The
    ''' program number passed in is the only thing shown on each pass.
    ''' </summary>
    Public Function StartProgram2_ESP(ByVal ProgramNumber As Short) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            PG_Stp = False
            If (ProgramNumber < 1 Or ProgramNumber > 100) Then Throw (New Exception)

            If (Check_2Act() = False) Then Return (False)
            Owned = True

            Thread.Sleep(MS_General)

            ''m E X ( m は プログラムナンバー)
            Buf = ProgramNumber.ToString + "EX"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 1)).ToUpper <> "0" Then Throw (New Exception)

            StopPrgFlg = False
            Do

                Application.DoEvents()
                ''?:run状態チェック
                Buf = "TX"
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)
                Buf = "" : Len = 0 : result = False
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)

                If Buf.Length = 0 Then Throw (New Exception)
                ' Bit 0 of the first reply character's code decides the state. A reply of 0 (code
                ' 48) is even and ends the loop; 1 (code 49) is odd and keeps polling. An empty
                ' reply fails the call on the line above, before Buf(0) is read.
                If (Asc(Buf(0)) And &H1) = 0 Then
                    Exit Do
                End If

                If Language = True Then
                    FrmProgram.LblPrgNo.Text = "プログラムNo." + ProgramNumber.ToString
                Else
                    FrmProgram.LblPrgNo.Text = "Program No." + ProgramNumber.ToString
                End If
                If StopPrgFlg = True Then Exit Do
                Thread.Sleep(MS_General)

            Loop
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends the ESP stop command AP and needs a reply starting with 0. Its guard handling matches
    ''' StopProgram2.
    ''' </summary>
    Public Function StopProgram2_ESP() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            Owned = Check_2Act()
            Buf = "AP"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If Mid(Buf, 1, 1) <> "0" Then Throw (New Exception)

            PG_Stp = True
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Starts the program with PG:S followed by the number, for example PG:S12. It then polls ?:L
    ''' like StartProgram2 but expects exactly three fields: program number, status (0 ends the
    ''' loop) and line.
    ''' </summary>
    Public Function StartProgram2_GCODE(ByVal ProgramNumber As Short) As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Str() As String
        Dim Owned As Boolean = False

        Try
            PG_Stp = False
            If (ProgramNumber < 1 Or ProgramNumber > 100) Then Throw (New Exception)

            If (Check_2Act() = False) Then Return (False)
            Owned = True

            Thread.Sleep(MS_General)

            Buf = "PG:S" + ProgramNumber.ToString ''(mはプログラムナンバー)
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            StopPrgFlg = False
            Do

                Application.DoEvents()
                ''?:run状態チェック
                Buf = "?:L"
                If SGWrite(Buf) = False Then Throw (New Exception)
                Thread.Sleep(MS_General)
                Buf = "" : Len = 0 : result = False
                If SGRead(Buf, Len, result) = False Then Throw (New Exception)
                Str = Split(Buf, ",")
                If UBound(Str) <> 2 Then Throw (New Exception)

                If Str(1) = "0" Then Exit Do   'Run状態を抜け'

                If Language = True Then
                    FrmProgram.LblPrgNo.Text = "プログラムNo." + Str(0)
                    FrmProgram.LblPrgLine.Text = "行番号： " + Str(2)
                Else
                    FrmProgram.LblPrgNo.Text = "Program No." + Str(0)
                    FrmProgram.LblPrgLine.Text = "Line : " + Str(2)
                End If
                If StopPrgFlg = True Then Exit Do
                Thread.Sleep(MS_General)

            Loop
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sends the G-CODE stop command PG:E with an OK check, whether or not the guard is free.
    ''' </summary>
    Public Function StopProgram2_GCODE() As Boolean
        Dim Buf As String
        Dim Len As Short
        Dim Owned As Boolean = False

        Try
            Owned = Check_2Act()
            Buf = "PG:E"
            If SGWrite(Buf) = False Then Throw (New Exception)
            Thread.Sleep(MS_General)
            Buf = "" : Len = 0 : Dim result = False
            If SGRead(Buf, Len, result) = False Then Throw (New Exception)
            If (Mid(Buf, 1, 2)).ToUpper <> "OK" Then Throw (New Exception)

            PG_Stp = True
            Return True
        Catch ex As Exception
            Return False
        Finally
            If Owned Then Act_Flg = False
        End Try
        Return True
    End Function

    '//////////////////////////////////////////////////////////
    Private Function DelGarbageProgram(ByVal Buf As String) As String
        'ゴミ文字の削除
        Dim Buflen As Integer
        Dim Pos As Integer
        Dim ch As String
        Dim ach As Integer
        Dim Buf2 As String
        ' Keeps each character whose Asc value is 26, 13, 10 or 32 to 126 and drops every other
        ' one, including tab (9), DEL (127) and any code above 126. For example, A, tab, B becomes
        ' AB, while line breaks and SUB survive. An empty input gives an empty result because the
        ' loop body never runs.
        Buflen = Len(Buf)
        Buf2 = ""
        For Pos = 1 To Buflen   '文字数分繰り返し
            ch = Mid(Buf, Pos, 1)
            ach = Asc(ch)
            Select Case ach
                Case 26  '0x1a SUB
                    Buf2 = Buf2 & ch
                Case 13  '0x0d CR
                    Buf2 = Buf2 & ch
                Case 10  '0x0a LF
                    Buf2 = Buf2 & ch
                Case 32 To 126
                    Buf2 = Buf2 & ch
            End Select
        Next
        Return Buf2
    End Function

End Module
