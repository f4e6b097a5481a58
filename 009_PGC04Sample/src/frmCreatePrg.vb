' A dialog collects a movement range and pitch for each of two axes, plus a wait time, and checks
' them before handing them on. The results are left in shared state: PrgPrm gets the five values
' only after every check passes, and frmCreatePrgFlg records the button used (1 Develop, 2 New, 3
' Cancel) before the form closes. Load sets English captions when needed and builds the TxtInput
' array. It also attaches handlers that select a box's text on entry and let only digits be typed.
Option Strict Off
Option Explicit On
Friend Class frmCreatePrg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancel writes 3 and leaves PrgPrm as it was.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click

        '取消し
        frmCreatePrgFlg = 3
        Me.Close()

    End Sub
    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, showing a message in the
    ''' current language and selecting the offending box. PrgPrm and the flag are written only after
    ''' all checks pass.
    ''' </summary>
    Private Sub CmdDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDo.Click

        ' Runtime errors jump to L0, for example a wait value too large to fit the Short m. The
        ' error is reported there and the form stays open.
        On Error GoTo L0

        Dim i As Integer 'X軸移動量
        Dim j As Integer 'X軸ピッチ量
        Dim k As Integer 'Y軸移動量
        Dim l As Integer 'Y軸ピッチ量
        Dim m As Short 'ウェイト時間

        '入力情報を変数に取り込み
        i = Val(TxtInput(0).Text)
        j = Val(TxtInput(1).Text)
        k = Val(TxtInput(2).Text)
        l = Val(TxtInput(3).Text)
        m = Val(TxtInput(4).Text)

        '移動量の両方が0
        If i = 0 And k = 0 Then
            If Language Then
                MsgBox("1つ以上の軸の駆動量を指定してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Input the movement values of one or more axes.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(0))
            Exit Sub
        End If

        'X軸移動量はあるけど、ピッチ入力なし
        If i And j = 0 Then
            If Language Then
                MsgBox("0以外の数字を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Input the number that is not 0.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(1))
            Exit Sub
        End If

        'Y軸移動量はあるけど、ピッチ入力なし
        If k And l = 0 Then
            If Language Then
                MsgBox("0以外の数字を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Input the number that is not 0.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(3))
            Exit Sub
        End If

        ' Example: range 500 and pitch 50 give 500 Mod 50 = 0 and 500/50 = 10 stops, which passes.
        ' Pitch 30 leaves a remainder of 20 and is rejected. Range 1000 with pitch 5 gives 200
        ' stops, which is over 100 and is rejected.
        If i Then
            'X軸でピッチの割り切りができない入力
            If i Mod j Then
                If Language Then
                    MsgBox("移動ピッチは移動範囲を割り切れる数値を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Input the number of Movement pitch that can devide Movement range.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                SelectText(TxtInput(1))
                Exit Sub
            Else
                'X軸の行あたりの停止点数が101を超える入力ならば出力
                If i / j > 100 Then
                    If Language Then
                        MsgBox("STEP駆動時の行あたり停止点数は101までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("The stop point in one line is to 101. points.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    SelectText(TxtInput(0))
                    Exit Sub
                End If
            End If
        End If

        ' The Y axis gets the same checks, selecting box 3 for a bad pitch and box 2 for too many
        ' stops.
        If k Then
            'Y軸でピッチの割り切りができない入力
            If k Mod l Then
                If Language Then
                    MsgBox("移動ピッチは移動範囲を割り切れる数値を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Input the number of Movement pitch that can devide Movement range.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                SelectText(TxtInput(3))
                Exit Sub
            Else
                'Y軸の行あたりの停止点数が101を超える入力ならば出力
                If k / l > 100 Then
                    If Language Then
                        MsgBox("STEP駆動時の行あたり停止点数は101までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("The stop point in one line is to 101. points.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    SelectText(TxtInput(2))
                    Exit Sub
                End If
            End If
        End If

        'ウェイト時間が256秒を超える入力ならば出力
        If m > 2560 Then
            ' The wait box is in 0.1 second units, so 2560 means 256 seconds; the value
            ' already read into m is used for the comparison.
            If Language Then
                MsgBox("停止時間は256秒までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Wait time is to 256 seconds.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(4))
            Exit Sub
        End If

        '入力していたパラメータをグローバル変数に入れる。
        'グローバル変数

        PrgPrm.Length1 = i
        PrgPrm.Pitch1 = j
        PrgPrm.Length2 = k
        PrgPrm.Pitch2 = l
        PrgPrm.Wait = m

        'OKフラグ
        frmCreatePrgFlg = 1

        ' PrgPrm and the flag are both set before closing.
        Me.Close()

        ' Normal flow leaves here so it never falls into the error report.
        Exit Sub
L0:
        ' No flag is written on this path.
        MsgBox("[frmCreatePrg CmdDo_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub
    ''' <summary>
    ''' New writes 2 without reading or checking the boxes.
    ''' </summary>
    Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click

        '白紙にチェック
        frmCreatePrgFlg = 2
        Me.Close()

    End Sub
    Private Sub frmCreatePrg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' Language 0 switches the designer captions to English. The Click checks treat any nonzero
        ' Language as Japanese.
        If Language = 0 Then

            Me.Text = "Setting of the program development parameter"

            Frame1.Text = "1st-axis(X-axis)"
            Frame2.Text = "2nd-axis(Y-axis)"
            Label1.Text = "Movement range"
            Label2.Text = "Movement pitch"
            Label3.Text = "Movement range"
            Label4.Text = "Movement pitch"
            Label5.Text = "Wait time(0.1 seconds a unit) "
            Label6.Text = "*The stop point in one line is to 101 points."

            CmdDo.Text = "Develop"
            CmdNew.Text = "New"
            CmdCancel.Text = "Cancel"

        End If

        ' ReDim (4) gives indices 0 to 4, and the designer boxes are copied in so the checks can
        ' address them by position.
        ReDim TxtInput(4)
        TxtInput(0) = _TxtInput_0
        TxtInput(1) = _TxtInput_1
        TxtInput(2) = _TxtInput_2
        TxtInput(3) = _TxtInput_3
        TxtInput(4) = _TxtInput_4

        Dim i As Integer

        For i = 0 To 4
            ' These handlers are attached here at run time rather than with Handles.
            AddHandler TxtInput(i).Enter, AddressOf TxtInput_Enter
            AddHandler TxtInput(i).KeyPress, AddressOf TxtInput_KeyPress


        Next

    End Sub
    Private Sub TxtInput_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim eventSender_Renamed As System.Windows.Forms.TextBox = eventSender
        ' The box's TabIndex serves as its array index, so each box's TabIndex must equal its
        ' position 0 to 4.
        Dim Index As Short = eventSender_Renamed.TabIndex

        SelectText(TxtInput(Index))

    End Sub
    Private Sub TxtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)


        Dim eventSender_Renamed As System.Windows.Forms.TextBox = eventSender
        Dim Index As Short = eventSender_Renamed.TabIndex
        ' Backspace (8) and Enter (13) pass through unchanged. Any other key outside 0 to 9,
        ' including a minus sign or decimal point, becomes 0.
        If (KeyAscii = 8 Or KeyAscii = 13) Then

        Else
            If (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) Then KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zeroed key is marked Handled, so it never reaches the box.
        If (KeyAscii = 0) Then
            eventArgs.Handled = True
        End If
    End Sub
End Class
