''' <summary>
''' Setting > OperationType: how the devices are addressed (CtlType 1 device, 2 USB serial number,
''' 3 block device, 4 whole block), the block (CtlBlock) and the id of each of the eight axes
''' (CtlNum), which frmMain reads again when this dialog closes.
''' </summary>
Public Class TypeDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboType As New ComboBox
    Friend WithEvents NumBlock As New NumericUpDown
    Friend NumID(7) As NumericUpDown
    Friend WithEvents OK_Button As New Button
    Friend WithEvents Cancel_Button As New Button

    Public Sub New()
        Dim lbl As Label
        Me.Text = If(Language, "操作種別", "OperationType")
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 330)
        ComboType.Name = "ComboType"
        NumBlock.Name = "NumBlock"
        OK_Button.Name = "OK_Button"
        Cancel_Button.Name = "Cancel_Button"
        lbl = New Label With {.Text = If(Language, "種別", "Type"), .Location = New Point(12, 15), .AutoSize = True}
        Me.Controls.Add(lbl)
        ComboType.DropDownStyle = ComboBoxStyle.DropDownList
        ComboType.Items.AddRange(New Object() {"1: Device", "2: SerialNo.", "3: BlockDev.", "4: Block"})
        ComboType.Location = New Point(110, 12)
        ComboType.Width = 170
        ComboType.SelectedIndex = If(CtlType >= 1 AndAlso CtlType <= 4, CtlType - 1, 0)
        Me.Controls.Add(ComboType)
        lbl = New Label With {.Text = "Block", .Location = New Point(12, 45), .AutoSize = True}
        Me.Controls.Add(lbl)
        NumBlock.Minimum = 1
        NumBlock.Maximum = 99
        NumBlock.Value = Math.Max(1, Math.Min(99, CtlBlock))
        NumBlock.Location = New Point(110, 42)
        Me.Controls.Add(NumBlock)
        For i As Integer = 0 To 7
            lbl = New Label With {.Text = If(Language, (i + 1).ToString & "軸 ID", "Axis" & (i + 1).ToString & " ID"), .Location = New Point(12, 78 + i * 26), .AutoSize = True}
            Me.Controls.Add(lbl)
            NumID(i) = New NumericUpDown With {.Name = "NumID_" & i.ToString, .Minimum = 0, .Maximum = 99999, .Location = New Point(110, 75 + i * 26)}
            NumID(i).Value = Math.Max(0, Math.Min(99999, CtlNum(i)))
            Me.Controls.Add(NumID(i))
        Next
        OK_Button.Text = "OK"
        OK_Button.Location = New Point(110, 292)
        OK_Button.DialogResult = DialogResult.OK
        Cancel_Button.Text = If(Language, "キャンセル", "Cancel")
        Cancel_Button.Location = New Point(200, 292)
        Cancel_Button.DialogResult = DialogResult.Cancel
        Me.Controls.Add(OK_Button)
        Me.Controls.Add(Cancel_Button)
        Me.AcceptButton = OK_Button
        Me.CancelButton = Cancel_Button
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        CtlType = ComboType.SelectedIndex + 1
        CtlBlock = CInt(NumBlock.Value)
        For i As Integer = 0 To 7
            CtlNum(i) = CInt(NumID(i).Value)
        Next
        Me.Close()
    End Sub

End Class
