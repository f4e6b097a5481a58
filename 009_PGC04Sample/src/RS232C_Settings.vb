' Works as a Windows Forms dialog for editing serial-port settings: port number, baud rate, data
' bits, parity, stop bits, handshake, line delimiter, timeout, input mode and a last-byte hex
' value. A caller sets the properties and shows the form. On Load, Chg_Port_Data copies the
' properties into the radio buttons, combo box and text boxes. After that, each control's
' CheckedChanged, SelectedIndexChanged or Validating handler writes its value straight back into
' the matching field. State becomes True only through the OK button, and the caller reads it after
' the form closes to decide whether to use the values.
Imports System.Reflection

Public Class RS232C_Settings

    Private d_BaudRate As Integer
    Private d_DataBits As Integer
    Private d_StopBits As System.IO.Ports.StopBits
    Private d_Parity As System.IO.Ports.Parity
    Private d_CommPort As Integer
    Private d_Handshaking As System.IO.Ports.Handshake
    Private d_Delimiter As String
    Private d_TimeOut As Integer
    ''' <summary>
    ''' Set only from the last-byte box: uppercase hex characters, padded to two characters when one
    ''' was typed, or an empty string.
    ''' </summary>
    Private d_BinDlm As String
    ''' <summary>
    ''' 0 selects text input and 1 selects binary input; other values are stored but check neither
    ''' radio button on load.
    ''' </summary>
    Private d_InputMode As Integer

    ''' <summary>
    ''' True only after OK. Load and Cancel reset it to False, and State exposes it read-only.
    ''' </summary>
    Dim m_SetFlg As Boolean

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        m_SetFlg = False

        ' Defaults are port 1, no handshake, 38400 baud, 8 data bits, one stop bit and no parity.
        ' Delimiter, TimeOut, BinDlm and InputMode keep their type defaults of Nothing, 0, Nothing
        ' and 0.
        d_CommPort = 1
        d_Handshaking = IO.Ports.Handshake.None

        d_BaudRate = 38400
        d_DataBits = 8
        d_StopBits = IO.Ports.StopBits.One
        d_Parity = IO.Ports.Parity.None

    End Sub

    Public Property BaudRate() As Integer
        Get
            Return d_BaudRate
        End Get
        Set(ByVal value As Integer)
            d_BaudRate = value
        End Set
    End Property

    Public Property DataBits() As Integer
        Get
            Return d_DataBits
        End Get
        Set(ByVal value As Integer)
            d_DataBits = value
        End Set
    End Property

    Public Property StopBits() As System.IO.Ports.StopBits
        Get
            Return d_StopBits
        End Get
        Set(ByVal value As System.IO.Ports.StopBits)
            d_StopBits = value
        End Set
    End Property

    Public Property Parity() As System.IO.Ports.Parity
        Get
            Return d_Parity
        End Get
        Set(ByVal value As System.IO.Ports.Parity)
            d_Parity = value
        End Set
    End Property

    Public Property CommPort() As Integer
        Get
            Return d_CommPort
        End Get
        Set(ByVal value As Integer)
            d_CommPort = value
        End Set
    End Property

    Public Property Handshaking() As System.IO.Ports.Handshake
        Get
            Return d_Handshaking
        End Get
        Set(ByVal value As System.IO.Ports.Handshake)
            d_Handshaking = value
        End Set
    End Property

    ''' <summary>
    ''' The combo box sets vbCrLf, vbCr, vbLf or an empty string; on load, Nothing or any other
    ''' value shows as the fourth item.
    ''' </summary>
    Public Property Delimiter() As String
        Get
            Return d_Delimiter
        End Get
        Set(ByVal value As String)
            d_Delimiter = value
        End Set
    End Property

    ''' <summary>
    ''' The tooltip describes this as seconds; when set through the text box it is limited to 0
    ''' through 600.
    ''' </summary>
    Public Property TimeOut() As Integer
        Get
            Return d_TimeOut
        End Get
        Set(ByVal value As Integer)
            d_TimeOut = value
        End Set
    End Property

    Public ReadOnly Property State() As Boolean
        Get
            Return m_SetFlg
        End Get
    End Property

    Public Property BinDlm() As String
        Get
            Return d_BinDlm
        End Get
        Set(ByVal Value As String)
            d_BinDlm = Value
        End Set
    End Property

    Public Property InputMode() As Integer
        Get
            Return d_InputMode
        End Get
        Set(ByVal Value As Integer)
            d_InputMode = Value

        End Set
    End Property

    ''' <summary>
    ''' Clearing the flag here means a reused form instance starts unconfirmed each time it is
    ''' shown. Chg_Port_Data runs last, so the controls reflect whatever the caller set before
    ''' showing.
    ''' </summary>
    Private Sub RS232C_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetToolTip()
        m_SetFlg = False

        Call Chg_Port_Data()
    End Sub

    ''' <summary>
    ''' Cancel only clears the flag. Because the handlers have already written every edit into the
    ''' fields, the properties still hold the changed values, so callers must check State rather
    ''' than expect a rollback.
    ''' </summary>
    Private Sub RSCancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSCancelButton.Click
        m_SetFlg = False
        Me.Close()
    End Sub

    Private Sub RS232C_Settings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Without OK, State stays False, so a box that fails its check does not keep the dialog open.
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' The flag is set before Close so that a caller reading State after the dialog returns sees
    ''' the confirmation.
    ''' </summary>
    Private Sub RSOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSOKButton.Click
        m_SetFlg = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting Checked on a radio button raises its CheckedChanged handler, which writes the value
    ''' back. The properties can therefore end up normalised to whatever the chosen control stands
    ''' for.
    ''' </summary>
    Private Sub Chg_Port_Data()
        TextCommPort.Text = CTYPE(CommPort, String)

        ' Only listed rates have a button. For example, BaudRate 115200 falls to Case Else and
        ' checks RadioButton9600; if that flips the button's state, its handler overwrites
        ' BaudRate with 9600.
        Select Case BaudRate
            Case 1200
                RadioButton1200.Checked = True
            Case 2400
                RadioButton2400.Checked = True
            Case 4800
                RadioButton4800.Checked = True
            Case 14400
                RadioButton14400.Checked = True
            Case 19200
                RadioButton19200.Checked = True
            Case 28800
                RadioButton28800.Checked = True
            Case 38400
                RadioButton38400.Checked = True
            ' 57600 and 230400 are shown on the buttons named 56000 and 256000, and those buttons'
            ' handlers write 57600 and 230400 back, so the pairs round-trip.
            Case 57600
                RadioButton56000.Checked = True
            Case 128000
                RadioButton128000.Checked = True
            Case 230400
                RadioButton256000.Checked = True
            Case Else
                RadioButton9600.Checked = True
        End Select
        Select Case Parity
            Case IO.Ports.Parity.Odd
                RadioButtonOdd.Checked = True
            Case IO.Ports.Parity.Even
                RadioButtonEven.Checked = True
            Case IO.Ports.Parity.Mark
                RadioButtonMark.Checked = True
            Case IO.Ports.Parity.Space
                RadioButtonSpace.Checked = True
            Case Else
                RadioButtonNone.Checked = True
        End Select
        Select Case DataBits
            Case 5
                Data5.Checked = True
            Case 6
                Data6.Checked = True
            Case 7
                Data7.Checked = True
            Case Else
                Data8.Checked = True
        End Select
        Select Case StopBits
            Case IO.Ports.StopBits.OnePointFive
                Stp15.Checked = True
            Case IO.Ports.StopBits.Two
                Stp2.Checked = True
            Case Else
                Stp1.Checked = True
        End Select
        Select Case Handshaking
            Case IO.Ports.Handshake.RequestToSend
                FlwR.Checked = True
            Case IO.Ports.Handshake.RequestToSendXOnXOff
                FlwRX.Checked = True
            Case IO.Ports.Handshake.XOnXOff
                FlwX.Checked = True
            Case Else
                FlwN.Checked = True
        End Select
        ' The item order assumed here, 0 for CRLF, 1 for CR, 2 for LF and 3 for anything else,
        ' must match the index mapping in ComboDelimiter_SelectedIndexChanged.
        Select Case Delimiter
            Case vbCr
                ComboDelimiter.Text = ComboDelimiter.Items(1)
            Case vbLf
                ComboDelimiter.Text = ComboDelimiter.Items(2)
            Case vbCrLf
                ComboDelimiter.Text = ComboDelimiter.Items(0)
            Case Else
                ComboDelimiter.Text = ComboDelimiter.Items(3)
        End Select
        ' The Integer is converted to text implicitly.
        TextTimeOut.Text = TimeOut

        ' Only 0 and 1 pick a button; the handlers of those buttons also enable or disable the
        ' last-byte box.
        If InputMode = 0 Then
            InputText.Checked = True
        Else
            If InputMode = 1 Then
                InputBinary.Checked = True

            End If
        End If
        TextLastByte.Text = BinDlm

    End Sub
    ''' <summary>
    ''' CheckedChanged fires whenever Checked flips, unchecking included, and these handlers write
    ''' their value without reading Checked.
    ''' </summary>
    Private Sub RadioButton1200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1200.CheckedChanged
        BaudRate = 1200
    End Sub
    Private Sub RadioButton2400_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2400.CheckedChanged
        BaudRate = 2400
    End Sub
    Private Sub RadioButton4800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4800.CheckedChanged
        BaudRate = 4800
    End Sub
    Private Sub RadioButton9600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9600.CheckedChanged
        BaudRate = 9600
    End Sub
    Private Sub RadioButton14400_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14400.CheckedChanged
        BaudRate = 14400
    End Sub
    Private Sub RadioButton19200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton19200.CheckedChanged
        BaudRate = 19200
    End Sub
    Private Sub RadioButton28800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton28800.CheckedChanged
        BaudRate = 28800
    End Sub
    Private Sub RadioButton38400_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton38400.CheckedChanged
        BaudRate = 38400
    End Sub
    Private Sub RadioButton56000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton56000.CheckedChanged
        BaudRate = 57600
    End Sub
    Private Sub RadioButton128000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton128000.CheckedChanged
        BaudRate = 128000
    End Sub
    Private Sub RadioButton256000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton256000.CheckedChanged
        BaudRate = 230400
    End Sub
    Private Sub RadioButtonNone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNone.CheckedChanged
        Parity = IO.Ports.Parity.None
    End Sub
    Private Sub RadioButtonOdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOdd.CheckedChanged
        Parity = IO.Ports.Parity.Odd
    End Sub
    Private Sub RadioButtonEven_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonEven.CheckedChanged
        Parity = IO.Ports.Parity.Even
    End Sub
    Private Sub RadioButtonMark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonMark.CheckedChanged
        Parity = IO.Ports.Parity.Mark
    End Sub
    Private Sub RadioButtonSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSpace.CheckedChanged
        Parity = IO.Ports.Parity.Space
    End Sub
    Private Sub Data5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data5.CheckedChanged
        DataBits = 5
    End Sub
    Private Sub Data6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data6.CheckedChanged
        DataBits = 6
    End Sub
    Private Sub Data7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data7.CheckedChanged
        DataBits = 7
    End Sub
    Private Sub Data8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data8.CheckedChanged
        DataBits = 8
    End Sub
    Private Sub Stp1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stp1.CheckedChanged
        StopBits = IO.Ports.StopBits.One
    End Sub
    Private Sub Stp15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stp15.CheckedChanged
        StopBits = IO.Ports.StopBits.OnePointFive
    End Sub
    Private Sub Stp2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stp2.CheckedChanged
        StopBits = IO.Ports.StopBits.Two
    End Sub
    Private Sub FlwN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwN.CheckedChanged
        Handshaking = IO.Ports.Handshake.None
    End Sub
    Private Sub FlwX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwX.CheckedChanged
        Handshaking = IO.Ports.Handshake.XOnXOff
    End Sub
    Private Sub FlwR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwR.CheckedChanged
        Handshaking = IO.Ports.Handshake.RequestToSend
    End Sub
    Private Sub FlwRX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwRX.CheckedChanged
        Handshaking = IO.Ports.Handshake.RequestToSendXOnXOff
    End Sub
    ''' <summary>
    ''' Any index other than 0, 1 or 2, including -1 when nothing is selected, stores an empty
    ''' delimiter.
    ''' </summary>
    Private Sub ComboDelimiter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDelimiter.SelectedIndexChanged
        If ComboDelimiter.SelectedIndex = 0 Then
            Delimiter = vbCrLf
        ElseIf ComboDelimiter.SelectedIndex = 1 Then
            Delimiter = vbCr
        ElseIf ComboDelimiter.SelectedIndex = 2 Then
            Delimiter = vbLf
        Else
            Delimiter = ""
        End If
    End Sub
    ''' <summary>
    ''' Setting e.Cancel to True keeps focus in the box until a non-negative number is entered. Val
    ''' returns 0 for non-numeric text, so the unshortened Or does not fail on such input.
    ''' </summary>
    Private Sub TextCommPort_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextCommPort.Validating
        If IsNumeric(TextCommPort.Text) = False Or Val(TextCommPort.Text) < 0 Then
            MsgBox("Invalid value!", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
            ' CInt rounds fractions to the nearest even integer, so "2.5" becomes 2 and "3.5"
            ' becomes 4. A numeric value beyond the Integer range passes the check but makes CInt
            ' throw.
            CommPort = CInt(TextCommPort.Text)
        End If
    End Sub

    ''' <summary>
    ''' Accepts 0 through 600 inclusive. For example, "600" passes, "600.4" fails because Val gives
    ''' a value above 600, and "0.4" passes and rounds to 0.
    ''' </summary>
    Private Sub TextTimeOut_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextTimeOut.Validating
        If IsNumeric(TextTimeOut.Text) = False Or Val(TextTimeOut.Text) < 0 Or Val(TextTimeOut.Text) > 600 Then
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
        Else
            e.Cancel = False
            TimeOut = CInt(TextTimeOut.Text)
        End If
    End Sub

    Private Sub TextLastByte_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextLastByte.Validating
        Dim w_cnt As Short
        Dim w_chr As String

        ' Uppercasing first lets the A–F comparison below accept lowercase hex, and the uppercased
        ' text is what ends up in BinDlm.
        TextLastByte.Text = UCase(TextLastByte.Text)

        For w_cnt = 1 To Len(TextLastByte.Text)

            w_chr = Mid(TextLastByte.Text, w_cnt, 1)
            ' Characters A–F skip to the next iteration. Any other character must pass IsNumeric,
            ' so "0D" passes while "G1" stops at G, shows the message and cancels.
            If w_chr <> "A" And w_chr <> "B" And w_chr <> "C" And w_chr <> "D" And w_chr <> "E" And w_chr <> "F" Then
            Else
                Continue For
            End If

            If IsNumeric(w_chr) Then
            Else
                ' Language selects between the two message texts.
                If (Language) Then
                    MsgBox("16進数で入力してください", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Input in hexadecimals.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If

                e.Cancel = True
                Exit Sub

            End If
        Next

        ' An empty box clears BinDlm. The warning below does not cancel validation, so the blank
        ' value is still kept.
        If TextLastByte.Text = "" Then
            BinDlm = ""
            ' False converts to 0 in this comparison, so the warning appears only when TimeOut is
            ' 0.
            If TimeOut = False Then
                If (Language) Then
                    MsgBox("空欄時はTimeOutを1秒以上に設定してください", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox("When you make 'Last 1 byte of reception data' into a blank, " & vbCrLf & "set TimeOut as 1 seconds or more.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                End If
            End If
        Else
            ' A single character is padded to two, so "a" becomes "A" and then "0A". Longer
            ' entries are kept at their typed length.
            If Len(TextLastByte.Text) = 1 Then
                TextLastByte.Text = "0" & TextLastByte.Text

            Else
                TextLastByte.Text = TextLastByte.Text
            End If

            BinDlm = TextLastByte.Text
        End If

    End Sub

    ''' <summary>
    ''' Text mode has no use for the last byte, so its box is disabled; binary mode below enables it
    ''' again.
    ''' </summary>
    Private Sub InputText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputText.CheckedChanged
        InputMode = 0
        TextLastByte.Enabled = False
    End Sub

    Private Sub InputBinary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputBinary.CheckedChanged
        InputMode = 1
        TextLastByte.Enabled = True
    End Sub

    ''' <summary>
    ''' The ToolTip is created with the components container so it is disposed together with that
    ''' container. It replaces whatever ToolTip1 held before, and only the baud, port and timeout
    ''' groups get tips.
    ''' </summary>
    Private Sub SetToolTip()

        ToolTip1 = New ToolTip(components)
        If (Language) Then
            ToolTip1.SetToolTip(GroupBox2, "通信速度を設定します")
            ToolTip1.SetToolTip(GroupBox1, "ﾎﾟｰﾄの接続先を設定します")
            ToolTip1.SetToolTip(Frame13, "ﾀｲﾑｱｳﾄ時間（秒）を設定します")
        Else
            ToolTip1.SetToolTip(GroupBox2, "Set up the baudrate")
            ToolTip1.SetToolTip(GroupBox1, "Set up the port")
            ToolTip1.SetToolTip(Frame13, "Set up the timeout(seconds)")
        End If
    End Sub


End Class
