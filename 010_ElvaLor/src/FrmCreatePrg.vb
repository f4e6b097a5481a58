' A dialog that collects step-drive program expansion parameters (range and pitch for two axes,
' plus a wait time), checks them, and reports the user's choice through the shared
' frmCreatePrgFlg: 1 for Develop, 2 for New, 3 for Cancel. PrgPrm is written only on the validated
' Develop path, just before the flag is set to 1. Key filtering limits the text boxes to digits,
' and Load swaps in English captions when Language is False.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Friend Class FrmCreatePrg
	Inherits System.Windows.Forms.Form

  'プログラム展開パラメータを格納
  Private Sub CmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancel.Click
    ' Cancel leaves PrgPrm untouched; only the flag tells the caller what happened.
    frmCreatePrgFlg = 3
    Me.Close()
	End Sub

	Private Sub CmdDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDo.Click
    On Error GoTo L0

    ' Val reads the leading number and gives 0 for empty text, which the checks below treat as an
    ' unused axis; Option Strict Off lets the Double result round into Integer.
    Dim intLength1 As Integer = Val(TxtInput(0).Text)
    Dim intPitch1 As Integer = Val(TxtInput(1).Text)
    Dim intLength2 As Integer = Val(TxtInput(2).Text)
    Dim intPitch2 As Integer = Val(TxtInput(3).Text)
    ' The wait value is limited to 2560 below, which fits in Int16.
    Dim intwait As Int16 = Val(TxtInput(4).Text)

    '入力エラーチェック
    If intLength1 = 0 And intLength2 = 0 Then
      If Language = True Then
        MsgBox("1つ以上の軸の駆動量を指定してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
      Else
        MsgBox("Input the movement values of one or more axes.", MsgBoxStyle.Critical, My.Application.Info.Title)
      End If

      Call SelectText(TxtInput(0))
      Exit Sub
    End If

    If intLength1 <> 0 And intPitch1 = 0 Then
      If Language = True Then
        MsgBox("0以外の数字を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
      Else
        MsgBox("Input the number that is not 0.", MsgBoxStyle.Critical, My.Application.Info.Title)
      End If

      Call SelectText(TxtInput(1))
      Exit Sub
    End If

    If intLength2 <> 0 And intPitch2 = 0 Then
      If Language = True Then
        MsgBox("0以外の数字を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
      Else
        MsgBox("Input the number that is not 0.", MsgBoxStyle.Critical, My.Application.Info.Title)
      End If

      Call SelectText(TxtInput(3))
      Exit Sub
    End If

    If intLength1 <> 0 Then
      ' The pitch must divide the range exactly, e.g. range 100 with pitch 30 leaves 10 and is
      ' rejected.
      If intLength1 Mod intPitch1 <> 0 Then
        If Language = True Then
          MsgBox("移動ピッチは移動範囲を割り切れる数値を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
          MsgBox("Input the number of Movement pitch that can devide Movement range.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        Call SelectText(TxtInput(1))
        Exit Sub
      ElseIf intLength1 / intPitch1 > 100 Then
        If Language = True Then
          MsgBox("STEP駆動時の行あたり停止点数は101までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else

          MsgBox("The stop point in one line is to 101. points.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If
        Call SelectText(TxtInput(0))
        Exit Sub
      End If
    End If

    ' The second axis gets the same checks, so either axis can be zero on its own.
    If intLength2 <> 0 Then
      If intLength2 Mod intPitch2 <> 0 Then
        If Language = True Then
          MsgBox("移動ピッチは移動範囲を割り切れる数値を入力してください。", MsgBoxStyle.Critical, My.Application.Info.Title)
        Else
          MsgBox("Input the number of Movement pitch that can devide Movement range.", MsgBoxStyle.Critical, My.Application.Info.Title)
        End If

        Call SelectText(TxtInput(3))
        Exit Sub
      ElseIf intLength2 / intPitch2 > 100 Then
        If Language = True Then

          MsgBox("STEP駆動時の行あたり停止点数は101までです。", MsgBoxStyle.Critical, My.Application.Info.Title)

        Else
          MsgBox("The stop point in one line is to 101. points.", MsgBoxStyle.Critical, My.Application.Info.Title)

        End If
        Call SelectText(TxtInput(2))
        Exit Sub
      End If

    End If

    ' The wait is in units of 0.1 s, as the English caption for Label5 states, so 2560 is the
    ' 256-second limit; an empty field makes CDbl fail and lands in the handler at L0.
    If CDbl(TxtInput(4).Text) > 2560 Then
      If Language = True Then

        MsgBox("停止時間は256秒までです。", MsgBoxStyle.Critical, My.Application.Info.Title)
      Else
        MsgBox("Wait time is to 256 seconds.", MsgBoxStyle.Critical, My.Application.Info.Title)
      End If

      Call SelectText(TxtInput(4))
      Exit Sub
    End If

    ' Values are copied only after every check has passed, so PrgPrm never holds a partly
    ' validated set.
    PrgPrm.Length1 = intLength1
    PrgPrm.Pitch1 = intPitch1
    PrgPrm.Length2 = intLength2
    PrgPrm.Pitch2 = intPitch2
    PrgPrm.Wait = intwait
    frmCreatePrgFlg = 1
    Me.Close()
    Exit Sub
' Any runtime error shows its number and description; the dialog stays open and the flag is not
' changed.
L0:
    MsgBox("[frmCreatePrg CmdDo_Click]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
  End Sub

	Private Sub CmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNew.Click
    ' New closes without validation and without writing PrgPrm.
    frmCreatePrgFlg = 2
    Me.Close()
  End Sub

	Private Sub frmCreatePrg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    ' Captions are replaced only in English mode; otherwise the designer text is kept.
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
  End Sub

	Private Sub TxtInput_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtInput.Enter
		' TxtInput is a control array, so the sender is mapped back to its index to select that
		' box's text on entry.
		Dim Index As Short = TxtInput.GetIndex(eventSender)

		Call SelectText(TxtInput.Item(Index))
	End Sub

	Private Sub TxtInput_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtInput.KeyPress
    Dim Index As Int16
    Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

    Index = TxtInput.GetIndex(eventSender)
    ' Backspace (8) and Enter (13) pass through; any other non-digit becomes 0 and is discarded,
    ' so minus signs and decimal points cannot be typed.
    If KeyAscii <> 8 And KeyAscii <> 13 Then
      If (KeyAscii < Asc("0") Or KeyAscii > Asc("9")) Then
        KeyAscii = 0
      End If
    End If
    eventArgs.KeyChar = Chr(KeyAscii)
    If KeyAscii = 0 Then
      ' Under Option Strict Off, 1 converts to True, which suppresses the key.
      eventArgs.Handled = 1
    End If
  End Sub
End Class
