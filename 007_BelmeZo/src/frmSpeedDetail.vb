' Dialog for editing one axis's slow speed, fast speed and acceleration time, with Japanese or
' English captions. The caller sets FastS and RateS before showing it. Load derives SlowS from
' FastS and shows both speeds converted from pulses to units. Each text box's Validating handler
' converts the typed value back to pulses, range-checks it by Controller and stores it in the
' matching property. The OK button runs one last cross-check for Controller 9 and sets Answer,
' which the caller reads after the dialog closes.
Imports System.ComponentModel

Public Class frmSpeedDetail
    'フォームアクセス用プロパティ
    '   SlowS:ｽﾛｰｽﾋﾟｰﾄﾞのパルス設定
    '   FastS:ﾌｧｽﾄｽﾋﾟｰﾄﾞのパルス設定
    '   RateS:加減速時間の設定
    '   RangeS:SPD_RSET関数のパラメータに使用（要求元が持っているケース）
    '   Answer:キャンセル（False)と設定（True)を識別
    Private d_SlowS As Integer
    ''' <summary>
    ''' Backing fields for the public properties; speeds are held in pulses, not the units shown in
    ''' the text boxes.
    ''' </summary>
    Private d_FastS As Integer
    Private d_RateS As Integer
    '---- 20106.02.26 64/32ﾋﾞｯﾄﾓｰ複合対応で修正
    Private d_RangeS As Short
    '----
    Private d_Answer As Boolean

    Public Property SlowS() As Integer
        Get
            Return d_SlowS
        End Get

        Set(ByVal value As Integer)
            d_SlowS = value
        End Set
    End Property

    Public Property FastS() As Integer
        Get
            Return d_FastS
        End Get

        Set(ByVal value As Integer)
            d_FastS = value
        End Set
    End Property

    Public Property RateS() As Integer
        Get
            Return d_RateS
        End Get

        Set(ByVal value As Integer)
            d_RateS = value
        End Set
    End Property

    ''' <summary>
    ''' The property is exposed as Integer but stored as Short; CShort throws OverflowException for
    ''' values outside -32768 to 32767.
    ''' </summary>
    Public Property RangeS() As Integer
        Get
            Return d_RangeS
        End Get

        Set(ByVal value As Integer)
            d_RangeS = CShort(value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only to callers; it becomes True only when ButtonOK_Click passes its checks.
    ''' </summary>
    Public ReadOnly Property Answer() As Boolean
        Get
            Return d_Answer
        End Get
    End Property


    Private Sub frmSpeedDetail_Load(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Load

        ' Cleared on every load, so closing the window any way other than OK reports False.
        d_Answer = False

        If Langage = True Then
            Text = "速度詳細設定"
            GroupBox1.Text = "速度設定　" & AxesNo & "軸"
        Else
            GroupBox1.Text = "Speed Axis " & AxesNo
            ButtonCancel.Text = "Cancel"
            ButtonOK.Text = "Set"
        End If

        LabelUnitS.Text = UnitStr(AxesNo) & "/sec"
        LabelUnitF.Text = UnitStr(AxesNo) & "/sec"
        '==============================================================================
        '【機能】速度の設定（スローは高速の1/10）
        'WinMainで設定を変えている可能性があるので再計算してテキストを表示する
        '   SlowS:スローｽﾋﾟｰﾄﾞのパルス保存用変数
        '   FastS:ﾌｧｽﾄｽﾋﾟｰﾄﾞのパルス保存用変数
        SlowS = CInt(FastS / 10)
        Dim V_Dbl As Double
        ' SlowS was just recomputed as FastS/10 through CInt, which rounds halves to even: FastS
        ' 2005 gives 200 and FastS 2015 gives 202. Both speeds are shown in units, while RateS is
        ' shown unconverted.
        V_Dbl = ConvPulseToUnit(AxesNo, SlowS)
        TextS.Text = CStr(V_Dbl)
        V_Dbl = ConvPulseToUnit(AxesNo, FastS)
        TextF.Text = CStr(V_Dbl)
        TextR.Text = CStr(RateS)


        '---- SG-05
        TextS.Enabled = True
        TextF.Enabled = True
        TextR.Enabled = True

        ' Disabled boxes never raise Validating, so their values stay as loaded: Controller 10
        ' allows only the fast speed, and Controllers 14 to 17 allow only the slow speed.
        If Controller = 10 Then
            TextS.Enabled = False
            TextR.Enabled = False
        ElseIf (Controller = 16 Or Controller = 17 Or Controller = 14 Or Controller = 15) Then
            TextF.Enabled = False
            TextR.Enabled = False
        Else
        End If
        'SPI02BA対応 DV-01屋外 2005-02-28 追加
        Call SetToolTip()
        If Langage = True Then
            LabelStr1.Text = "参考：ｽﾃｰｼﾞ別最大速度"
        Else
            LabelStr1.Text = "Reference : The maximum speed of the Stage"
        End If
        '----

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Dim FLG As Boolean

        ' Cross-check for Controller 9 only. Slow above fast always fails. A fast speed of 200 or
        ' less needs slow 200 or less, so fast 180 with slow 150 passes. Otherwise slow must be 50
        ' to 20000, so fast 5000 with slow 30 fails.
        If Controller = 9 Then
            FLG = False
            If SlowS > FastS Then   'ｽﾛｰ > ﾌｧｽﾄ 致命的なエラー
                FLG = True
            ElseIf FastS <= 200 Then
                If SlowS <= 200 Then
                    '高速 と低速かつFASTでも設定可能な速度なので
                    '問題なし
                Else
                    FLG = True
                End If
            Else
                If SlowS >= 50 And SlowS <= 20000 Then
                Else
                    FLG = True
                End If
            End If
            If FLG = True Then
                If Langage = True Then
                    MsgBox("最少速度と最大速度のレンジエラー", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
                Else
                    MsgBox("Range error. (maximum speed and minimum speed)", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
                End If
                ' Leaving here keeps the dialog open and Answer False.
                Exit Sub
            End If
        End If
        d_Answer = True
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        d_Answer = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Non-numeric text exits without cancelling, so SlowS keeps its old value and the box keeps
    ''' the typed text.
    ''' </summary>
    Private Sub TextS_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextS.Validating

        Dim V_Dbl As Double
        Dim V_Int As Integer
        Dim strErr As String

        ' 数値チェック
        If IsNumeric(TextS.Text) = False Then Exit Sub
        V_Dbl = CDbl(TextS.Text)
        On Error GoTo jmp_ErrorHandle
        ' Any exception thrown by the conversion jumps to the same error path as a range failure.
        V_Int = ConvUnitToPulse(AxesNo, V_Dbl)
        On Error GoTo 0

        '種類別にレンジチェック
        If Controller = 9 Then
            If (V_Int < 1) Or (V_Int > 20000) Then GoTo jmp_ErrorHandle
            'SPI02BA対応 DV-01屋外 2005-02-28 追加
        ElseIf Controller = 10 Then
            ' Controller 10 accepts 1 to 125 or 2000 to 8000 pulses, so 500 is rejected while 100
            ' and 3000 pass.
            If (V_Int < 1) Or (V_Int > 8000) Or (V_Int > 125 And V_Int < 2000) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 8 Then
            If (V_Int < 1) Or (V_Int > 20000) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 14 Or Controller = 15 Or Controller = 16 Or Controller = 17 Then
            ' This branch is checked before the generic else and allows 0, unlike the other
            ' controllers.
            If (V_Int < 0) Or (V_Int > 31) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 18 Then
            If (V_Int < 100) Or (V_Int > 20000) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 31 Then
            If (V_Int < 1) Or (V_Int > 500000) Then GoTo jmp_ErrorHandle
        Else
            If (V_Int < 1) Or (V_Int > 500000) Then GoTo jmp_ErrorHandle
        End If

        '==============================================================================
        '【機能】速度の設定
        If Check_OPT_Dev(Controller) = True Then
            SlowS = V_Int
        ElseIf Controller = 9 Then
            SlowS = V_Int
            'SPI02BA対応 DV-01屋外 2005-02-28 追加
        ElseIf Controller = 10 Then
            SlowS = V_Int
        ElseIf Controller = 8 And Mode_102 = False Then
            SlowS = V_Int
        Else
            SlowS = V_Int
        End If


        ' Controller 18 truncates to a multiple of 100 pulses, for example 1234 becomes 1200. The
        ' box is then rewritten so it shows the stored value.
        If Controller = 18 Then
            V_Int = SlowS \ 100
            SlowS = V_Int * 100
            If SlowS < 100 Then SlowS = 100

            V_Dbl = ConvPulseToUnit(AxesNo, SlowS)
            TextS.Text = CStr(V_Dbl)
        End If

        Exit Sub

' Message and title come from resource strings whose keys are offsets 901 and 902 from ResId.
jmp_ErrorHandle:
        'O7 検証時指摘対応認識  2005-10-12
        strErr = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 901))
        Dim strTitle As String = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902))
        MsgBox(strErr, MsgBoxStyle.Critical, strTitle)
        ' The box is reset to the last accepted SlowS, shown unrounded as at load.
        V_Dbl = ConvPulseToUnit(AxesNo, SlowS)
        TextS.Text = CStr(V_Dbl)
        ' Cancelling Validating keeps focus in the box until a valid value is entered.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Same flow as TextS_Validating, but there is no 0 to 31 branch, so Controllers 14 to 17 fall
    ''' to the 1 to 500000 range.
    ''' </summary>
    Private Sub TextF_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextF.Validating

        Dim V_Dbl As Double
        Dim V_Int As Integer
        Dim strErr As String

        ' 数値チェック
        If IsNumeric(TextF.Text) = False Then Exit Sub
        V_Dbl = CDbl(TextF.Text)
        On Error GoTo jmp_ErrorHandle
        V_Int = ConvUnitToPulse(AxesNo, V_Dbl)
        On Error GoTo 0

        '種類別にレンジチェック
        If Controller = 9 Then
            If (V_Int < 1) Or (V_Int > 20000) Then GoTo jmp_ErrorHandle
            'SPI02BA対応 DV-01屋外 2005-02-28 追加
        ElseIf Controller = 10 Then
            If (V_Int < 1) Or (V_Int > 8000) Or (V_Int > 125 And V_Int < 2000) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 8 Then
            If (V_Int < 1) Or (V_Int > 20000) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 18 Then
            If (V_Int < 100) Or (V_Int > 20000) Then GoTo jmp_ErrorHandle
        ElseIf Controller = 31 Then
            If (V_Int < 1) Or (V_Int > 500000) Then GoTo jmp_ErrorHandle
        Else
            If (V_Int < 1) Or (V_Int > 500000) Then GoTo jmp_ErrorHandle
        End If


        '==============================================================================
        '【機能】速度の設定
        If Controller = 9 Then
            FastS = V_Int
            'SPI02BA対応 DV-01屋外 2005-02-28 追加
        ElseIf Controller = 10 Then
            FastS = V_Int
        ElseIf Controller = 8 And Mode_102 = False Then
            FastS = V_Int
        Else
            FastS = V_Int
        End If


        ' Same 100-pulse truncation as for the slow speed, for example 19950 becomes 19900.
        If Controller = 18 Then
            V_Int = FastS \ 100
            FastS = V_Int * 100
            If FastS < 100 Then FastS = 100

            V_Dbl = ConvPulseToUnit(AxesNo, FastS)
            TextF.Text = CStr(V_Dbl)
        End If

        Exit Sub

jmp_ErrorHandle:
        'O7 検証時指摘対応認識  2005-10-12
        strErr = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 901))
        Dim strTitle As String = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902))
        MsgBox(strErr, MsgBoxStyle.Critical, strTitle)
        ' Same reset as for Slow, unrounded.
        V_Dbl = ConvPulseToUnit(AxesNo, FastS)
        TextF.Text = CStr(V_Dbl)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The rate is checked directly as typed, with no pulse conversion, against 0 to 1000.
    ''' </summary>
    Private Sub TextR_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextR.Validating

        Dim V_Dbl As Double
        Dim strErr As String

        ' 数値チェック
        If IsNumeric(TextR.Text) = False Then Exit Sub

        ' CInt rounds halves to even, so 12.5 is stored as 12 and 13.5 as 14.
        V_Dbl = CDbl(TextR.Text)

        '==============================================================================
        '【機能】R速度は 0 - 1000 の範囲で設定可能
        If (V_Dbl < 0) Or (V_Dbl > 1000) Then GoTo jmp_ErrorHandle

        '   20106.02.26 ﾗﾝﾀｲﾑの呼び出しがMoveMode関数内のｺﾞﾘｯ押しであり
        '               SG-31以外については呼び出しを行わない
        If Controller = 9 Then
            RateS = CInt(V_Dbl)
            'SPI02BA対応 DV-01屋外 2005-02-28 追加
        ElseIf Controller = 10 Then
            RateS = CInt(V_Dbl)
        ElseIf Controller = 8 And Mode_102 = False Then
            RateS = CInt(V_Dbl)
        Else
            RateS = CInt(V_Dbl)
        End If


        Exit Sub

jmp_ErrorHandle:
        'O7 検証時指摘対応認識  2005-10-12
        strErr = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 901))
        Dim strTitle As String = My.Resources.ResourceManager.GetString("str" & CStr(ResId + 902))
        MsgBox(strErr, MsgBoxStyle.Critical, strTitle)
        ' On failure the box is restored to the last accepted RateS.
        TextR.Text = CStr(RateS)
        e.Cancel = True
    End Sub

    'SPI02BA対応 DV-01屋外 2005-02-28 追加
    Private Sub SetToolTip()
        ' The ToolTip is created in the form's components container, so it is disposed along with
        ' the form's other components.
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        If Langage Then
            Me.ToolTip1.SetToolTip(Me.TextS, "最少速度(S)を入力します")
            Me.ToolTip1.SetToolTip(Me.TextF, "最大速度(F)を入力します")
            Me.ToolTip1.SetToolTip(Me.TextR, "加減速時間(R)を入力します")
        Else
            Me.ToolTip1.SetToolTip(Me.TextS, "Enter the minimum speed(S)")
            Me.ToolTip1.SetToolTip(Me.TextF, "Enter the maximum speed(F)")
            Me.ToolTip1.SetToolTip(Me.TextR, "Enter the acceleration time(R)")
        End If
    End Sub

End Class
