' Runs a simple serial terminal window: text typed into SendText is echoed to TemTextBox and
' written to MainForm's SerialPort1 with Comm_Delimiter appended, and then MultiReceive polls the
' port and appends whatever arrives. The public flag Rcv_Loop is shared by all handlers and is the
' only way the polling loop ends, so the close button, closing the form and a failed send all set
' it False. Timer1 counts ticks into TimCnt while a reply is awaited. Closing and closed events
' each create a new TORVORIO02A object and issue its commands.
Option Strict Off
Option Explicit On
Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True on load and after a good send, and False by the close button, FormClosing and a
    ''' failed send; MultiReceive keeps looping only while it is True.
    ''' </summary>
    Public Rcv_Loop As Boolean 'Recive()ファンクションのループの制御用
    ''' <summary>
    ''' Counts Timer1 ticks, is capped at Short.MaxValue, and is reset to 0 only when the form
    ''' loads.
    ''' </summary>
    Dim TimCnt As Short ' Timeoutタイマー
    ''' <summary>
    ''' Declared As Object under Option Strict Off, so its method calls are late-bound and resolved
    ''' only at run time; each handler that uses it first assigns a new instance.
    ''' </summary>
    Private TORVORIO02A_object As Object

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        '終了ボタンが押されたとき
        TORVORIO02A_object = New TORVORIO02A
        ' A new instance is created on every click rather than reusing an earlier one.
        TORVORIO02A_object.SetTo_Mode_ACK_by_command()
        Timer1.Enabled = False  'タイマーストップ
        ' An open MultiReceive loop under this click returns once it sees False.
        Rcv_Loop = False
        Me.Close()
    End Sub
    '=================================================================================
    '   機能      :ターミナルフォームがロードされた時の処理
    '   返り値    :なし
    '   機能説明  :
    '   備考      :
    '================================================================================

    Private Sub TerminalForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' MultiReceive returns at once if Rcv_Loop is False, so it is set True here.
        TimCnt = 0             '各変数の初期化
        Timer1.Enabled = False
        Rcv_Loop = True
        TemTextBox.Text = ""   '文字列表示用テキストボックスをクリア
    End Sub
    '=================================================================================
    '   機能      :ターミナルフォームが閉じられる時の処理
    '   返り値    :なし
    '   機能説明  :
    '   備考      :
    '=================================================================================
    Private Sub TerminalForm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Timer1.Enabled = False  'Timerストップ
        ' Clearing the flag here lets a receive loop still running under a key handler leave on
        ' its next pass.
        Rcv_Loop = False
        TORVORIO02A_object = New TORVORIO02A
        TORVORIO02A_object.SetTo_System_type_by_command()
        TORVORIO02A_object.SetTo_System_type_by_command()
        TORVORIO02A_object.SetTo_Mode_ACK_by_command()
    End Sub
    '=================================================================================
    '   機能  :ターミナルフォームがリサイズされた時の処理
    '   返り値    :なし
    '   機能説明  :SendTextテキストボックスにフォーカスを設定する
    '   備考      :
    '=================================================================================

    Private Sub TerminalForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        ' Moves focus back to the input box whenever the window size changes, so typing can
        ' continue.
        SendText.Focus()

    End Sub
    '================================================================================
    '   機能      :文字列入力用テキストボックスでキーが押されたときの処理
    '   返り値    :なし
    '   機能説明  :Enterキーが押されたら、文字列をSendする
    '   備考      :
    '=================================================================================
    Private Sub SendText_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles SendText.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 shifts the modifier flags down; Ctrl+Enter gives KeyData
        ' &H2000D, so Shift becomes 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Then '＜エンターキーが押された
            ' Old bytes are dropped first, so what MultiReceive shows is what arrived after this
            ' send.
            Call MainForm.SerialPort1.DiscardInBuffer() 'シリアル受信バッファクリア
            ' The parentheses pass a copy of SendText.Text to the ByRef parameter, so clearing
            ' SendText inside MultiSend does not empty SendStr.
            Call Me.MultiSend(0, (SendText.Text)) 'シリアル送信
            ' Runs the DoEvents loop until Rcv_Loop turns False, so this handler stays on the
            ' stack while other events are processed.
            Call MultiReceive()         ' シリアル受信
        End If
    End Sub
    '================================================================================
    '   機能      :マルチセンド
    '   返り値    :成否
    '   機能説明  :指定された文字列を送信し、テキストボックスに表示する
    '   備考      :エラーの場合(送信失敗)Rcv_LoopをFalseにする
    '               Rcv_LoopのFalse値でメニューバーに処理失敗を伝達する
    '=================================================================================
    Public Function MultiSend(ByRef Inf As Short, ByRef SendStr As String) As Boolean

        ' A failure in any step below, including the port write, jumps to ErrorHandler.
        On Error GoTo ErrorHandler

        '---------テキスト表示ボックスに送信文字列を表示---------------------------------
        TemTextBox.Text = TemTextBox.Text & SendStr & vbNewLine
        SendText.Text = "" '送信テキストボックスをクリア
        TemTextBox.SelectionStart = Len(TemTextBox.Text) 'テキストボックスの最後を選択
        TemTextBox.ScrollToCaret()         'ｶｰｿﾙを現在位置へ移動
        '--------シリアルポート1に文字列を送信--------------------------------------------
        MainForm.SerialPort1.Write(SendStr & Comm_Delimiter)

        ' TimCnt starts counting ticks from the moment of sending.
        Timer1.Enabled = True   'タイマ有効
        ' A good send lets MultiReceive show the reply again after an earlier failed send.
        Rcv_Loop = True
        Return (True)           '正常終了
