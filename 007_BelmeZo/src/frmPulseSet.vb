''' <summary>
''' A dialog that edits one axis's unit and its travel per pulse, given either as a divide count or
''' as a direct value. The caller sets the in/out properties before showing the form. Load fills the
''' lists in the language chosen by Langage, selects the current values, and shows either the divide
''' combo or the divide text box depending on the global Controller. While the user edits, the
''' radio, unit-combo and helper handlers switch which inputs are enabled. Set copies the inputs
''' back into the same properties and sets Answer to True, and Cancel sets Answer to False; both
''' close the form, so the caller reads the properties and Answer afterwards.
''' </summary>
Public Class frmPulseSet

    'システム変数 作業用
    Dim d_AxisNo As Short                               'in 軸番号
    ''' <summary>
    ''' This is an index into ComboUnitType's four items, so Load needs a value from 0 to 3, and Set
    ''' writes back the chosen index.
    ''' </summary>
    Dim d_UnitType As Short                             'in/out 単位種類 0:ﾊﾟﾙｽ 1:mm 2:度 3:inch etc
    Dim d_UnitStr As String                             'in/out 単位名称
    ''' <summary>
    ''' Load treats 0 as divide mode and any other value as direct mode, while Set writes back only
    ''' 0 or 1.
    ''' </summary>
    Dim d_PulseType As Short                             'in/out 0=分割数指定 1=直接指定
    ''' <summary>
    ''' Set overwrites this only in divide mode, so in direct mode the caller gets back the value it
    ''' passed in.
    ''' </summary>
    Dim d_UnitDivide As Short                           'in/out 分割数指定の時の分割数
    ''' <summary>
    ''' Set overwrites this from TextMovePerPulse in either mode.
    ''' </summary>
    Dim d_MovePerPulse As Double                        'in/out 直接指定の時の1パルス当りの移動量
    ''' <summary>
    ''' This stays False unless Set is pressed, so Cancel or any other way of closing the form
    ''' leaves it False.
    ''' </summary>
    Dim d_Answer As Boolean                             'out 正常の時True

    Public Property AxisNo() As Short                           'in 軸番号
        Get
            Return (d_AxisNo)
        End Get
        Set(ByVal Value As Short)
            d_AxisNo = Value
        End Set
    End Property
    Public Property UnitType() As Short                         'in/out 単位種類 0:ﾊﾟﾙｽ 1:mm 2:度 3:inch etc
        Get
            Return (d_UnitType)
        End Get
        Set(ByVal Value As Short)
            d_UnitType = Value
        End Set
    End Property
    Public Property UnitStr() As String                         'in/out 単位名称
        Get
            Return (d_UnitStr)
        End Get
        Set(ByVal Value As String)
            d_UnitStr = Value
        End Set
    End Property
    Public Property PulseType() As Short                     'in/out 0=分割数指定 1=直接指定
        Get
            Return (d_PulseType)
        End Get
        Set(ByVal Value As Short)
            d_PulseType = Value
        End Set
    End Property
    Public Property UnitDivide() As Short                       'in/out 分割数指定の時の分割数
        Get
            Return (d_UnitDivide)
        End Get
        Set(ByVal Value As Short)
            d_UnitDivide = Value
        End Set
    End Property
    Public Property MovePerPulse() As Double                    'in/out 直接指定の時の1パルス当りの移動量
        Get
            Return (d_MovePerPulse)
        End Get
        Set(ByVal Value As Double)
            d_MovePerPulse = Value
        End Set
    End Property
    Public ReadOnly Property Answer() As Boolean                'out 正常の時True
        Get
            Return (d_Answer)
        End Get
    End Property

    '==============================================================================
    'Procedure Name : frmPulseSet_Load
    'arguments      :sender As System.Object ,e As System.EventArgs
    'Return Value   :None
    '*******************************************************************************
    'Function       :各種入力欄の初期化
    '*******************************************************************************
    'Reference      : Nothing
    '*******************************************************************************
    'Caution        : None
    '*******************************************************************************
    'Modification History :
    '==============================================================================
    Private Sub frmPulseSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Langage is a global flag: True selects Japanese, and only the English branch rewrites
        ' the group, radio, label and button captions.
        If Langage Then
            '日本語表示
            Me.Text = "1パルス当り移動量設定 " & AxisNo & "軸"
            ComboUnitType.Items.Add("ﾊﾟﾙｽ")
            ComboUnitType.Items.Add("mm")
            ComboUnitType.Items.Add("度")
            ' The fourth, blank item keeps index 3 valid, but its trimmed text matches no case in
            ' TextMovePerPulse_Enabled_control.
            ComboUnitType.Items.Add(" ")
        Else                                        'English Version

            Me.Text = "Quantity per pulse Setting Axis-" & AxisNo
            ComboUnitType.Items.Add("pulse")
            ComboUnitType.Items.Add("mm")
            ComboUnitType.Items.Add("degree")
            ComboUnitType.Items.Add(" ")
            GroupBox1.Text = "Unit"
            RadioPulseType_1.Text = "Specify divide"
            RadioPulseType_2.Text = "Specify directly"
            Label1.Text = "Match the settings of controllers and drivers"
            Label2.Text = "Quantity per pulse :"
            ButtonCancel.Text = "Cancel"
            ButtonOK.Text = "Set"
        End If
        ' Setting SelectedIndex raises SelectedIndexChanged, which copies the item into
        ' LabelMoveVal and sets TextMovePerPulse.Enabled by unit; the PulseType block below then
        ' overrides that Enabled state. A UnitType outside 0 to 3 makes this assignment throw
        ' ArgumentOutOfRangeException.
        ComboUnitType.SelectedIndex = UnitType
        UnitStr = ComboUnitType.SelectedText

        SetToolTip()                                '各コントロールにToolTip表示設定

        ' These are the divide counts offered to combo-type controllers, and the match below
        ' compares these strings with UnitDivide as text.
        ComboDivide.Items.Add("1")
        ComboDivide.Items.Add("2")
        ComboDivide.Items.Add("4")
        ComboDivide.Items.Add("5")
        ComboDivide.Items.Add("8")
        ComboDivide.Items.Add("10")
        ComboDivide.Items.Add("20")
        ComboDivide.Items.Add("25")
        ComboDivide.Items.Add("40")
        ComboDivide.Items.Add("50")
        ComboDivide.Items.Add("80")
        ComboDivide.Items.Add("100")
        ComboDivide.Items.Add("125")
        ComboDivide.Items.Add("200")
        ComboDivide.Items.Add("250")

        ' The same Controller codes are listed in RadioPulseType_1_Click, and the two lists must
        ' stay in step.
        Select Case Controller
            Case 1, 5, _
                 6, 23, 24, _
                 29, 42

                TextDivide.Visible = False	'パルス分割数登録コンボ表示
                Dim lp As Short
                ' Each item is selected in turn, and the loop exits on the one whose text equals
                ' UnitDivide, leaving it selected; with no match the For ends with lp equal to
                ' Count.
                For lp = 0 To ComboDivide.Items.Count - 1
                    ComboDivide.SelectedIndex = lp
                    If ComboDivide.SelectedItem.ToString = CStr(UnitDivide) Then Exit For
                Next
                ' This is the fallback for a value not in the list. For example, with UnitDivide 3
                ' the loop ends with lp at 15, so the value becomes 2 and index 1 ("2") is
                ' selected.
                If lp >= ComboDivide.Items.Count Then
                    UnitDivide = 2
                    ComboDivide.SelectedIndex = 1
                End If

            Case Else
                ' Other controllers accept any divide as free text, and the box is moved to the
                ' hidden combo's position so it appears in the same place.
                TextDivide.Text = UnitDivide                ' パルス分割数表示
                ComboDivide.Visible = False		' パルス分割数登録コンボ非表示
                TextDivide.Left = ComboDivide.Left
        End Select

        'PulseType=0:分割数指定、PulseType=1:直接指定
        If PulseType = 0 Then                       '分割数指定
            ' Both divide inputs are enabled here, but only the one left visible by the Controller
            ' switch can be used.
            RadioPulseType_1.Checked = True        ' ﾗｼﾞｵｽｲｯﾁ表示
            RadioPulseType_2.Checked = False
            ComboDivide.Enabled = True
            TextDivide.Enabled = True
            TextMovePerPulse.Enabled = False
        Else                                        '直接指定
            RadioPulseType_1.Checked = False        ' ﾗｼﾞｵｽｲｯﾁ表示
            RadioPulseType_2.Checked = True
            ComboDivide.Enabled = False
            TextDivide.Enabled = False
            TextMovePerPulse.Enabled = True
        End If
        ' The value is shown in both modes so that switching to direct mode starts from the
        ' passed-in number, and the Double is converted to text implicitly.
        TextMovePerPulse.Text = MovePerPulse

        'ステージドライバのときは分割指定なし
        Select Case AxisNo
            Case 1
                ' frmStage is read through its default instance. For axes 1 to 4, a checked B_2 or
                ' G option disables the divide radio and both divide inputs, and any other axis
                ' number skips this check.
                If frmStage.RadioStage_Ax1_B_2.Checked Or frmStage.RadioStage_Ax1_G.Checked Then
                    RadioPulseType_1.Enabled = False
                    ComboDivide.Enabled = False
                    TextDivide.Enabled = False
                End If
            Case 2
                If frmStage.RadioStage_Ax2_B_2.Checked Or frmStage.RadioStage_Ax2_G.Checked Then
                    RadioPulseType_1.Enabled = False
                    ComboDivide.Enabled = False
                    TextDivide.Enabled = False
                End If
            Case 3
                If frmStage.RadioStage_Ax3_B_2.Checked Or frmStage.RadioStage_Ax3_G.Checked Then
                    RadioPulseType_1.Enabled = False
                    ComboDivide.Enabled = False
                    TextDivide.Enabled = False
                End If
            Case 4
                If frmStage.RadioStage_Ax4_B_2.Checked Or frmStage.RadioStage_Ax4_G.Checked Then
                    RadioPulseType_1.Enabled = False
                    ComboDivide.Enabled = False
                    TextDivide.Enabled = False
                End If
        End Select

    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : キャンセルボタンクリック
    '* Note      :
    '* Return    :
    '* Name      : ButtonCancel_Click
    '* Arguments :
    '                 sender : sender_
    '                 e : EventArgs
    '*==================================================<<<DOC>>>*
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        '何もしないで入力画面を閉じる

        d_Answer = False
        ' The properties keep the values the caller set, so Answer is the only way to tell that
        ' the dialog was cancelled.
        Me.Close()
    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : 設定ボタンクリック(処理実行)
    '* Note      :
    '* Return    :
    '* Name      : ButtonOK_Click
    '* Arguments :
    '                 sender : sender_
    '                 e : EventArgs
    '*==================================================<<<DOC>>>*
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' The index, not the text, is stored as the unit code, so the item order added in Load
        ' defines the codes.
        UnitType = ComboUnitType.SelectedIndex
        ' The item text is stored as it stands, so the blank fourth item yields a single space.
        UnitStr = ComboUnitType.SelectedItem.ToString

        If RadioPulseType_1.Checked = True Then     '分割数指定時
            PulseType = 0
            ' The visible control is the source. Combo-list controllers show the combo, and other
            ' controllers show only TextDivide.
            If ComboDivide.Visible Then
                ' Combo items are fixed numeric strings, so Val returns the listed value exactly.
                UnitDivide = Val(ComboDivide.SelectedItem.ToString)
            Else
                ' Val reads the leading number and returns 0 when there is none. The Double is
                ' then rounded into the Short: for example, "2.5" gives 2 by round-half-to-even,
                ' and a value beyond the Short range raises OverflowException.
                UnitDivide = Val(TextDivide.Text)
            End If
        Else
            PulseType = 1                '直接指定時
        End If
        ' This is read in both modes, so an empty or non-numeric box stores 0, and "0.005mm"
        ' stores 0.005.
        MovePerPulse = Val(TextMovePerPulse.Text)

        ' Answer is set before Close so that it is already True when the caller resumes after the
        ' dialog.
        d_Answer = True
        Me.Close()
    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : SubRoutine RadioPulseType_1_Click
    '* Note      :
    '* Return    :
    '* Name      : RadioPulseType_1_Click
    '* Arguments :
    '                 sender : sender_
    '                 e : EventArgs
    '*==================================================<<<DOC>>>*
    Private Sub RadioPulseType_1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioPulseType_1.Click

        ' Unlike Load, this enables only the divide input that fits the controller, and
        ' TextMovePerPulse is always disabled in divide mode.
        Select Case Controller
            Case 1, 5, 6, 23, 24, 29, 42
                ComboDivide.Enabled = True
                TextDivide.Enabled = False
            Case Else
                ComboDivide.Enabled = False
                TextDivide.Enabled = True
        End Select
        TextMovePerPulse.Enabled = False
    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : SubRoutine TextMovePerPulse_Enabled_control
    '* Note      :
    '* Return    :
    '* Name      : TextMovePerPulse_Enabled_control
    '* Arguments :Nothing
    '*==================================================<<<DOC>>>*
    Private Sub TextMovePerPulse_Enabled_control()

        ' The decision uses the unit text mirrored in LabelMoveVal, not the radio state, so
        ' changing the unit in divide mode can enable the box too. The blank item trims to an
        ' empty string and leaves Enabled unchanged.
        Select Case Trim(LabelMoveVal.Text)
            Case "pulse", "ﾊﾟﾙｽ"
                TextMovePerPulse.Enabled = False
            ' Captions from both languages are listed because the label holds whichever list Load
            ' built.
            Case "mm", "degree", "度"
                TextMovePerPulse.Enabled = True
        End Select
    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : SubRoutine RadioPulseType_2_Click
    '* Note      :
    '* Return    :
    '* Name      : RadioPulseType_2_Click
    '* Arguments :
    '                 sender : sender_
    '                 e : EventArgs
    '*==================================================<<<DOC>>>*
    Private Sub RadioPulseType_2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioPulseType_2.Click

        ComboDivide.Enabled = False
        TextDivide.Enabled = False
        ' The box is enabled first and then narrowed by unit, so with the pulse unit the helper
        ' disables it again.
        TextMovePerPulse.Enabled = True
        TextMovePerPulse_Enabled_control()

    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : コンボボックス選択変更時
    '* Note      :
    '* Return    :
    '* Name      : ComboUnitType_SelectedIndexChanged
    '* Arguments :
    '                 sender : sender_
    '                 e : EventArgs
    '*==================================================<<<DOC>>>*
    Private Sub ComboUnitType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboUnitType.SelectedIndexChanged

        ' Keeping LabelMoveVal in step with the combo matters because
        ' TextMovePerPulse_Enabled_control decides only from that label.
        LabelMoveVal.Text = ComboUnitType.SelectedItem.ToString
        TextMovePerPulse_Enabled_control()

    End Sub
    '<<<DOC>>>*=====================< Purpose >=====================
    '* Function  : SubRoutine SetToolTip
    '* Note      :
    '* Return    :
    '* Name      : SetToolTip
    '* Arguments :Nothing
    '*==================================================<<<DOC>>>*
    Private Sub SetToolTip()
        '各コントロールにtoolTip表示を設定
        ToolTip1 = New ToolTip(components)

        ' A new ToolTip is attached to components, so the form's component container owns it.
        ' ComboDivide and TextDivide get the same tip because only one of them is visible for a
        ' given Controller.
        If Langage Then
            ToolTip1.SetToolTip(ComboUnitType, "ステージの単位を指定します")
            ToolTip1.SetToolTip(RadioPulseType_1, "1ﾊﾟﾙｽ当り移動量の指定を分割数で行います")
            ToolTip1.SetToolTip(RadioPulseType_2, "1ﾊﾟﾙｽ当り移動量を直接数値で指定します")
            ToolTip1.SetToolTip(ComboDivide, "分割数を指定します(ｺﾝﾄﾛｰﾗ/ﾄﾞﾗｲﾊﾞの設定に合わせてください)" & vbCrLf & _
                                             "注意：この画面で変更してもｺﾝﾄﾛｰﾗ/ﾄﾞﾗｲﾊﾞ本体の設定は変わりません")
            ToolTip1.SetToolTip(TextDivide, "分割数を指定します(ｺﾝﾄﾛｰﾗ/ﾄﾞﾗｲﾊﾞの設定に合わせてください)" & vbCrLf & _
                                             "注意：この画面で変更してもｺﾝﾄﾛｰﾗ/ﾄﾞﾗｲﾊﾞ本体の設定は変わりません")
            ToolTip1.SetToolTip(TextMovePerPulse, "1ﾊﾟﾙｽ当り移動量を指定します")
        Else
            ToolTip1.SetToolTip(ComboUnitType, "Specify the unit of stage")
            ToolTip1.SetToolTip(RadioPulseType_1, "Specify the quantity per pulse by the divide.")
            ToolTip1.SetToolTip(RadioPulseType_2, "Specify the quantity per pulse directly in the numerical value.")
            ToolTip1.SetToolTip(ComboDivide, "Specify the divide. (Match the settings of controllers and drivers)" & vbCrLf & _
                                             "Note: Set of controllers and drivers does not change if you change them in this screen.")
            ToolTip1.SetToolTip(TextDivide, "Specify the divide. (Match the settings of controllers and drivers)" & vbCrLf & _
                                             "Note: Set of controllers and drivers does not change if you change them in this screen.")
            ToolTip1.SetToolTip(TextMovePerPulse, "Specify the quantity per pulse.")
        End If
    End Sub
End Class
