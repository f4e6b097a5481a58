' Shows a dialog for editing a LAN connection's delimiter, timeout in seconds, port number and
' host. The caller fills the four properties before showing the form. On Load, those values are
' copied into the controls. As focus leaves each control, its Validating handler writes the text
' back into its property, and it refuses an out-of-range timeout or port. State reports whether
' the form was closed with OK.
Imports System.Reflection

Public Class LAN_Settings
    Dim d_Delimiter As String   'デリミタを保持する
    Dim d_TimeOut As Integer    'タイムアウト（Ｓで単位で保持）する
    Dim d_PortNumber As Integer 'ポートナンバーを保持する
    Dim d_Host As String
    ''' <summary>
    ''' Set to True only by OK. Load and Cancel both reset it to False.
    ''' </summary>
    Dim m_SetFlg As Boolean

    Public Sub New()
        InitializeComponent()
        m_SetFlg = False
    End Sub
    Public ReadOnly Property State() As Boolean
        Get
            State = m_SetFlg
        End Get
    End Property
    Public Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal Value As String)
            d_Delimiter = Value
        End Set
    End Property
    Public Property TimeOut() As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(ByVal Value As Integer)
            d_TimeOut = Value
        End Set
    End Property
    Public Property PortNumber() As Integer
        Get
            PortNumber = d_PortNumber
        End Get
        Set(ByVal Value As Integer)
            d_PortNumber = Value
        End Set
    End Property
    Public Property Host() As String
        Get
            Host = d_Host
        End Get
        Set(ByVal Value As String)
            d_Host = Value
        End Set
    End Property
    Private Sub LAN_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_SetFlg = False
        Chg_ID_Data()
    End Sub

    Private Sub LANOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANOKButton.Click
        m_SetFlg = True
        Me.Close()
    End Sub

    Private Sub LANNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LANNGButton.Click
        m_SetFlg = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' The first four list entries must stay in this order: CR+LF, CR, LF, then the empty
    ''' delimiter. They line up with the texts that DlmList_Validating maps back.
    ''' </summary>
    Private Sub Chg_ID_Data()
        ' ****************************************************************************************
        '   機能： 本様式のメイン処理
        '   返値： なし
        '   機能説明：デリミタ設定の変換
        '             デリミタの現在設定値により、画面表示を変える
        'Updata 2010/08/20
        ' ****************************************************************************************

        If Delimiter = vbCrLf Then
            DlmList.Text = CStr(DlmList.Items(0))
        ElseIf Delimiter = vbCr Then
            DlmList.Text = CStr(DlmList.Items(1))
        ElseIf Delimiter = vbLf Then
            DlmList.Text = CStr(DlmList.Items(2))
        ElseIf Delimiter = "" Then
            DlmList.Text = CStr(DlmList.Items(3))
        Else
            ' A delimiter outside the four known ones is shown as its literal text, so it survives
            ' a round trip through the list.
            DlmList.Text = Delimiter
        End If
        TimOutText.Text = CStr(TimeOut)
        PortNumText.Text = CStr(PortNumber)
        HostText.Text = Host

    End Sub
    Private Sub TimOutText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating
        ' OrElse stops at the IsNumeric test, so CDbl never sees non-numeric text. The range is
        ' checked on the Double value. For example, 600.4 passes and CInt then rounds it to 600,
        ' while 600.6 is rejected.
        If Not IsNumeric(TimOutText.Text) OrElse CDbl(TimOutText.Text) < 0 OrElse CDbl(TimOutText.Text) > 600 Then
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", MsgBoxStyle.Critical, Assembly.GetExecutingAssembly().GetName().Name)
            ' Cancelling keeps the focus in the box, so the property keeps its old value until the
            ' entry is valid.
            e.Cancel = True
        Else
            e.Cancel = False
            TimeOut = CInt(TimOutText.Text)
        End If
    End Sub
    Private Sub PortNumText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PortNumText.Validating
        ' The limit is the highest TCP/UDP port number. As with the timeout, a fractional entry
        ' that stays in range passes and is rounded by CInt.
        If Not IsNumeric(PortNumText.Text) OrElse CDbl(PortNumText.Text) < 0 OrElse CDbl(PortNumText.Text) > 65535 Then
            MsgBox("Invalid value! PortNumber = 0 <- -> 65535", MsgBoxStyle.Critical, Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
            PortNumber = CInt(PortNumText.Text)
        End If
    End Sub
    Private Sub HostText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles HostText.Validating
        ' The host is copied without any check, so an empty value is accepted.
        Host = HostText.Text
    End Sub

    Private Sub DlmList_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DlmList.Validating
        If DlmList.Text = "CR+LF" Then
            Delimiter = vbCrLf
        ElseIf DlmList.Text = "CR" Then
            Delimiter = vbCr
        ElseIf DlmList.Text = "LF" Then
            Delimiter = vbLf
        ElseIf DlmList.Text = "None" Then
            Delimiter = ""
        Else
            ' Any other typed text becomes the delimiter itself. For example, "#" ends each
            ' message with "#".
            Delimiter = DlmList.Text
        End If
    End Sub
End Class