ErrorHandler:
        Dim title, message As String
        ' Resource names are built from ResId plus an offset; with ResId 1000 this reads "str1903"
        ' and "str1905".
        message = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 903))
        title = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 905))
        MsgBox(message, MsgBoxStyle.Critical, title)
        ' With the flag False, the MultiReceive call that follows in SendText_KeyDown returns True
        ' at once.
        Rcv_Loop = False
        Return (False)
    End Function
    '================================================================================.
    '   機能      :ターミナルフォームでのシリアル受信
    '   返り値    :成否
    '   機能説明  :データを受信してテキストボックス表示、タイムアウト判定
    '               メニューボタン押されたときはRcv_LoopがFalseになるのでループが解除される
    '   備考      :
    '=================================================================================
    Public Function MultiReceive() As Boolean

        On Error GoTo ErrorHandlerr
        '送信したデータを読み込み-----------------------------
        Do
            ' Pumping messages lets a button click or form close run and clear Rcv_Loop; without
            ' it the loop would hold the UI.
            System.Windows.Forms.Application.DoEvents()       '他のコントロールへの通知
            If Rcv_Loop = False Then Return True     'ユーザーがメニューボタンを押した
            ' ReadExisting returns everything currently buffered; when no bytes are waiting, s is
            ' empty and nothing is appended.
            Dim s As String = If(MainForm.SerialPort1.BytesToRead > 0, MainForm.SerialPort1.ReadExisting(), "")
            If s <> "" Then '何か受信した
                '---------テキスト表示ボックスにシリアル入力データを表示
                TemTextBox.Text = TemTextBox.Text & s              '受信データ追加
                s = ""
                TemTextBox.SelectionStart = Len(TemTextBox.Text) 'テキストボックスの最後を選択
                TemTextBox.ScrollToCaret() '　キャレットを末尾へ移動
                ' Stops tick counting once data arrives; TimCnt itself keeps its value.
                Timer1.Enabled = False 'タイムアウト時間カウント再スタート

            End If
            'テストの時は時間設定なし
            If (Comm_Timeout <> 0) And Timer1.Enabled = True Then
                If Me.TimCnt > Comm_Timeout Then
                End If
            End If
        Loop While Rcv_Loop = True

        'メニューバークリック時の処理
        Return True

ErrorHandlerr:
        Dim title, message As String
        message = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 903))
        ' Uses offset 906 for the title where MultiSend uses 905, so receive errors get their own
        ' heading.
        title = My.Resources.ResourceManager.GetString("str" & (GlobalVariables.ResId + 906))
        MsgBox(message, MsgBoxStyle.Critical, title)
        Return (False)

    End Function
    '=================================================================================
    '   機能      :タイマーイベント
    '   返り値    :なし
    '   機能説明  :ステップごとにタイムアウト時間カウントする
    '   備考      :
    '=================================================================================
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' The cap keeps the Short from overflowing at 32767 and raising an exception.
        If TimCnt < Short.MaxValue Then TimCnt = TimCnt + 1 'タイムアウト時間カウント
    End Sub
    '================================================================================
    '   機能      :TerminalForm 終了後のターミナル関数
    '   返り値    :なし
    '   機能説明  :
    '   備考      :
    '=================================================================================
    Private Sub TerminalForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The ACK-mode call is made again here, after FormClosing has already made it.
        Me.TORVORIO02A_object = New TORVORIO02A
        TORVORIO02A_object.SetTo_Mode_ACK_by_command()
    End Sub
End Class
