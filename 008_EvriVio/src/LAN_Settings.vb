''' <summary>
''' Dialog for editing LAN connection settings: delimiter, timeout, port number and host name. The
''' caller sets the properties before showing the form, and Load copies them into the controls
''' through Chg_ID_Data. Each control's Validating handler writes its accepted value back into the
''' matching property. OK sets State to True and Cancel sets it to False, so the caller reads State
''' after the form closes.
''' </summary>
Public Class LAN_Settings

	Public Sub New()
		InitializeComponent()
		m_SetFlg = False
	End Sub
	'フォームロード状態
	Private m_SetFlg As Boolean

	Public ReadOnly Property State() As Boolean
		Get
			State = m_SetFlg
		End Get
	End Property
	'区切り文字
	Private d_Delimiter As String
	'タイムアウト値
	Private d_TimeOut As Integer
	'ポート番号
	Private d_PortNumber As Integer
	'ホスト名
	Private d_Host As String
	'区切り文字
	Property Delimiter() As String
		Get
			Delimiter = d_Delimiter
		End Get
		Set(ByVal Value As String)
			d_Delimiter = Value
		End Set
	End Property
	'タイムアウト値
	Property TimeOut() As Integer
		Get
			TimeOut = d_TimeOut
		End Get
		Set(ByVal Value As Integer)
			d_TimeOut = Value
		End Set
	End Property
	'ポート番号
	Property PortNumber() As Integer
		Get
			PortNumber = d_PortNumber
		End Get
		Set(ByVal Value As Integer)
			d_PortNumber = Value
		End Set
	End Property
	'ホスト名
	Property Host() As String
		Get
			Host = d_Host
		End Get
		Set(ByVal Value As String)
			d_Host = Value
		End Set
	End Property

	'フォームロード時の実行
	Private Sub LAN_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Reset on every load, so closing the window any way other than OK leaves State False.
		m_SetFlg = False
		'タイムアウト値と区切り文字を表示
		Call Chg_ID_Data()
	End Sub

	'OKボタンが押された時の実行
	Private Sub LANOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANOKButton.Click
		m_SetFlg = True

		'画面を隠す
		Me.Close()
	End Sub

	'キャンセルボタンが押された時の実行
	Private Sub LANNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANNGButton.Click
		m_SetFlg = False

		'画面を隠す
		Me.Close()
	End Sub

	'タイムアウト値と区切り文字を表示する関数。
	Private Sub Chg_ID_Data()
		' List indices 0 to 3 are assumed to hold the entries for vbCrLf, vbCr, vbLf and the empty
		' string, in that order; any other delimiter is shown as its literal text.
		If Delimiter = vbCrLf Then '現在状態
			DlmList.Text = CStr(DlmList.Items.Item(0))
		ElseIf Delimiter = vbCr Then '現在状態
			DlmList.Text = CStr(DlmList.Items.Item(1))
		ElseIf Delimiter = vbLf Then '現在状態
			DlmList.Text = CStr(DlmList.Items.Item(2))
		ElseIf Delimiter = "" Then '現在状態
			DlmList.Text = CStr(DlmList.Items.Item(3))
		Else
			DlmList.Text = Delimiter
		End If
		'タイムアウト値の読み込み
		TimOutText.Text = CStr(TimeOut)
		'ポート番号の読み込み
		PortNumText.Text = CStr(PortNumber)
		'ホスト名の読み込み
		HostText.Text = Host
	End Sub

	'TimeOutの値が範囲外であった場合にエラーを表示する
	Private Sub TimOutText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating
		' Or does not short-circuit, so Val runs even on non-numeric text, but Val does not throw.
		' The range is inclusive: "600" is accepted and "601" is rejected.
		If Not IsNumeric(TimOutText.Text) Or (Val(TimOutText.Text) < 0) Or (Val(TimOutText.Text) > 600) Then
			MsgBox("Invalid value! TimeOut = 0 <- -> 600", vbCritical, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
			e.Cancel = True
		Else
			e.Cancel = False
			' CInt rounds rather than truncates, so "12.6" is stored as 13.
			TimeOut = CInt(TimOutText.Text)
		End If
	End Sub

	'PortNumberの値が範囲外であった場合にエラーを表示する
	Private Sub PortNumText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PortNumText.Validating
		' OrElse stops before CDbl when the text is non-numeric. "65535" passes and "65536" fails.
		If Not IsNumeric(PortNumText.Text) OrElse (CDbl(PortNumText.Text) < 0) OrElse (CDbl(PortNumText.Text) > 65535) Then
			MsgBox("Invalid value! PortNumber = 0 <- -> 65535", vbCritical, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
			e.Cancel = True
		Else
			e.Cancel = False
			PortNumber = CInt(PortNumText.Text)
		End If
	End Sub

	'ホスト名を入力すると記憶する
	Private Sub HostText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles HostText.Validating
		' The host name is stored as typed, with no check, so empty text is accepted.
		Host = HostText.Text
	End Sub

	Private Sub DlmList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DlmList.Validating
		' Reverses the mapping in Chg_ID_Data; any other text becomes the delimiter as typed.
		If DlmList.Text = "CR+LF" Then
			Delimiter = vbCrLf
		ElseIf DlmList.Text = "CR" Then
			Delimiter = vbCr
		ElseIf DlmList.Text = "LF" Then
			Delimiter = vbLf
		ElseIf DlmList.Text = "None" Then
			Delimiter = ""
		Else
			Delimiter = DlmList.Text
		End If
	End Sub
End Class
