''' <summary>
''' A dialog form for editing LAN communication settings: delimiter, timeout, port number and host.
''' The caller sets the properties before showing the form, and the Load handler copies them into
''' the controls. Each control's Validating handler writes the edited value back into its property
''' as soon as the control loses focus. The timeout and port handlers first check that the value is
''' in range. OK and Cancel only set the State flag and close the form, so the caller reads State to
''' decide whether to use the properties.
''' </summary>
Public Class LAN_Settings
    '=========================================================
    'クラス：LAN_Settings
    '機能：LAN通信パラメータ設定フォーム
    '=========================================================

    '内部変数
    Private d_Delimiter As String       '区切り文字
    Private d_TimeOut As Integer        'タイムアウト
    Private d_PortNumber As Integer     'ポート番号
    Private d_Host As String            'ホスト

    ''' <summary>
    ''' Load resets this to False, so a reused form instance starts out unset. Only the OK button
    ''' sets it to True.
    ''' </summary>
    Private m_SetFlg As Boolean = False          '設定状態　True:設定　False:未設定

    '状態プロパティ取得
    Public ReadOnly Property State() As Boolean
        Get
            State = m_SetFlg
        End Get
    End Property

    '区切り文字プロパティ
    Public Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal Value As String)
            d_Delimiter = Value
        End Set
    End Property

    'タイムアウトプロパティ
    Public Property TimeOut() As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            d_TimeOut = Value
        End Set
    End Property

    'ポート番号プロパティ
    Public Property PortNumber() As Integer
        Get
            PortNumber = d_PortNumber
        End Get
        Set(ByVal Value As Integer)
            d_PortNumber = Value
        End Set
    End Property

    'ホストプロパティ
    Public Property Host() As String
        Get
            Host = d_Host
        End Get
        Set(ByVal Value As String)
            d_Host = Value
        End Set
    End Property

    Private Sub LAN_Settings_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The properties must already be assigned before the form is shown, because this step
        ' copies their current values into the controls.
        m_SetFlg = False
        Call Chg_ID_Data()
    End Sub

    '==============================================================================================
    'サブルーチン名  ：LANOKButton_Click()
    'プロシージャ：OKボタンのクリック動作
    'サブルーチン名  ：LANNGButton_Click()
    'プロシージャ：CANCELボタンのクリック動作
    '==============================================================================================

    Private Sub LANOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANOKButton.Click
        ' No values are copied here, because the Validating handlers have already written each
        ' edited value into its property.
        m_SetFlg = True
        Close()
    End Sub

    Private Sub LANNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANNGButton.Click
        ' State stays False, but properties may still hold values from fields that were already
        ' validated before Cancel was pressed.
        m_SetFlg = False
        Close()
    End Sub

    '==============================================================================================
    'サブルーチン名  ：Chg_ID_Data()
    'プロシージャ：表示データセット
    '入力/出力引数：なし
    '戻り値　      ：なし
    'プロシージャ説明：パラメータ画面の表示データセット
    '==============================================================================================

    Private Sub Chg_ID_Data()

        'データ区切文字
        If Delimiter = vbCrLf Then
            ' The indexes 0 to 3 must match the item order CR+LF, CR, LF, None. DlmList_Validating
            ' maps those same four texts back to the same delimiters, so the two mappings must
            ' agree.
            DlmList.Text = DlmList.Items.Item(0)
        ElseIf Delimiter = vbCr Then
            DlmList.Text = DlmList.Items.Item(1)
        ElseIf Delimiter = vbLf Then
            DlmList.Text = DlmList.Items.Item(2)
        ElseIf Delimiter = "" Then
            ' VB string comparison treats Nothing as equal to "", so an unassigned delimiter also
            ' selects "None". Any other string is shown literally in the list text.
            DlmList.Text = DlmList.Items.Item(3)
        Else : DlmList.Text = Delimiter
        End If

        'タイムアウト
        TimOutText.Text = TimeOut

        'ポート番号
        PortNumText.Text = PortNumber

        'ホスト
        HostText.Text = Host

    End Sub

    '==============================================================================================
    'サブルーチン名  ：TimOutText_Validating()
    'プロシージャ：テキストをタイムアウトに格納
    '入力/出力引数：なし
    '戻り値　      ：なし
    'プロシージャ説明：画面入力値のタイムアウトを設定する。
    '==============================================================================================

    Private Sub TimOutText_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating
        '範囲チェック(0<=TimeOut<=600)
        If IsNumeric(TimOutText.Text) = False Or Val(TimOutText.Text) < 0 Or Val(TimOutText.Text) > 600 Then
            ' Setting Cancel keeps focus in the box until a valid value is entered. For example,
            ' "700" is numeric but fails because Val gives 700, which is above 600. Text such as
            ' "abc" fails IsNumeric.
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            'OK設定
            e.Cancel = False
            ' The text has passed IsNumeric and the 0 to 600 range check, so the implicit
            ' String-to-Integer conversion succeeds here.
            TimeOut = TimOutText.Text
        End If

    End Sub

    '==============================================================================================
    'サブルーチン名  ：PortNumText_Validating()
    'プロシージャ：テキストをポート番号に格納
    '入力/出力引数：なし
    '戻り値　      ：なし
    'プロシージャ説明：画面入力値のポート番号を設定する。
    '==============================================================================================

    Private Sub PortNumText_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PortNumText.Validating
        '範囲チェック(0<=PortNumber<=65535)
        If IsNumeric(PortNumText.Text) = False Or Val(PortNumText.Text) < 0 Or Val(PortNumText.Text) > 65535 Then
            ' For example, "70000" is rejected because Val gives 70000, which is above 65535. Both
            ' "0" and "65535" are accepted as the inclusive bounds.
            MsgBox("Invalid value! PortNumber = 0 <- -> 65535", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            'OK設定
            e.Cancel = False
            ' The range check ensures the converted value fits in the Integer property.
            PortNumber = PortNumText.Text
        End If
    End Sub

    '==============================================================================================
    'サブルーチン名  ：HostText_Validating()
    'プロシージャ：テキストをホスト名に格納
    '入力/出力引数：なし
    '戻り値　      ：なし
    'プロシージャ説明：画面入力値のホスト名を設定する。
    '==============================================================================================

    Private Sub HostText_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles HostText.Validating

        'ホスト名　設定
        Host = HostText.Text

    End Sub

    '==============================================================================================
    'サブルーチン名  ：DlmList_Validating()
    'プロシージャ：テキストをデータ区切り文字に格納
    '入力/出力引数：なし
    '戻り値　      ：なし
    'プロシージャ説明：画面入力値の区切り文字を設定する。
    '==============================================================================================

    Private Sub DlmList_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DlmList.Validating

        'データ区切り文字データに格納
        If DlmList.Text = "CR+LF" Then
            Delimiter = vbCrLf
        ElseIf DlmList.Text = "CR" Then
            Delimiter = vbCr
        ElseIf DlmList.Text = "LF" Then
            Delimiter = vbLf
        ElseIf DlmList.Text = "None" Then
            ' "None" clears the delimiter. Text that matches none of the four names is stored
            ' literally, so typing "," makes a comma the delimiter.
            Delimiter = ""
        Else : Delimiter = DlmList.Text
        End If

    End Sub

End Class
