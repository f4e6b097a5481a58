' A dialog collects step-drive settings for two axes (movement range and pitch) and a wait time,
' checks them, and passes the result back through shared state rather than a return value. The
' Develop button stores the checked values in PrgPrm and sets frmCreatePrgFlg to 1, New sets it to
' 2 and Cancel to 3, and each of them closes the form. The flag therefore records which button
' ended the dialog. Text boxes take only digits, and the captions switch to English when Language
' is False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmCreatePrg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the form and each control in its Controls collection charset 128; On Error Resume Next
    ''' lets the loop carry on if one control's font cannot be changed.
    ''' </summary>
    Private Sub Set_Fontvalue()
        On Error Resume Next
        Me.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeGdiCharSet(Me.Font, CByte(128))
        Dim a_ctl As System.Windows.Forms.Control
        For Each a_ctl In Me.Controls
            a_ctl.Font = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeGdiCharSet(a_ctl.Font, CByte(128))
        Next a_ctl

    End Sub

    ''' <summary>
    ''' Flag 3 marks a close without storing any parameters.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
        frmCreatePrgFlg = 3
        Me.Close()

    End Sub

    ''' <summary>
    ''' The checks run in order and the first one that fails shows a message, selects the field at
    ''' fault and exits, so the form stays open and PrgPrm keeps its earlier values.
    ''' </summary>
    Private Sub CmdDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDo.Click
        On Error GoTo L0

        Dim Length1 As Integer
        Dim Pitch1 As Integer
        Dim Length2 As Integer
        Dim Pitch2 As Integer
        Dim Wait As Short

        ' Val returns 0 for an empty box, so a blank field counts as zero; a digit string too
        ' large for Integer or Short raises an overflow that jumps to L0.
        Length1 = CInt(Val(TxtInput(0).Text))
        Pitch1 = CInt(Val(TxtInput(1).Text))
        Length2 = CInt(Val(TxtInput(2).Text))
        Pitch2 = CInt(Val(TxtInput(3).Text))
        Wait = CShort(Val(TxtInput(4).Text))

        '入力されているかを調べる
        If (Length1 = 0 And Length2 = 0) Then
            If Language = True Then
                MsgBox("1つ以上の軸の駆動量を指定してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Input the movement values of one or more axes.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(0))
            Exit Sub
        End If

        ' A nonzero pitch is needed here so the Mod and division below never divide by zero.
        If (Length1 <> 0 And Pitch1 = 0) Then
            If Language = True Then
                MsgBox("0以外の数字を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Input the number that is not 0.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(1))
            Exit Sub
        End If

        If (Length2 <> 0 And Pitch2 = 0) Then
            If Language = True Then
                MsgBox("0以外の数字を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Input the number that is not 0.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(3))
            Exit Sub
        End If

        'Pitchによって、ステップ数が101を超えないことをチェック
        If Length1 <> 0 Then
            ' The range must be an exact multiple of the pitch: range 100 with pitch 3 leaves
            ' remainder 1 and is rejected, while pitch 4 passes.
            If (Length1 Mod Pitch1) <> 0 Then
                If Language = True Then
                    MsgBox("移動ピッチは移動範囲を割り切れる数値を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Input the number of Movement pitch that can devide Movement range.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                SelectText(TxtInput(1))
                Exit Sub
            Else
                ' The quotient is the step count, and the points are one more than that: 500/5
                ' gives 100 steps and 101 points and passes, while 505/5 gives 101 steps and
                ' fails.
                If (Length1 / Pitch1) > 100 Then
                    If Language = True Then
                        MsgBox("STEP駆動時の行あたり停止点数は101までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("The stop point in one line is to 101. points.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    SelectText(TxtInput(0))
                    Exit Sub
                End If
            End If
        End If

        ' Applies the same rules to the second axis, using fields 2 and 3.
        If Length2 <> 0 Then
            If (Length2 Mod Pitch2) <> 0 Then
                If Language = True Then
                    MsgBox("移動ピッチは移動範囲を割り切れる数値を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
                Else
                    MsgBox("Input the number of Movement pitch that can devide Movement range.", MsgBoxStyle.Critical, My.Application.Info.Title)
                End If
                SelectText(TxtInput(3))
                Exit Sub
            Else
                If (Length2 / Pitch2) > 100 Then
                    If Language = True Then
                        MsgBox("STEP駆動時の行あたり停止点数は101までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
                    Else
                        MsgBox("The stop point in one line is to 101. points.", MsgBoxStyle.Critical, My.Application.Info.Title)
                    End If
                    SelectText(TxtInput(2))
                    Exit Sub
                End If
            End If
        End If

        'Waitタイムをチェック
        If Wait > (256 * 10) Then
            If Language = True Then
                MsgBox("停止時間は256秒までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
            Else
                MsgBox("Wait time is to 256 seconds.", MsgBoxStyle.Critical, My.Application.Info.Title)
            End If
            SelectText(TxtInput(4))
            Exit Sub
        End If

        ' PrgPrm is written only after every check passes, and before the flag is set to 1.
        PrgPrm.Length1 = Length1
        PrgPrm.Pitch1 = Pitch1
        PrgPrm.Length2 = Length2
        PrgPrm.Pitch2 = Pitch2
        PrgPrm.Wait = Wait

        frmCreatePrgFlg = 1
        Me.Close()

        Exit Sub

' A runtime error shows its number and description and leaves the form open with the flag
' unchanged.
L0:
        MsgBox("[frmCreatePrg CmdDo_Click]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)

    End Sub

    ''' <summary>
    ''' Flag 2 closes the form without storing any parameters.
    ''' </summary>
    Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click
        frmCreatePrgFlg = 2
        Me.Close()

    End Sub

    ''' <summary>
    ''' The Japanese captions come from the designer, so only the English ones are set here.
    ''' </summary>
    Private Sub frmCreatePrg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' 選択された言語で表示
        If Language = False Then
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
        If Language = True Then
            Set_Fontvalue()
        End If

    End Sub

    ' TxtInputオブジェクト用Enterイベントプロシージャ
    Private Sub TxtInput_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtInput.Enter
        ' Selecting the contents on entry means that typing replaces the old value.
        Dim Index As Short = TxtInput.GetIndex(eventSender)
        SelectText(TxtInput(Index))
    End Sub

    ' TxtInputオブジェクト用KeyPressイベントプロシージャ
    '   数字のみの入力を許可、2バイト文字の入力を禁止
    Private Sub TxtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtInput.KeyPress
        ' Backspace (8) and Enter (13) pass through; any other non-digit becomes 0 and is marked
        ' Handled, so it is dropped. With no minus sign or decimal point, typed values stay whole
        ' and non-negative.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = TxtInput.GetIndex(eventSender)
        If KeyAscii = 8 Or KeyAscii = 13 Then
            'バックスペースとEnterキーは有効
        Else
            If KeyAscii < Asc("0") Or KeyAscii > Asc("9") Then
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
End Class
