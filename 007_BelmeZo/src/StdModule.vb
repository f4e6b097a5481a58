' Holds the program-wide state for one serially connected stage controller, along with the helpers
' that read and change it. That state covers the controller and stage id constants, the per-axis
' unit tables, the serial settings and the SerialPort1 of MainForm that every port helper uses.
' The Dsp_ functions fill captions from resources keyed by GlobalVariables.ResId plus an offset
' and then show a form modally, and Dsp_CommDialog also preloads its controls from the Comm_
' fields. SGOpen, SGWrite, SGRead and SGClose drive that one port, and SGRead_buf_clear drops
' stale input before a reply is read. Stage setup passes through CheckControllerStage,
' SetStageDetail and CalcMovePerPulse, each relying on what the one before leaves in the shared
' arrays, and ConvUnitToPulse and ConvPulseToUnit then read those arrays to turn distances into
' pulses and back.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Compatibility
Module StdModule
	''' <summary>
	''' Picks the text that is hard-coded in this module: True gives the Japanese strings in the
	''' Dsp_ functions and in SetStageDetail, False the English ones. Captions loaded from resources
	''' follow GlobalVariables.ResId instead.
	''' </summary>
	Public Langage As Boolean   '言語 False:英語  True:日本語
	'コントローラID
	Public Const mMark202 As Short = 1
	Public Const mMark202AM As Short = 2
	Public Const mMark204 As Short = 3
	Public Const mMark204AM As Short = 4
	Public Const mMark204MS As Short = 5
	Public Const mShot204MS As Short = 6
	Public Const mMark204AMMS As Short = 7
	Public Const mMark102 As Short = 8
	Public Const mCSGXXXR As Short = 9
	Public Const mMINI5D As Short = 10
	Public Const mMark501 As Short = 11
	Public Const mMark502 As Short = 12
	Public Const mMark503 As Short = 13
	Public Const mOMEC2BF As Short = 14
	Public Const mOMEC2BG As Short = 15
	Public Const mOMEC4BF As Short = 16
	Public Const mOMEC4BG As Short = 17
	Public Const mPAT001 As Short = 18
	Public Const mFINE501 As Short = 19
	Public Const mFINE502 As Short = 20
	Public Const mFINE503 As Short = 21
	Public Const mFINE01 As Short = 22
	Public Const mSHOT302 As Short = 23
	Public Const mSHOT304 As Short = 24
	Public Const mSHOT202AM As Short = 25
	Public Const mBS302GS As Short = 26
	Public Const mBS304GS As Short = 27
	Public Const mPKAID02 As Short = 28
	Public Const mSHOT702 As Short = 29
	Public Const mFINE01G As Short = 30
	Public Const mGIP101 As Short = 31
	Public Const mHIT As Short = 32
	Public Const mPGC04 As Short = 33
	Public Const mRMC102 As Short = 37
	Public Const mPDM_ID_02 As Short = 41
	Public Const mSHOT702H As Short = 42
	Public Const mTORVORIO02A As Short = 45
	''' <summary>
	''' Holds one of the m-prefixed controller ids above. The ids are not contiguous: 34 to 36, 38
	''' to 40, 43 and 44 have no constant. Check_OPT_Dev, SetControllerStr, CheckControllerStage and
	''' Dsp_CommDialog all branch on this value.
	''' </summary>
	Public Controller As Short
    Public Mode_ACK As Boolean
    Public Mode_102 As Boolean

    Public MajorVersion As Short    '応答データのメジャーバージョンを格納する
    Public MinorVersion As Short    '応答データのマイナーバージョンを格納する


    '通信設定
    Public Comm_Settings As String    '通信速度・パリティ・データビット・ストップビット
    ''' <summary>
    ''' Dsp_CommDialog maps XOnXOff, RequestToSend and RequestToSendXOnXOff to their own radio
    ''' buttons, and any other value, None included, to FlwN.
    ''' </summary>
    Public Comm_Flow64 As Handshake     'フロー
	''' <summary>
	''' Dsp_CommDialog rewrites any value below 1, including 0, to -1 before it shows the dialog.
	''' </summary>
	Public Comm_Port As Short            '通信ポート
	''' <summary>
	''' SGRead treats a reply as complete once this text appears anywhere in its buffer. An empty
	''' value turns that test off, so only a character count or the timeout can end a read.
	''' </summary>
	Public Comm_Delimiter As String      '区切り文字
    ''' <summary>
    ''' Measured in seconds. SGWrite multiplies it by 1000 for the port's write timeout, and SGRead
    ''' compares elapsed Timer seconds against it; a value of 0 removes the limit in both.
    ''' </summary>
    Public Comm_Timeout As Short       '操作タイムアウト

    Public Start_Wiz As Boolean
    ''' <summary>
    ''' When True, Dsp_CommDialog captions its two buttons from resource offsets 1 and 2, and
    ''' Dsp_testDialog from 77 and 2, instead of the usual 3 and 4.
    ''' </summary>
    Public Wiz_Flg As Boolean
	Public std_IsTestable As Boolean
	
	'BelmeZoオブジェクト保持用
	Public SGobj As Object
	
	'グループ番号保持用
	Public GrpNo As Short
	
	'Excelオブジェクト保持用
    Public xlApp As Object
	Public Excel_File As String
	Public Excel_Title As String
	
	'ユーザ定義型'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'                                                                                                                     
	'    機能                       : SGのステージ情報格納用                                                    
	'                                                                                                                     
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'飽和傾斜考慮   Externel Device ID
    Public Const stNONE As Short = 0          '未使用
    ''' <summary>
    ''' Each axis slot of StageType stores one of these ids, and SetStageDetail maps it to a name
    ''' and a full-step travel. The ids run 1 to 28 and then 90 to 94; any other value is handled by
    ''' the Case Else there.
    ''' </summary>
    Public Const stSGSP15 As Short = 1          'SGSP15
    Public Const stSGSP26 As Short = 2          'SGSP26
    Public Const stSGSP40ZF As Short = 3          'SGSP40ZF
    Public Const stSGSP60ZF As Short = 4          'SGSP60ZF
    Public Const stSGSP80ZF As Short = 5          'SGSP80ZF
    Public Const stSGSP40YAW As Short = 6          'SGSP40YAW
    Public Const stSGSPACT As Short = 7          'SGSPACT
    Public Const stTSDM As Short = 8          'TSDM
    Public Const stTAMM As Short = 9          'TAMM
    Public Const stSGSP33 As Short = 10          'SGSP33
    Public Const stSGSP80YAW As Short = 11          'SGSP80YAW
    Public Const stSGSP46 As Short = 12          'SGSP46
    Public Const stSGSP65 As Short = 13          'SGSP65
    Public Const stKST50 As Short = 14          'KST50
    Public Const stKST200 As Short = 15          'KST200
    Public Const stKSTYAW As Short = 16          'KSTYAW
    Public Const stTSDMGS As Short = 17          'TSDMGS
    Public Const stSGSPGS As Short = 18          'SGSPGS
    Public Const stKSTGS50 As Short = 19          'KSTGS50
    Public Const stKSTGS200 As Short = 20          'KSTGS200
    Public Const stHPS As Short = 21          'HPS
    Public Const stHDS As Short = 22          'HDS
    Public Const stOSMS33 As Short = 23          'OSMS33
    Public Const stKLSA100 As Short = 24          'KLSA100
    Public Const stKLSA200 As Short = 25          'KLSA200
    Public Const stOSMSCS20 As Short = 26          'OSMSCS20
    Public Const stOSMSCS26 As Short = 27          'OSMSCS26
    Public Const stOSMSCS33 As Short = 28          'OSMSCS33
    ''' <summary>
    ''' The ids from 90 up are all marked PulseType 1 by SetStageDetail, together with stHDS and
    ''' unknown ids.
    ''' </summary>
    Public Const stGOHTM As Short = 90          'GOHTM
    Public Const stSFS As Short = 91          'SFS
    Public Const stPKA As Short = 92          'PKA
    Public Const stSOM As Short = 93          'SOM
    Public Const stOTHER As Short = 94        'その他のステージ/アクチュエータ
    '最大軸番号(SHOT系で使用)
    Public AxesNo As Short

    '最大軸番号のステージ設定
    Public AxisCpos(4) As Double       '現在位置
    ''' <summary>
    ''' Arrays declared with (4) have five slots, 0 to 4. SetStageDetail and CheckControllerStage
    ''' only touch slots 1 to 4, while InitPulseSet resets all five.
    ''' </summary>
    Public StageType(4) As Short   'ステージ種類（ID番号で格納）
    'コントローラの名称
    Public ControllerStr As String
    Public ValteFenMode As Boolean
    'ステージの名称
    Public StageStr(4) As String
    '軸ごとのパルスタイプ（0:相対、1:絶対） 2006/8/9
    Public PulseType(4) As Short
    '軸ごとのUnitDivide 2007/11/15
    Public UnitDivide(4) As Short
    '軸ごとのMovePerPulse 2007/11/15
    Public MovePerPulse(4) As Double
    '軸ごとの単位タイプ(0:Pulse 1:mm 2:μm)
    Public UnitType(4) As Short
    '軸ごとの単位(pulse,mm,μm)
    Public UnitStr(4) As String
    '軸ごとの１パルス当たりの移動量
    Public FullStep(4) As Double
    '軸ごとのOpenClose  差動対応(0:関係ない、無設定、1:TSDM(GS)、TSDM/アクチェータ用(1パルスあたり0.5ミクロン)
    Public OpenClose(4) As Short


	
	'BS302GS用 Prm
    Public Structure BS3XXGS
        ''' <summary>
        ''' MMtoUM and UMtoMM scale by 100000 when this is below 0.1 and by 10000 otherwise.
        ''' InitPrm_BS3XXGS sets it to 0.1, which selects 10000.
        ''' </summary>
        Dim Resolution As Double
        Dim XButtonAxis As Short
        Dim YButtonAxis As Short
        Dim XButtonDir As Short
        Dim YButtonDir As Short
        ''' <summary>
        ''' The VBFixedArray attribute does not allocate the array. XSpeed and YSpeed stay Nothing
        ''' until Initialize runs, so writing an element before that raises a null reference error.
        ''' </summary>
        <Microsoft.VisualBasic.VBFixedArray(3)> Dim XSpeed() As Integer
        <Microsoft.VisualBasic.VBFixedArray(3)> Dim YSpeed() As Integer
        Dim XAcc As Integer
        Dim YAcc As Integer

        ''' <summary>
        ''' ReDim gives each array indices 0 to 3, matching the four speed levels that
        ''' InitPrm_BS3XXGS fills. Calling it again discards any speeds already stored.
        ''' </summary>
        Public Sub Initialize()
            '配列のメモリ領域を確保
            ReDim XSpeed(3)
            ReDim YSpeed(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Because this is a structure held in a module field, the With block in InitPrm_BS3XXGS
    ''' changes it in place. Copying it to a local copies the scalar members, but the local still
    ''' shares the same speed arrays.
    ''' </summary>
    Public Prm_BS3XXGS As BS3XXGS
    Public BS3XX_ListFile As String                 'ファイル名

    ''' <summary>
    ''' ステージ制御フォームの表示
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Dsp_AxisCtlForm() As Boolean
        ' The resource key is "str" followed by ResId plus the offset, because + binds tighter
        ' than &. With ResId 1000, for example, this first key is str1081.
        AxisCtlForm.AxisNo.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 81)
        AxisCtlForm.Frame3(0).Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 82)
        AxisCtlForm.Frame2(0).Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 83)
        AxisCtlForm.Label5(0).Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 84)
        AxisCtlForm.Label6(0).Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 86)
        AxisCtlForm.EndCmd.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 92)
        ' Only the Japanese title is set in code; with Langage False the form keeps the title it
        ' was designed with.
        If Langage Then
            AxisCtlForm.Text = "ステージ操作"
        End If
        ' ShowDialog blocks until the form closes, and Dispose then frees it. The next use of the
        ' AxisCtlForm default instance creates a fresh form, which is why every caption is set
        ' again on each call.
        AxisCtlForm.ShowDialog()
        AxisCtlForm.Dispose()
    End Function

    ''' <summary>
    ''' 通信設定フォームの表示
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Dsp_CommDialog() As Boolean
        ' Captions come from resource offsets 51 to 62 and tooltips from 801 to 808. FlwN reuses
        ' offset 60, so it shows the same text as PrtyN.
        CommDialog.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 51)
        CommDialog.Label1.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 52)
        CommDialog.Frame1.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 53)
        CommDialog.Frame2.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 54)
        CommDialog.Frame3.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 55)
        CommDialog.Frame4.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 56)
        CommDialog.Frame5.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 57)
        CommDialog.Frame6.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 58)
        CommDialog.Frame7.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 59)
        CommDialog.PrtyN.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 60)
        CommDialog.PrtyG.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 61)
        CommDialog.PrtyK.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 62)
        CommDialog.FlwN.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 60)
        CommDialog.ToolTip1.SetToolTip(CommDialog.ComList, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 801))
        CommDialog.ToolTip1.SetToolTip(CommDialog.Frame1, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 802))
        CommDialog.ToolTip1.SetToolTip(CommDialog.Frame2, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 803))
        CommDialog.ToolTip1.SetToolTip(CommDialog.Frame3, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 804))
        CommDialog.ToolTip1.SetToolTip(CommDialog.Frame4, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 805))
        CommDialog.ToolTip1.SetToolTip(CommDialog.Frame5, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 806))
        CommDialog.ToolTip1.SetToolTip(CommDialog.TimOut, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 807))
        CommDialog.ToolTip1.SetToolTip(CommDialog.DlmList, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 808))

        ' The two timeout tooltips and the three seconds labels are hard-coded for each language
        ' rather than read from resources.
        If Langage Then
            CommDialog.ToolTip1.SetToolTip(CommDialog.TxtCmdTimeout, "ステージに対するコマンドを送信してから返信がくるまでの許容時間を指定します" & vbCrLf &
                                           "この時間内に返信がないとエラーとなります")
            CommDialog.ToolTip1.SetToolTip(CommDialog.TxtStpTimeout, "ステージが完全に停止する(Readyとなる)までの許容時間を指定します" & vbCrLf &
                                           "この時間内にステージが停止しないとエラーとなります")
            CommDialog.LabelSec1.Text = "秒"
            CommDialog.LabelSec2.Text = "秒"
            CommDialog.LabelSec3.Text = "秒"
        Else
            CommDialog.ToolTip1.SetToolTip(CommDialog.TxtCmdTimeout, "Specify the time allowed for reply is to come from the transmission of the command to the stage." & vbCrLf &
                               "It is an error that there is no reply within this time.")
            CommDialog.ToolTip1.SetToolTip(CommDialog.TxtStpTimeout, "Specify the time allowed for up to (the Ready) stage is completely stopped." & vbCrLf &
                               "It is an error stage do not stop within this time.")
            CommDialog.LabelSec1.Text = "sec"
            CommDialog.LabelSec2.Text = "sec"
            CommDialog.LabelSec3.Text = "sec"
        End If


        ' This writes back to the shared Comm_Port, not just to the dialog, so the normalised -1
        ' remains after the dialog closes.
        If Comm_Port < 1 Then
            Comm_Port = -1
        End If

        CommDialog.TimOut.Text = CStr(Comm_Timeout)

        ' CR+LF is tested first because a CR+LF delimiter also contains a lone CR and would
        ' otherwise select index 1. The indexes follow the order noted beside each branch: CR+LF,
        ' CR, LF, None.
        If InStr(1, Comm_Delimiter, vbCrLf) Then
            CommDialog.DlmList.SelectedIndex = 0          'CR+LF
        ElseIf InStr(1, Comm_Delimiter, vbCr) Then
            CommDialog.DlmList.SelectedIndex = 1          'CR
        ElseIf InStr(1, Comm_Delimiter, vbLf) Then
            CommDialog.DlmList.SelectedIndex = 2          'LF
        Else
            CommDialog.DlmList.SelectedIndex = 3          'None
        End If
        'フロー制御チェック
        If Comm_Flow64 = Handshake.XOnXOff Then
            CommDialog.FlwX.Checked = True
        ElseIf Comm_Flow64 = Handshake.RequestToSend Then
            CommDialog.FlwR.Checked = True
        ElseIf Comm_Flow64 = Handshake.RequestToSendXOnXOff Then
            CommDialog.FlwRX.Checked = True
        Else
            CommDialog.FlwN.Checked = True
        End If
        'ボーレートチェック
        Dim num As Integer
        Dim res As String

        ' Comm_Settings is split by Div_Port_Str; for "9600,N,8,1", field 1 is "9600". CInt raises
        ' an error if the speed field is not numeric. Any speed without its own button, such as
        ' 115200, selects Spd9600.
        num = CInt(Div_Port_Str(Comm_Settings, 1))
        If num = 1200 Then
            CommDialog.Spd1200.Checked = True
        ElseIf num = 2400 Then
            CommDialog.Spd2400.Checked = True
        ElseIf num = 4800 Then
            CommDialog.Spd4800.Checked = True
        ElseIf num = 19200 Then
            CommDialog.Spd19200.Checked = True
        ElseIf num = 38400 Then
            CommDialog.Spd38400.Checked = True
        Else
            CommDialog.Spd9600.Checked = True
        End If

        'パリティチェック
        res = Div_Port_Str(Comm_Settings, 2)
        ' Parity is matched by letter anywhere in the field, ignoring case. A field containing E
        ' selects PrtyG, otherwise one containing O selects PrtyK. For "N" neither letter is
        ' found, so PrtyN is chosen.
        If InStr(1, UCase(res), "E") Then
            CommDialog.PrtyG.Checked = True
        ElseIf InStr(1, UCase(res), "O") Then
            CommDialog.PrtyK.Checked = True
        Else
            CommDialog.PrtyN.Checked = True
        End If
        'データビットチェック
        num = CInt(Div_Port_Str(Comm_Settings, 3))
        ' Only 6 and 7 data bits have their own buttons; any other number, including 5, selects
        ' Data8.
        If num = 6 Then
            CommDialog.Data6.Checked = True
        ElseIf num = 7 Then
            CommDialog.Data7.Checked = True
        Else
            CommDialog.Data8.Checked = True
        End If
        'ストップビットチェック
        res = Div_Port_Str(Comm_Settings, 4)
        ' "1.5" is tested before "2", and a field with neither, such as "1", falls through to
        ' Stp1.
        If InStr(1, res, "1.5") Then
            CommDialog.Stp15.Checked = True
        ElseIf InStr(1, res, "2") Then
            CommDialog.Stp2.Checked = True
        Else
            CommDialog.Stp1.Checked = True
        End If

        CommDialog.GroupCommMode.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 41)

        ' For mTORVORIO02A the two mode options are relabelled MAIN and SUB, and the group that
        ' holds the communication mode choice is hidden.
        If (Controller = mTORVORIO02A) Then
            CommDialog.ACKOption.Text = "MAIN"
            CommDialog.NACOption.Text = "SUB"
            CommDialog.ACKOption.Checked = True
            CommDialog.NACOption.Checked = True
            CommDialog.FlwN.Enabled = False
            CommDialog.FlwR.Enabled = True
            CommDialog.GroupCommMode.Visible = False
        End If

        If Langage Then
            CommDialog.GroupTimeout.Text = "操作タイムアウト"
        Else
            CommDialog.GroupTimeout.Text = "Control Timeout"
        End If

        CommDialog.GroupCommand.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 957)
        CommDialog.GroupStop.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 958)

        ' These fill the command and stop timeout boxes, whose unit labels were set to seconds
        ' above.
        CommDialog.TxtCmdTimeout.Text = CStr(CmdTimOut)
        CommDialog.TxtStpTimeout.Text = CStr(StpTimOut)

        ' This runs after the earlier mTORVORIO02A block, so FlwR ends disabled even though that block
        ' enabled it.
        If (Controller = mTORVORIO02A) Then
            CommDialog.Spd38400.Enabled = False
            CommDialog.FlwR.Enabled = False
        End If

        If (Wiz_Flg = True) Then
            CommDialog.OKButton.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 1)                         '接続
            CommDialog.CancelButton_Renamed.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 2)      '次へ
        Else
            CommDialog.OKButton.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 3)                         'OK
            CommDialog.CancelButton_Renamed.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 4)      'キャンセル
        End If

        ' This returns once the dialog closes. Unlike Dsp_AxisCtlForm it does not dispose the
        ' form, so the same instance and its control state carry over to the next call.
        CommDialog.ShowDialog()
    End Function

    ''' <summary>
    ''' テスト通信ダイアログの表示
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Dsp_testDialog() As Boolean
        ' TestCommand and TestConnect share offset 75, and ButtonDisconnect and TestDisconnect
        ' share offset 76.
        TestDialog.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 71)
        TestDialog.TestCommand.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 75)
        TestDialog.ButtonDisconnect.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 76)
        TestDialog.Frame1.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 73)
        TestDialog.TestComm.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 74)
        TestDialog.TestConnect.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 75)
        TestDialog.TestDisconnect.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 76)
        ' The OK, NG and OFF pictures and the progress bar are hidden so the dialog opens without
        ' showing the result of an earlier test.
        TestDialog.OKPicture.Visible = False
        TestDialog.NGPicture.Visible = False
        TestDialog.OFFPicture.Visible = False
        TestDialog.ProgressBar.Visible = False

        If (Wiz_Flg = True) Then
            TestDialog.OKButton.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 77)                           '確認完了
            TestDialog.CancelButton_Renamed.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 2)  '次へ
        Else
            TestDialog.OKButton.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 3)                           'OK
            TestDialog.CancelButton_Renamed.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 4)  'キャンセル
        End If

        TestDialog.ShowDialog()
    End Function

    ''' <summary>
    ''' ターミナル表示
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Dsp_TerminalForm() As Boolean
        ' Only the Japanese title is set here. Command1 takes offset 92, the same text as EndCmd
        ' on AxisCtlForm.
        If (Langage = True) Then
            TerminalForm.Text = "ターミナル"
        End If
        TerminalForm.Label1.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 91)
        TerminalForm.Command1.Text = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 92)
        TerminalForm.ToolTip1.SetToolTip(TerminalForm.SendText, My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 841))

        TerminalForm.ShowDialog()

    End Function


	Function Dsp_ExcelForm() As Boolean
	End Function
	
	'----------------------------------------------------------------------------------------
	'   関数名    : Div_Port_Str()
	'   機能      : インプットされた文字列から使うフォーマットの抜き出しを行う
	'             : ("9600,N,8,1" などの予定)
	'   返り値    : 抜き出された文字列
	'             : Setting : インプットされた値
	'   
	'   
	'----------------------------------------------------------------------------------------
    Function Div_Port_Str(ByRef Settings As String, ByRef Div As Short) As String
        ' Settings is read as four comma-separated fields (speed, parity, data bits, stop bits),
        ' walked left to right with pos11 at the start of a field and pos22 at the next comma.
        ' Every field before the wanted one must end in a comma: a missing comma makes InStr
        ' return 0, which gives Mid a negative length and raises an error.
        Dim speed, parity, data, stop_bit As String
        Dim len_R, pos11, pos22 As Short

        len_R = Len(Settings)
        pos11 = 1
        pos22 = InStr(pos11, Settings, ",")
        ' For "9600,N,8,1" the first comma is at position 5, so Mid(1, 4) gives "9600".
        speed = Mid(Settings, pos11, pos22 - pos11)

        If Div = 1 Then
            Div_Port_Str = speed
            Exit Function
        End If
        pos11 = pos22 + 1
        pos22 = InStr(pos11, Settings, ",")
        ' Each later field starts one past the previous comma. Here pos11 is 6 and the next comma
        ' is at 7, giving the one character "N".
        parity = Mid(Settings, pos11, pos22 - pos11)

        If Div = 2 Then
            Div_Port_Str = parity
            Exit Function
        End If
        pos11 = pos22 + 1
        pos22 = InStr(pos11, Settings, ",")
        data = Mid(Settings, pos11, pos22 - pos11)

        If Div = 3 Then
            Div_Port_Str = data
            Exit Function
        End If
        pos11 = pos22 + 1
        ' The last field has no trailing comma, so its length is the total length minus the
        ' position of the third comma. For "9600,N,8,1.5" that is 12 - 9 = 3, giving "1.5".
        pos22 = len_R - pos22
        stop_bit = Mid(Settings, pos11, pos22)

        If Div = 4 Then
            Div_Port_Str = stop_bit
            Exit Function
        End If
        ' Any Div other than 1 to 4 returns an empty string, but only after all four fields have
        ' been parsed, so a malformed string still raises an error.
        Div_Port_Str = ""

    End Function


    ''' <summary>
    ''' 通信バッファのクリア
    ''' </summary>
    ''' <remarks></remarks>
    Sub SGRead_buf_clear()

        ' Drops bytes that were received but never read, so the next SGRead does not prepend an
        ' old reply to the new one. DiscardInBuffer throws when the port is not open.
        MainForm.SerialPort1.DiscardInBuffer()

    End Sub

    ''' <summary>
    ''' 通信書き込み処理
    ''' </summary>
    ''' <param name="Wcmd">コマンド</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function SGWrite(ByRef Wcmd As String) As Boolean
        Dim res As String
        Dim Title As String

        ' Returns True only when Write completes. On any exception the port is closed and a
        ' message box is shown, so a caller must reopen the port with SGOpen before sending again.
        Try

            ''書き込み時のTimeoutを取得
            ' A timeout of 0 means none, as in SGRead.
            MainForm.SerialPort1.WriteTimeout = If(Comm_Timeout = 0, SerialPort.InfiniteTimeout, Comm_Timeout * 1000)
            ' Write sends Wcmd exactly as given and appends nothing, so the command must already
            ' carry any terminator the reply side expects. The write timeout set above is
            ' Comm_Timeout in milliseconds: 3 seconds becomes 3000.
            MainForm.SerialPort1.Write(Wcmd)        '送信

        Catch tmout_e As TimeoutException
            'タイムアウト時の処理
            If Langage Then
                ' Both language branches read the same offsets, 904 and 910, so the message text
                ' follows ResId rather than Langage.
                res = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 904) '操作ステージ通信
                Title = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 910) 'times不足
            Else
                res = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 904) '操作ステージ通信
                Title = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 910) 'times不足
            End If
            MsgBox(Title, MsgBoxStyle.Exclamation, res)
            MainForm.SerialPort1.Close()
            ' Exit Function here leaves SGWrite at its default value of False, as the error branch
            ' below does explicitly.
            Exit Function

        Catch ex As Exception
            res = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 907) '内部エラー
            Title = My.Resources.ResourceManager.GetString("str" & GlobalVariables.ResId + 909) 'エラー
            MsgBox(res, MsgBoxStyle.Critical, Title)
            'ｸﾛｰｽﾞポートへ変更
            MainForm.SerialPort1.Close()
            SGWrite = False
            Exit Function
        Finally

        End Try
        SGWrite = True

    End Function

    ''' <summary>
    ''' 通信読み込み処理
    ''' </summary>
    ''' <param name="Rcmd">コマンド文字列</param>
    ''' <param name="Rnum">取得文字数→この文字数のキャラクタが取得できたら読み込み完了</param>
    ''' <param name="tmmsg">エラーメッセージ表示</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function SGRead(ByRef Rcmd As String, Optional ByRef Rnum As Short = 0, Optional ByRef tmmsg As Boolean = True) As Boolean
        Dim res As String
        Dim Title As String
        Dim bufstr As String
        Dim readstr As String
        ' Reads by polling. Each pass appends whatever ReadExisting returns to bufstr, then checks
        ' for the delimiter, then for Rnum characters, then for the timeout, and the loop ends on
        ' the first test that holds.
        Dim Timekeep, isRead


        'Timeout時間を設定

        isRead = True
        On Error GoTo Label_Error
        bufstr = Nothing
        ' Timer counts seconds since midnight, so the timeout test below compares two values on
        ' that scale.
        Timekeep = Microsoft.VisualBasic.Timer
        Do While (isRead)
            readstr = ""
            'データを読み取る
            If MainForm.SerialPort1.BytesToRead > 0 Then readstr = MainForm.SerialPort1.ReadExisting()
            '読み込み文字数が0以外なら保存
            If readstr <> "" Then
                bufstr = bufstr & readstr
                readstr = ""
            End If

            ' On a match, Rcmd receives the whole buffer: the delimiter itself and any bytes that
            ' arrived after it in the same ReadExisting call.
            If Comm_Delimiter <> "" Then
                If InStr(1, bufstr, Comm_Delimiter) <> 0 Then
                    Rcmd = bufstr
                    isRead = False
                End If
            End If
            '読み込み文字数を指定しておいた場合は、規定数に達していればOK
            If Rnum <> 0 Then
                ' The count is in characters, and at least Rnum ends the read. With Rnum 10, a
                ' buffer of 12 characters ends it and all 12 are returned.
                If Len(bufstr) >= Rnum Then
                    Rcmd = bufstr
                    isRead = False
                End If
            End If
            'Timeoutの確認
            If Comm_Timeout <> 0 Then
                ' If neither test is met within Comm_Timeout seconds, the partial buffer goes to
                ' Rcmd and False is returned. With Comm_Timeout 0, the loop can end only through
                ' the delimiter or the count.
                If DateAndTime.Timer > (Timekeep + Comm_Timeout) Then
                    If tmmsg Then
                        ' With tmmsg False only the message box is skipped; Rcmd and the False
                        ' result are the same.
                        Title = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 904)) 'times不足
                        res = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 910)) '操作ステージ通信
                        MsgBox(res, MsgBoxStyle.Exclamation, Title)
                    End If
                    Rcmd = bufstr
                    Return False
                End If
            End If
        Loop

        Return True

' Reached through On Error from any runtime error in the loop, for example reading a closed port.
' Rcmd is not assigned on this path, so it keeps the value the caller passed in.
Label_Error:
        Title = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 908)) '内部読込みエラー
        res = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 909)) 'エラー
        MsgBox(Title, MsgBoxStyle.Critical, res)
        Return False
    End Function
	
	'----------------------------------------------------------------------------------------
	'   関数名    : SGOpen() As Boolean
	'   機能      : デバイスをOPEN状態にする
	'   返り値    : Boolean
	'   備考      : 
	'   
	'----------------------------------------------------------------------------------------
    Function SGOpen() As Boolean
        Dim res As String
        Dim Title As String

        On Error GoTo Label_Error
        ' Opening only when the port is closed means repeated calls simply return True. A failure
        ' to open shows the port-open error and returns False.
        If MainForm.SerialPort1.IsOpen = False Then
            'オープンする
            MainForm.SerialPort1.Open()
        End If
        ' This Return keeps the success path from running into the error handler below it.
        Return True

Label_Error:
        Title = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 911)) 'ポートオープンエラー
        res = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 909)) 'エラー
        MsgBox(Title, MsgBoxStyle.Critical, res)
        Return False
    End Function

	'----------------------------------------------------------------------------------------
	'   関数名    : SGClose() As Boolean
	'   機能      : デバイスをCLOSE状態にする
	'   返り値    : Boolean
	'   備考      : 
	'   
	'----------------------------------------------------------------------------------------
    Function SGClose() As Boolean
        Dim res As String
        Dim Title As String

        On Error GoTo Label_Error
        ' Closing only when the port is open lets callers use this whatever the port's current
        ' state.
        If MainForm.SerialPort1.IsOpen Then
            'クローズする
            MainForm.SerialPort1.Close()
        End If
        Return True

Label_Error:
        Title = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 912)) 'ポートクローズエラー
        res = My.Resources.ResourceManager.GetString("str" & Trim(GlobalVariables.ResId + 909)) 'エラー
        MsgBox(Title, MsgBoxStyle.Critical, res)
        Return False
    End Function

	'----------------------------------------------------------------------------------------
	'   関数名    : ExcelCheck() As Boolean
	'   機能      : Excelがインストールされているかを確認する
	'   返り値    : Boolean
	'   備考      : 
	'   
	'----------------------------------------------------------------------------------------
    Function ExcelCheck() As Boolean
        Dim res As Boolean
        'Excelオペレーションに先立ってExcelがインストールされているかを確認する
        res = True
        ' The running-instance lookup runs under Resume Next, so a failure only leaves Err set.
        ' Only then is a new instance created, under a handler that turns that failure into False.
        On Error Resume Next
        '既にオブジェクトを保持しているか調査する
        xlApp = GetObject(, "Excel.application")
        If Err.Number <> 0 Then
            '保持していない場合
            Err.Clear()
            On Error GoTo Label_Error
            xlApp = CreateObject("Excel.Application")
        End If

        ' Both branches return True and drop the reference. That also clears the shared xlApp that
        ' Exl_ObjectCheck fills and Exl_Quit uses.
        If (xlApp Is Nothing) Then
            Return res
        Else
            'オブジェクトの解放
            xlApp = Nothing
            Return res
        End If

' Reached only when CreateObject fails, and Excel is then reported as unavailable with False.
Label_Error:
        If (xlApp Is Nothing) Then
        Else
            'オブジェクトの解放
            xlApp = Nothing
        End If
        res = False
        Return res
    End Function
	
	'----------------------------------------------------------------------------------------
	'   関数名    : Exl_ObjectCheck()
	'   機能      : Excelオブジェクトを取得する
	'   備考      : 
	'   
	'----------------------------------------------------------------------------------------
    Sub Exl_ObjectCheck()
        ' Leaves the instance in the shared xlApp for later use and for Exl_Quit. If both lookups
        ' fail, the errors are swallowed and xlApp keeps whatever it held before.
        On Error Resume Next
        '既にオブジェクトを保持しているか調査する
        xlApp = GetObject(, "Excel.application")
        If Err.Number <> 0 Then
            '保持していない場合
            Err.Clear()
            xlApp = CreateObject("Excel.Application")
        End If
    End Sub

    ''' <summary>
    ''' Excelの終了
    ''' </summary>
    ''' <remarks></remarks>
    Sub Exl_Quit()
        On Error Resume Next
        ' Quit is called late-bound on the shared reference. The reference is not cleared here, so
        ' xlApp still points at the instance afterwards.
        If xlApp Is Nothing Then
            Exit Sub
        End If
        xlApp.Quit()   'Excelの終了
    End Sub
	
	'   関数名    : Check_OPT_Dev(MType As Short) As Boolean
    '機能      : OMEC系のコントローラかどうかを返す
    '返り値   :BOOL
    '             :MType:Model Type
    '---------------------
    Function Check_OPT_Dev(ByRef MType As Short) As Boolean
        ' True exactly for the four ids 14 to 17; MType is passed ByRef but is not changed.
        If (MType = mOMEC4BG) Or (MType = mOMEC4BF) Or (MType = mOMEC2BG) Or (MType = mOMEC2BF) Then
            Check_OPT_Dev = True
        Else
            Check_OPT_Dev = False
        End If
    End Function

    ''' <summary>
    ''' タイマー用
    ''' </summary>
    ''' <param name="StartDate">日付開始時間</param>
    ''' <param name="StartTime">時間</param>
    ''' <param name="Interval">インターバル</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function Check_Timer(ByRef StartDate As Object, ByRef StartTime As Single, ByRef Interval As Single) As Boolean
        ' StartTime and Interval are in Timer seconds since midnight, and StartDate is the date on
        ' which StartTime was taken. When today's date differs, a full day of 86400 seconds is
        ' added to the current time so the comparison still works across midnight.
        Dim TimerOK As Boolean
        'データのチェック変数宣言
        Dim TargetTime As Object                    '設定時間
        Dim CountTime As Object                     'インターバル時間
        Dim CheckTime As Object                     '現在時刻
        Dim CheckSingle As Single                   '現在時刻(型変換用)
        Dim CheckDate As Object                     '日付開始時間
        TimerOK = False
        TargetTime = CDec(StartTime)
        CountTime = CDec(Interval)
        CheckSingle = CSng(DateAndTime.Timer)
        CheckDate = Today
        CheckTime = CDec(CheckSingle)
        If CheckDate <> StartDate Then
            If CheckTime < 86400 Then
                CheckTime = CheckTime + 86400
            End If
        End If
        '時計が開始されているかどうか調べる
        If CheckTime > (TargetTime + CountTime) Then
            TimerOK = True
        End If
        Check_Timer = TimerOK
    End Function


    ''' <summary>
    ''' BS3XXGS用パラメータ初期化
    ''' </summary>
    ''' <remarks></remarks>
    Sub InitPrm_BS3XXGS()
        ' Initialize must come first, because the speed arrays are Nothing before it and the
        ' element writes below would fail.
        Prm_BS3XXGS.Initialize()

        With Prm_BS3XXGS
            .Resolution = 0.1           '093.10.08
            .XButtonAxis = 1
            .YButtonAxis = 2

            .XButtonDir = 1
            .YButtonDir = 1

            ' Each axis has four speed levels with index 0 the slowest, and X and Y start with
            ' identical values.
            .XSpeed(0) = 100
            .XSpeed(1) = 5000
            .XSpeed(2) = 30000
            .XSpeed(3) = 100000

            .YSpeed(0) = 100
            .YSpeed(1) = 5000
            .YSpeed(2) = 30000
            .YSpeed(3) = 100000

            .XAcc = 100
            .YAcc = 100

        End With

        ' The move list file is placed in the same folder as the running executable.
        BS3XX_ListFile = My.Application.Info.DirectoryPath & "\MoveList.txt"

    End Sub

    ''' <summary>
    ''' X-Y座標の状態取得
    ''' </summary>
    ''' <param name="Qstatus">返信コマンド</param>
    ''' <param name="AxesNum">軸番号</param>
    ''' <param name="Axis">取得座標</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function inGet2_BioCoordinate_Value(Qstatus As String, AxesNum As Short, Axis As Short) As String
        Dim RetLen As Short
        Dim pos As Short
        ' Get_Bio_Qlen gives 56 for 4 axes and 32 for 2. For any other count it gives 0, so the
        ' length check below always passes.
        RetLen = Get_Bio_Qlen(AxesNum)

        If Len(Qstatus) < RetLen Then
            inGet2_BioCoordinate_Value = "0"
        Else
            ' Only axes 1 and 2 are read. Axis 2 is the 9 characters from position 11, and axis 1
            ' or any value of 0 or less is the 9 characters from position 1. A reply that is too
            ' short, or an axis above 2, gives "0".
            If (Axis > 2) Then
                inGet2_BioCoordinate_Value = "0"
            Else
                Select Case (Axis)
                    Case 2
                        pos = 11
                    Case Else
                        pos = 1
                End Select
                inGet2_BioCoordinate_Value = Mid(Qstatus, pos, 9)
            End If
        End If

    End Function

    ''' <summary>
    ''' 座標の状態取得
    ''' </summary>
    ''' <param name="Qstatus">返信コマンド</param>
    ''' <param name="AxesNum">軸番号</param>
    ''' <param name="Axis">取得座標</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function inGet_BioCoordinate_Value(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal Axis As Short) As String
        Dim RetLen As Short
        Dim pos As Short
        RetLen = Get_Bio_Qlen(AxesNum)

        If Len(Qstatus) < RetLen Then
            inGet_BioCoordinate_Value = "0"
        Else
            ' Fields are 9 characters wide on a 10-character stride: axis 2 starts at 11, axis 3
            ' at 21, axis 4 at 31, and anything else, including 0, at 1. Mid returns fewer
            ' characters, or none, when the reply ends before the field does.
            Select Case (Axis)
                Case 4
                    pos = 31
                Case 3
                    pos = 21
                Case 2
                    pos = 11
                Case Else
                    pos = 1
            End Select
            inGet_BioCoordinate_Value = Mid(Qstatus, pos, 9)
        End If
    End Function

    ''' <summary>
    ''' ステージの状態取得
    ''' </summary>
    ''' <param name="Qstatus">返信コマンド</param>
    ''' <param name="AxesNum">軸番号</param>
    ''' <param name="ACKNumber">取得する座標番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function inGet_BioStage_Status(ByVal Qstatus As String, ByVal AxesNum As Short, ByVal ACKNumber As Short) As String
        Dim RetLen As Short
        Dim pos As Short
        RetLen = Get_Bio_Qlen(AxesNum)

        If (Len(Qstatus) < RetLen) Then
            inGet_BioStage_Status = "0"
            Exit Function
        End If

        'チェンジにより転置
        Select Case (AxesNum)
            Case 4
                Select Case (ACKNumber)
                    Case 6
                        pos = 56
                    Case 5
                        pos = 49
                    Case 4
                        pos = 47
                    Case 3
                        pos = 45
                    Case 2
                        pos = 43
                    Case Else
                        pos = 41
                End Select
            Case Else
                Select Case (ACKNumber)
                    Case 6
                        pos = 32
                    Case 3
                        pos = 25
                    Case 2
                        pos = 23
                    Case Else
                        pos = 21
                End Select
        End Select
        ' Returns one character. With an axis count other than 2 or 4 there is no length check, so
        ' a short reply yields an empty string.
        inGet_BioStage_Status = Mid(Qstatus, pos, 1)
    End Function

    ''' <summary>
    ''' 設定軸の状態取得
    ''' </summary>
    ''' <param name="AxesNum">設定軸</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_Bio_Qlen(ByRef AxesNum As Short) As Short
        If (AxesNum = 4) Then
            Get_Bio_Qlen = 56
        ElseIf (AxesNum = 2) Then
            Get_Bio_Qlen = 32
        Else
            Get_Bio_Qlen = 0
        End If
    End Function

    ''' <summary>
    ''' mmをμmに変換SGXXXでは小数点はない
    ''' </summary>
    ''' <param name="MMVal">移動距離</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function MMtoUM(ByRef MMVal As Double) As Integer
        ' Computed in Decimal, so 1.25 mm times 10000 gives exactly 12500 rather than a binary
        ' near-miss. CInt then rounds any remaining fraction, with halves going to the even
        ' neighbour, and raises an overflow above 214748.3647 mm at scale 10000.
        Dim tempdp1, temp1, temp2 As Object

        If Prm_BS3XXGS.Resolution < 0.1 Then
            temp2 = CDec(100000)
        Else
            temp2 = CDec(10000)
        End If

        tempdp1 = CDec(MMVal)
        temp1 = tempdp1 * temp2
        MMtoUM = CInt(temp1)

    End Function

    ''' <summary>
    ''' μｍをｍｍに変換
    ''' </summary>
    ''' <param name="UMVal">移動距離</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function UMtoMM(ByRef UMVal As Integer) As Double
        ' The inverse of MMtoUM with the same choice of scale: 12500 over 10000 gives 1.25. The
        ' division is done in Decimal and converted to Double only at the end.
        Dim tempdp1, temp1, temp2 As Object

        If Prm_BS3XXGS.Resolution < 0.1 Then
            temp2 = CDec(100000)
        Else
            temp2 = CDec(10000)
        End If

        tempdp1 = CDec(UMVal)
        temp1 = tempdp1 / temp2
        UMtoMM = CDbl(temp1)
    End Function
	
	'*************************************************************
	'単位関連
	'変数PulseType()の手動設定用サンプル
	' 2006/8/9
	'
	'単位関連メモ
	'
	'UnitDivide() .... ジャンパーの設定分周（2、4等)
	'MovePerPulse() .... 1パルス当たりの移動量(0.0XXがmm単位)
	'UnitType() .... 単位の種類 0:パルス、1:ミリ 2:ミクロン
	'UnitStr() ..... 0:パルス、1:mm 2:ミクロン
	'FullStep() .... フルステップ 0.002(MARK204) 0.004(204GS) 0.005(Shot304) 0.01(70?)
	'
	'UnitDivide FullStep MovePerPulse
	'2          0.002    0.001
	'4          0.002    0.0005
	'2          0.004    0.002           204GS
	'4          0.004    0.001           204GS
	'2          0.005    0.0025           Shot 304
	'4          0.005    0.00125          Shot 304
	'
	
	'*************************************************************
	
	Public Sub InitPulseSet()
		' Resets every slot 0 to 4 to relative pulses, a divide of 2, 0.001 per pulse in mm, a
		' full step of 0.002 and no differential flag. These defaults are consistent, since 0.002
		' / 2 = 0.001 is exactly what CalcMovePerPulse would compute.
		Dim I As Short
		For I = 0 To 4
			PulseType(I) = 0
			UnitDivide(I) = 2
			MovePerPulse(I) = 0.001
			UnitType(I) = 1
			UnitStr(I) = "mm"
			FullStep(I) = 0.002
			OpenClose(I) = 0
		Next 
	End Sub
	
	'軸の取りうる単位をIntegerに変換し返す
	'新 2007/11/15
	Function ConvUnitToPulse_2(ByVal AxisNo As Short, ByVal OrgVal As Double) As Integer
		' Unlike ConvUnitToPulse, this always divides by MovePerPulse and ignores UnitType, so
		' OrgVal is treated as a distance even on a pulse-unit axis.
		Dim tempdp1, tempdp2, tempdp3 As Object
		Dim tempStr As String
		
		' A zero step returns 0 pulses instead of dividing by zero.
		If MovePerPulse(AxisNo) = 0 Then
			ConvUnitToPulse_2 = 0
			Exit Function
		Else
			tempdp2 = CDec(MovePerPulse(AxisNo))
		End If
		
		tempdp1 = CDec(OrgVal)
		tempdp3 = tempdp1 / tempdp2
		' 2006.9.11 追加
		If tempdp3 < 0 Then
			tempdp3 = tempdp3 + 0.5
		ElseIf tempdp3 <> 0 Then 
			tempdp3 = tempdp3 - 0.5
		End If
		
		' Format produces text that CInt parses back, so a result outside the Integer range raises
		' an overflow.
		tempStr = VB6.Format(tempdp3, "0")
		ConvUnitToPulse_2 = CInt(tempStr)
		
	End Function
	
	'軸の取りうる単位をIntegerに変換し返す
	'2006.9.11:マイナスの場合四捨五入時の誤差を修正要
	'2006.9.11:修正済み
	Function ConvUnitToPulse(ByVal AxisNo As Short, ByVal OrgVal As Double) As Integer
		Dim tempdp1, tempdp2, tempdp3 As Object
		Dim tempStr As String
		
		' On a pulse-unit axis, OrgVal is already a pulse count and CInt rounds it directly, with
		' halves going to even. Otherwise it follows the same path as ConvUnitToPulse_2.
		If UnitType(AxisNo) = 0 Then
			ConvUnitToPulse = CInt(OrgVal)
		Else
			If MovePerPulse(AxisNo) = 0 Then
				ConvUnitToPulse = 0
				Exit Function
			Else
				tempdp2 = CDec(MovePerPulse(AxisNo))
			End If
			
			tempdp1 = CDec(OrgVal)
			tempdp3 = tempdp1 / tempdp2
			' 2006.9.11 追加
			If tempdp3 < 0 Then
				tempdp3 = tempdp3 + 0.5
			ElseIf tempdp3 <> 0 Then 
				tempdp3 = tempdp3 - 0.5
			End If
			
			tempStr = VB6.Format(tempdp3, "0")
			ConvUnitToPulse = CInt(tempStr)
		End If
		
	End Function
	
	'パルスの取りうる単位をDoubleに変換し返す
	Function ConvPulseToUnit(ByVal AxisNo As Short, ByVal Pulse As Integer) As Double
		Dim tempdp1, tempdp2, tempdp3 As Object
		
		' Multiplies in Decimal, so 1234 pulses at 0.001 gives exactly 1.234 before the conversion
		' to Double. A zero step is not checked here and simply yields 0.
		If UnitType(AxisNo) = 0 Then
			ConvPulseToUnit = CDbl(Pulse)
		Else
			tempdp1 = CDec(Pulse)
			tempdp2 = CDec(MovePerPulse(AxisNo))
			tempdp3 = tempdp1 * tempdp2
			
			ConvPulseToUnit = CDbl(tempdp3)
		End If
		
	End Function
	
	'１パルス当たりの移動距離をMovePerPulseに格納する
	Public Sub CalcMovePerPulse(ByVal AxisNo As Short)
		Dim tempdp1, tempdp2, tempdp3 As Object
		
		' Axes with PulseType 1 keep whatever MovePerPulse already holds. SetStageDetail sets that
		' type for several stages, so it has to run before this for the skip to take effect.
		If PulseType(AxisNo) = 1 Then
			'１パルス単位なので計算不要
			Exit Sub
		End If
		
		If UnitDivide(AxisNo) <> 0 Then
			'0分周を避ける
			tempdp1 = CDec(CShort(UnitDivide(AxisNo)))
		Else
			'0分周が設定されている場合は１パルスあたり1と扱う
			MovePerPulse(AxisNo) = CDbl(1)
			Exit Sub
		End If
		
		' FullStep comes from SetStageDetail or InitPulseSet. A step of 0.0002 with divide 2 gives
		' 0.0001, and 0.02 with divide 4 gives 0.005.
		tempdp2 = CDec(CDbl(FullStep(AxisNo)))
		tempdp3 = tempdp2 / tempdp1
		'0.0005 ミリが精度と思われる
		MovePerPulse(AxisNo) = CDbl(tempdp3)
		
	End Sub
	
	'コントローラの名称を格納する
	Public Sub SetControllerStr()
        ' Only some controller ids have a display name; every other id, such as mMark202 or
        ' mOMEC2BF, leaves ControllerStr empty.
        Select Case Controller
            Case mMark102
                ControllerStr = "SHOT-102"
            Case mSHOT302
                ControllerStr = "SHOT-302GS"
            Case mSHOT304
                ControllerStr = "SHOT-304GS"
            Case mSHOT702
                ControllerStr = "SHOT-702"
            Case mPAT001
                ControllerStr = "TORVORIO-01"
            Case mCSGXXXR
                ControllerStr = "TORVORIO-02"
            Case mGIP101
                ControllerStr = "GIP-101"
            Case mFINE01G
                ControllerStr = "FINE-01 Gamma"
            Case mFINE503
                ControllerStr = "FINE-503"
            Case mPKAID02
                ControllerStr = "PKA-ID-02"
            Case mOMEC2BG
                ControllerStr = "OMEC-2BG"
            Case mOMEC4BG
                ControllerStr = "OMEC-4BG"
            Case mRMC102
                ControllerStr = "RMC-102"
            Case mPDM_ID_02
                ControllerStr = "PDM-ID-02"
            Case mSHOT702H
                ControllerStr = "SHOT-702H"
            Case mTORVORIO02A
                ControllerStr = "TORVORIO-02A"
            Case Else
                ControllerStr = ""
        End Select
	End Sub
	
	'ステージに関連する設定を行う
	'■グローバル変数のセット
	'１パルス当たりの移動距離
	'パルスタイプ(0:相対/1:絶対)
	'単位タイプ(0:mm/1:um/2:パルス)
	'単位名
	
	'■外部デバイスの場合のポーリング設定
	'コマンドセット
	'識別文字
	'機能 : ExternalStage(string)
	
	'=========================================================
	'ステージタイプに応じて必要な設定を格納する
	Public Sub SetStageDetail()
		Dim I As Short
        ' Slot 0 is never touched. Each of slots 1 to 4 first has its differential flag cleared,
        ' then gets its name and full step from its stage id.
        For I = 1 To 4
            OpenClose(I) = 0

            ' PulseType is only ever set to 1 here, and UnitType and UnitStr only to mm, so values
            ' left by an earlier stage remain unless InitPulseSet runs first. MovePerPulse is not
            ' computed here and needs CalcMovePerPulse afterwards.
            Select Case StageType(I)
                Case stNONE     '設定なし
                    StageStr(I) = ""
                    FullStep(I) = 0.002
                Case stSGSP15
                    StageStr(I) = "OSMS(SGSP)15/20 Series"
                    FullStep(I) = 0.002
                Case stSGSP26
                    StageStr(I) = "OSMS(SGSP)26 Series"
                    FullStep(I) = 0.004
                Case stSGSP40ZF
                    StageStr(I) = "OSMS(SGSP)40-5ZF"
                    FullStep(I) = 0.001
                Case stSGSP60ZF
                    StageStr(I) = "OSMS(SGSP)60-ZF Series"
                    FullStep(I) = 0.002
                Case stSGSP80ZF
                    StageStr(I) = "OSMS(SGSP)80-20ZF"
                    FullStep(I) = 0.0002
                Case stSGSP40YAW
                    StageStr(I) = "SGSP-40/60YAW Series"
                    FullStep(I) = 0.005
                Case stSGSPACT
                    StageStr(I) = "SGSP-ACT-B0 Series"
                    FullStep(I) = 0.001
                Case stTSDM
                    StageStr(I) = "TSDM Series"
                    FullStep(I) = 0.001
                Case stTAMM
                    StageStr(I) = "TAMM Series"
                    FullStep(I) = 0.002
                Case stSGSP33
                    StageStr(I) = "SGSP33 Series"
                    FullStep(I) = 0.012
                Case stSGSP80YAW
                    StageStr(I) = "SGSP80/120/160YAW Series"
                    FullStep(I) = 0.005
                Case stSGSP46
                    StageStr(I) = "SGSP46 Series"
                    FullStep(I) = 0.02
                Case stSGSP65
                    StageStr(I) = "SGSP65 Series"
                    FullStep(I) = 0.05
                Case stKST50
                    StageStr(I) = "KST-50/100 Series"
                    FullStep(I) = 0.002
                Case stKST200
                    StageStr(I) = "KST-200 Series"
                    FullStep(I) = 0.004
                Case stKSTYAW
                    StageStr(I) = "KST-YAW Series"
                    FullStep(I) = 0.005
                ' The differential ids stTSDMGS, stSGSPGS, stKSTGS50, stKSTGS200 and stOSMSCS20 to
                ' stOSMSCS33 also force mm units and set OpenClose to 1.
                Case stTSDMGS
                    StageStr(I) = "TSDM(GS) Series"
                    FullStep(I) = 0.001
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                Case stSGSPGS
                    StageStr(I) = "SGSP(GS) Series"
                    FullStep(I) = 0.004
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                Case stKSTGS50
                    StageStr(I) = "KST(GS)-50/100 Series"
                    FullStep(I) = 0.002
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                Case stKSTGS200
                    StageStr(I) = "KST(GS)-200 Series"
                    FullStep(I) = 0.004
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                ' Under this id and those that follow it with PulseType 1 (stSFS, stPKA, stSOM,
                ' stHDS, stOTHER and unknown ids), CalcMovePerPulse leaves MovePerPulse unchanged.
                Case stGOHTM
                    StageStr(I) = "GOHTM Series"
                    FullStep(I) = 0.00217
                    PulseType(I) = 1
                Case stSFS
                    StageStr(I) = "SFS Series"
                    FullStep(I) = 0.000001
                    PulseType(I) = 1
                Case stPKA
                    StageStr(I) = "PKA Series"
                    FullStep(I) = 0.000001
                    PulseType(I) = 1
                Case stSOM
                    StageStr(I) = "SOM Series"
                    FullStep(I) = 0.001
                    PulseType(I) = 1
                Case stHPS
                    StageStr(I) = "HPS Series"
                    FullStep(I) = 0.002
                Case stHDS
                    StageStr(I) = "HDS Series"
                    FullStep(I) = 0.00053
                    PulseType(I) = 1
                Case stOSMS33
                    StageStr(I) = "OSMS33 Series"
                    FullStep(I) = 0.02
                Case stKLSA100
                    StageStr(I) = "KLSA/KLSS-100 Series"
                    FullStep(I) = 0.004
                Case stKLSA200
                    StageStr(I) = "KLSA/KLSS-200 Series"
                    FullStep(I) = 0.01
                Case stOSMSCS20
                    StageStr(I) = "OSMS(CS)20 Series"
                    FullStep(I) = 0.002
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                Case stOSMSCS26
                    StageStr(I) = "OSMS(CS)26 Series"
                    FullStep(I) = 0.004
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                Case stOSMSCS33
                    StageStr(I) = "OSMS(CS)33 Series"
                    FullStep(I) = 0.02
                    UnitType(I) = 1
                    UnitStr(I) = "mm"
                    OpenClose(I) = 1            '差動
                ' stOTHER is the only stage whose name depends on Langage.
                Case stOTHER  'その他のステージ/アクチュエータ
                    If Langage Then
                        StageStr(I) = "その他"
                    Else
                        StageStr(I) = "Other"
                    End If
                    FullStep(I) = 0.002
                    PulseType(I) = 1
                ' Unknown ids get an empty name, the default step of 0.002 and PulseType 1.
                Case Else
                    StageStr(I) = ""
                    FullStep(I) = 0.002
                    PulseType(I) = 1
            End Select
        Next I
	End Sub
	
	'コントローラとステージの組み合わせチェック
	'StageTypeの値をチェックしコントローラと相容れないステージを無効にする
    '
    Sub CheckControllerStage()
        ' Each of the three blocks clears one stage id from slots 1 to 4 unless Controller is one
        ' of its two matching controllers; the empty Then branches are the matching case. Run this
        ' before SetStageDetail so that a cleared slot picks up the empty name and default step of
        ' stNONE.
        Dim I As Short

        'SFS用
        If Controller = mFINE01G Or Controller = mFINE503 Then
        Else
            For I = 1 To 4
                If StageType(I) = stSFS Then
                    StageType(I) = stNONE
                End If
            Next I
        End If
        'PKA用
        If Controller = mPKAID02 OrElse Controller = mPDM_ID_02 Then
        Else
            For I = 1 To 4
                If StageType(I) = stPKA Then
                    StageType(I) = stNONE
                End If
            Next I
        End If
        'SOM用
        If Controller = mOMEC2BG Or Controller = mOMEC4BG Then
        Else
            For I = 1 To 4
                If StageType(I) = stSOM Then
                    StageType(I) = stNONE
                End If
            Next I
        End If

    End Sub

End Module
