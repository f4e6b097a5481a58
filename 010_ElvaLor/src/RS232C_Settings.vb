' A Windows Forms dialog for editing serial-port settings: port number, baud rate, data bits, stop
' bits, parity, handshake, text delimiter, timeout, input mode and a hex last-byte value, each
' held as a property. The constructor seeds defaults. Load lists the machine's serial port names,
' adds tooltips and calls Chg_Port_Data, which pushes the property values onto the controls. After
' that, every control's change or validating handler writes straight back into its property, so
' the properties follow the screen live rather than being copied on OK. A caller sets properties
' before showing the form and afterwards reads State, which is True only when the dialog was
' closed with OK; edits made before a Cancel remain in the properties.
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Reflection

Public Class RS232C_Settings

    '通信パラメータ設定
    Private d_BaudRate As Integer
    Public Property BaudRate() As Integer
        Get
            BaudRate = d_BaudRate
        End Get
        Set(ByVal value As Integer)
            d_BaudRate = value
        End Set
    End Property

    Private d_DataBits As Integer
    Public Property DataBits() As Integer
        Get
            DataBits = d_DataBits
        End Get
        Set(ByVal value As Integer)
            d_DataBits = value
        End Set
    End Property

    Private d_StopBits As StopBits
    Public Property StopBits() As StopBits
        Get
            StopBits = d_StopBits
        End Get
        Set(ByVal value As StopBits)
            d_StopBits = value
        End Set
    End Property

    Private d_Parity As Parity
    Public Property Parity() As Parity
        Get
            Parity = d_Parity
        End Get
        Set(ByVal value As Parity)
            d_Parity = value
        End Set
    End Property

    ''' <summary>
    ''' Number after the "COM" prefix; Chg_Port_Data and ComboBox_Com_SelectedIndexChanged convert
    ''' between it and a port name such as "COM3".
    ''' </summary>
    Private d_CommPort As Integer
    Public Property CommPort() As Integer
        Get
            CommPort = d_CommPort
        End Get
        Set(ByVal value As Integer)
            d_CommPort = value
        End Set
    End Property

    Private d_Handshaking As Handshake
    Public Property Handshaking() As Handshake
        Get
            Handshaking = d_Handshaking
        End Get
        Set(ByVal value As Handshake)
            d_Handshaking = value
        End Set
    End Property

    ''' <summary>
    ''' Holds vbCrLf, vbCr, vbLf or an empty string, matching combo indexes 0, 1, 2 and any other
    ''' index.
    ''' </summary>
    Private d_Delimiter As String
    Public Property Delimiter() As String
        Get
            Delimiter = d_Delimiter
        End Get
        Set(ByVal value As String)
            d_Delimiter = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds; TextTimeOut_Validating accepts only 0 through 600.
    ''' </summary>
    Private d_TimeOut As Integer
    Public Property TimeOut() As Integer
        Get
            TimeOut = d_TimeOut
        End Get
        Set(ByVal value As Integer)
            d_TimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' Set True only by the OK button and reset to False on every Load and by Cancel, so closing
    ''' the window any other way also leaves State False.
    ''' </summary>
    Private m_SetFlg As Boolean
    Public ReadOnly Property State() As Boolean
        Get
            State = m_SetFlg
        End Get

    End Property

    ''' <summary>
    ''' Uppercase hex text from TextLastByte, with a single digit padded to two characters, or empty
    ''' when the box is blank.
    ''' </summary>
    Private d_BinDlm As String 'Lastbinary
    Public Property BinDlm() As String
        Get
            BinDlm = d_BinDlm
        End Get
        Set(ByVal value As String)
            d_BinDlm = value
        End Set
    End Property

    ''' <summary>
    ''' 0 means text input and 1 means binary input, as set by InputText and InputBinary.
    ''' </summary>
    Private d_InputMode As Integer
    Public Property InputMode() As Integer
        Get
            InputMode = d_InputMode
        End Get
        Set(ByVal value As Integer)
            d_InputMode = value
        End Set
    End Property

    ''' <summary>
    ''' Written from the port list or the CommPort number but not read by any code in this class.
    ''' </summary>
    Private PortName As String

    ' コンストラクタ（デフォルトを設定）
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' Delimiter, TimeOut, BinDlm and InputMode get no default here, so they start as Nothing,
        ' 0, Nothing and 0. VB treats a Nothing string as empty in comparisons, so an unset
        ' Delimiter selects combo item 3 when the form loads.
        m_SetFlg = False

        CommPort = 1
        Handshaking = Ports.Handshake.None
        BaudRate = 38400
        DataBits = 8
        StopBits = Ports.StopBits.One
        Parity = Ports.Parity.None


    End Sub

    Private Sub RS232C_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The port list is rebuilt on every Load, so ports added since the last showing appear.
        ComboBox_Com.Items.Clear()
        For Each Comname As String In My.Computer.Ports.SerialPortNames
            ComboBox_Com.Items.Add(Comname)
        Next
        SetToolTip()


        ' Starts each showing as not confirmed, so a State value left True by an earlier OK does
        ' not carry over.
        m_SetFlg = False


        ' Must run after the port list is filled, because it looks up the CommPort name in that
        ' list.
        Call Chg_Port_Data()

    End Sub

    Private Sub RSCancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RSCancelButton.Click

        m_SetFlg = False

        Me.Close()

    End Sub


    Private Sub RSOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RSOKButton.Click

        m_SetFlg = True
        Me.Close()

    End Sub


    Private Sub Chg_Port_Data()

        If ComboBox_Com.Items.Count > 0 Then
            ' IndexOf returns -1 when the name is not among the present ports, which leaves no
            ' port selected while PortName still receives the constructed name.
            ComboBox_Com.SelectedIndex = ComboBox_Com.Items.IndexOf("COM" & CommPort.ToString)
            PortName = "COM" & CommPort.ToString

        Else
            ' With no serial ports present, PortName falls back to COM1 whatever CommPort holds.
            PortName = "COM1"

        End If

        '================================================
        'BaudRate情報を画面へセット
        '================================================
        Select Case BaudRate
            ' Checking a button raises its CheckedChanged handler, which writes the value back.
            ' The button named RadioButton56000 stands for 57600 and RadioButton256000 for 230400
            ' in both directions. Any value not listed, for example 115200, checks the 9600
            ' button, and its handler then sets BaudRate to 9600.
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
            Case 57600
                RadioButton56000.Checked = True
            Case 128000
                RadioButton128000.Checked = True
            Case 230400
                RadioButton256000.Checked = True
            Case Else
                RadioButton9600.Checked = True
        End Select

        '================================================
        'Parity情報を画面へセット
        '================================================
        Select Case Parity
            ' Parity.None and any unlisted value both check the None button.
            Case Ports.Parity.Odd
                RadioButtonOdd.Checked = True
            Case Ports.Parity.Even
                RadioButtonEven.Checked = True
            Case Ports.Parity.Mark
                RadioButtonMark.Checked = True
            Case Ports.Parity.Space
                RadioButtonSpace.Checked = True
            Case Else
                RadioButtonNone.Checked = True
        End Select

        '================================================
        'DataBits情報を画面へセット
        '================================================
        Select Case DataBits
            ' Any other DataBits value, such as 9, checks Data8, and its handler then stores 8.
            Case 5
                Data5.Checked = True
            Case 6
                Data6.Checked = True
            Case 7
                Data7.Checked = True
            Case Else
                Data8.Checked = True
        End Select

        '================================================
        'StopBits情報を画面へセット
        '================================================
        Select Case StopBits
            ' StopBits.None and any other value fall to Stp1, which stores StopBits.One.
            Case Ports.StopBits.OnePointFive
                Stp15.Checked = True
            Case Ports.StopBits.Two
                Stp2.Checked = True
            Case Else
                Stp1.Checked = True
        End Select

        '================================================
        'Handshaking情報を画面へセット
        '================================================
        If Handshaking = Ports.Handshake.RequestToSend Then
            FlwR.Checked = True
        ElseIf Handshaking = Ports.Handshake.RequestToSendXOnXOff Then
            FlwRX.Checked = True
        ElseIf Handshaking = Ports.Handshake.XOnXOff Then
            FlwX.Checked = True

        Else
            FlwN.Checked = True

        End If

        '================================================
        'Delimiter情報を画面へセット
        '================================================
        If Delimiter = vbCr Then
            ComboDelimiter.Text = ComboDelimiter.Items.Item(1)
        ElseIf Delimiter = vbLf Then
            ComboDelimiter.Text = ComboDelimiter.Items.Item(2)
        ElseIf Delimiter = vbCrLf Then
            ComboDelimiter.Text = ComboDelimiter.Items.Item(0)
        Else
            ComboDelimiter.Text = ComboDelimiter.Items.Item(3)
        End If

        '================================================
        'TimeOut情報を画面へセット
        '================================================
        TextTimeOut.Text = TimeOut

        ' A value other than 0 or 1 checks neither button and leaves TextLastByte's Enabled state
        ' unchanged.
        If InputMode = 0 Then
            InputText.Checked = True
        ElseIf InputMode = 1 Then
            InputBinary.Checked = True
        End If

        TextLastByte.Text = BinDlm 'Lastbyte

    End Sub

    '==============================================================
    'ボタンの状態によって定数を設定する
    '==============================================================
    Private Sub RadioButton1200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1200.CheckedChanged
        ' None of these handlers tests Checked, so each one also runs when its button is
        ' unchecked. The property keeps whatever value the last raised event wrote.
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
        Parity = Ports.Parity.None
    End Sub

    Private Sub RadioButtonOdd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOdd.CheckedChanged
        Parity = Ports.Parity.Odd
    End Sub

    Private Sub RadioButtonEven_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonEven.CheckedChanged
        Parity = Ports.Parity.Even
    End Sub

    Private Sub RadioButtonMark_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonMark.CheckedChanged
        Parity = Ports.Parity.Mark
    End Sub

    Private Sub RadioButtonSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonSpace.CheckedChanged
        Parity = Ports.Parity.Space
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
        StopBits = Ports.StopBits.One
    End Sub

    Private Sub Stp15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stp15.CheckedChanged
        StopBits = Ports.StopBits.OnePointFive
    End Sub

    Private Sub Stp2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stp2.CheckedChanged
        StopBits = Ports.StopBits.Two
    End Sub

    Private Sub FlwN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwN.CheckedChanged
        Handshaking = Ports.Handshake.None
    End Sub

    Private Sub FlwX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwX.CheckedChanged
        Handshaking = Ports.Handshake.XOnXOff
    End Sub

    Private Sub FlwR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwR.CheckedChanged
        Handshaking = Ports.Handshake.RequestToSend
    End Sub

    Private Sub FlwRX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlwRX.CheckedChanged
        Handshaking = Ports.Handshake.RequestToSendXOnXOff
    End Sub

    '==============================================================
    'セットされた文字を定数にする
    '==============================================================
    Private Sub ComboDelimiter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDelimiter.SelectedIndexChanged
        ' Index 3 or any higher index, and -1 when nothing is selected, all give an empty
        ' delimiter.
        If ComboDelimiter.SelectedIndex = 0 Then
            Delimiter = vbCrLf
        ElseIf (ComboDelimiter.SelectedIndex = 1) Then
            Delimiter = vbCr
        ElseIf (ComboDelimiter.SelectedIndex = 2) Then
            Delimiter = vbLf
        Else
            Delimiter = ""
        End If

    End Sub

    Private Sub TextCommPort_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextCommPort.Validating

        ' Or evaluates both sides, but Val returns 0 for text that is not numeric, so the second
        ' test does not throw. Zero is accepted.
        If Not IsNumeric(TextCommPort.Text) Or Val(TextCommPort.Text) < 0 Then
            MsgBox("Invalid value!", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
            Exit Sub
        Else
            e.Cancel = False
        End If

        ' CInt rounds fractional input, so "2.6" becomes port 3. This box is separate from
        ' ComboBox_Com, which also writes CommPort.
        CommPort = CInt(TextCommPort.Text)

    End Sub

    '================================================
    'TimeOutを変更時
    '================================================
    Private Sub TextTimeOut_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextTimeOut.Validating

        ' OrElse makes sure CDbl only runs on numeric text. Both ends of the range, 0 and 600, are
        ' accepted.
        If Not IsNumeric(TextTimeOut.Text) OrElse CDbl(TextTimeOut.Text) < 0 OrElse CDbl(TextTimeOut.Text) > 600 Then
            MsgBox("Invalid value! TimeOut = 0 <- -> 600", MsgBoxStyle.Critical, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            e.Cancel = True
            Exit Sub
        Else
            e.Cancel = False
        End If

        ' CInt uses banker's rounding, so "2.5" becomes 2 and "3.5" becomes 4.
        TimeOut = CInt(TextTimeOut.Text)

    End Sub


    '=============================================================================
    '設定ボタンを押した際、最終byte設定変更する
    '=============================================================================
    Private Sub TextLastByte_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextLastByte.Validating

        Dim i As Short
        Dim str_moji As String

        ' Uppercasing first lets lowercase hex pass the A–F test below, and the box shows the
        ' normalized text.
        TextLastByte.Text = UCase(TextLastByte.Text)

        For i = 1 To Len(TextLastByte.Text)

            str_moji = Mid(TextLastByte.Text, i, 1)

            ' A character outside A–F passes only if IsNumeric accepts it on its own, which lets
            ' decimal digits through. The first bad character cancels validation and keeps focus
            ' in the box.
            If str_moji <> "A" And str_moji <> "B" And str_moji <> "C" And str_moji <> "D" And str_moji <> "E" And str_moji <> "F" Then
                If IsNumeric(str_moji) = False Then
                    ' Language selects Japanese messages when True and English otherwise.
                    If Language = True Then
                        MsgBox("16進数で入力してください", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("Input in hexadecimals.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Next i

        '2.5 マニュアルにしたがって、Lastbyteが0設定の場合に制御コード変更を追加する
        If TextLastByte.Text = "" Then

            ' A blank box clears the last byte. The TimeOut warning below only informs the user
            ' and does not cancel validation, and it checks TimeOut as it stands at this moment.
            BinDlm = ""

            If TimeOut = 0 Then
                If Language = True Then
                    MsgBox("空欄時はTimeOutを1秒以上に設定してください", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                Else
                    MsgBox("When you make 'Last 1 byte of reception data' into a blank, " & vbCrLf & "set TimeOut as 1 seconds or more.", MsgBoxStyle.Exclamation, My.Application.Info.Title)

                End If
                Exit Sub
            End If
        Else
            ' Only one-character input is padded, for example "a" becomes "A" and then "0A".
            ' Longer text such as "1FF" is stored as it is, since length is not limited here.
            If Len(TextLastByte.Text) = 1 Then
                TextLastByte.Text = "0" & TextLastByte.Text
            Else
                TextLastByte.Text = TextLastByte.Text
            End If

            BinDlm = TextLastByte.Text

        End If

    End Sub

    '================================================
    'Inputモードで条件判断
    '================================================
    Private Sub InputText_CheckedChanged(sender As Object, e As EventArgs) Handles InputText.CheckedChanged
        ' In text mode the last-byte box is disabled, because the last byte applies to binary
        ' input.
        InputMode = 0
        TextLastByte.Enabled = False
    End Sub

    Private Sub InputBinary_CheckedChanged(sender As Object, e As EventArgs) Handles InputBinary.CheckedChanged
        InputMode = 1
        TextLastByte.Enabled = True
    End Sub


#Region "tooltip"

    ''' <summary>
    ''' Runs on every Load. The ToolTip is created in the form's components container, so it is
    ''' disposed along with the form.
    ''' </summary>
    Private Sub SetToolTip()

        ' ツールチップヘルプを追加
        ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)

        ' The Japanese and English branches cover the same three group boxes: baud rate, port and
        ' timeout.
        If Language = True Then
            ToolTip1.SetToolTip(Me.GroupBox2, "通信速度を設定します")
            ToolTip1.SetToolTip(Me.GroupBox1, "ﾎﾟｰﾄの接続先を設定します")
            ToolTip1.SetToolTip(Me.Frame13, "ﾀｲﾑｱｳﾄ時間（秒）を設定します")
        Else
            ToolTip1.SetToolTip(Me.GroupBox2, "Set up the baudrate")
            ToolTip1.SetToolTip(Me.GroupBox1, "Set up the port")
            ToolTip1.SetToolTip(Me.Frame13, "Set up the timeout(seconds)")
        End If
    End Sub

#End Region

    Private Sub ComboBox_Com_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Com.SelectedIndexChanged
        ' SelectedItem is the port name exactly as the system reported it.
        PortName = ComboBox_Com.SelectedItem.ToString
        ' Mid from position 4 drops the three-letter prefix, so "COM12" gives "12", which converts
        ' implicitly to 12. The conversion expects the remainder to be numeric, as it is for names
        ' of the form COMn.
        CommPort = Mid(PortName, 4)
    End Sub
End Class
