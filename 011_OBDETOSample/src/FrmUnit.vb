''' <summary>
''' Lets the user choose a unit for each axis and the pulse resolution, kept in the shared arrays
''' UnitStr and Unittype (indexed by the chosen axis) and in AmountPerPulse. Load sets captions and
''' combo items by Language, then selects an axis. The axis change handler sets SelAxis and checks
''' the matching radio button, whose CheckedChanged handler writes the unit letter and numeric code
''' for SelAxis. The resolution text updates AmountPerPulse when it is validated, and the close
''' button turns it into Coeff as its reciprocal. SelAxis must be current before any radio button is
''' checked.
''' </summary>
Public Class FrmUnit
    ''' <summary>
    ''' Index of the axis being edited into UnitStr and Unittype; starting at 0 means the first axis
    ''' is shown when the form opens.
    ''' </summary>
    Dim SelAxis As Integer = 0

    Private Sub FrmUnit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        '変換用の語句と単位のセット	表示
        If (Language = True) Then
            Me.Text = "単位"
            Label3.Text = "軸 :"
            Label1.Text = "単位：[パルス/マイクロメーター/ミリメーター/ナノメーター/度]"
            Button1.Text = "終了"

            ComboBox1.Items.Insert(0, "パルス")
            ComboBox1.Items.Insert(1, "マイクロメーター")
            ComboBox1.Items.Insert(2, "角度")
            ComboBox1.Items.Insert(3, "ミリメーター")
            ComboBox1.Items.Insert(4, "ナノメーター")

            RadioButton_Pulse.Text = "パルス"
            RadioButton_Micro.Text = "マイクロ[μm]"
            RadioButton_MIlli.Text = "ミリ[mm]"
            RadioButton_Nano.Text = "ナノ[nm]"
            RadioButton_Dgree.Text = "角度[°]"

            Label2.Text = "本体のメモリスイッチの設定に合わせて下さい"
        Else
            Label3.Text = "Axis :"

            ComboBox1.Items.Insert(0, "pulse")
            ComboBox1.Items.Insert(1, "micrometer[" & "μm" & "]")
            ComboBox1.Items.Insert(2, "Degree[" & "°" & "]")
            ComboBox1.Items.Insert(3, "millimeter[mm]")
            ComboBox1.Items.Insert(4, "Nanometer[nm]")

            RadioButton_Pulse.Text = "Pulse"
            RadioButton_Micro.Text = "micrometer[μm]"
            RadioButton_MIlli.Text = "millimeter[mm]"
            RadioButton_Nano.Text = "Nanometernm[nm]"
            RadioButton_Dgree.Text = "Degree[°]"

            Label2.Text = "Please match the setting of the MemorySwitch of the OBDETO-203."

        End If
        ' The Double is converted implicitly to text, so the box opens showing the current
        ' resolution.
        TextBox_Pulse.Text = AmountPerPulse
        ' Setting the index raises ComboBox_Axis_SelectedIndexChanged, which sets SelAxis and
        ' checks a radio button from UnitStr before the UnitStr check below runs.
        ComboBox_Axis.SelectedIndex = SelAxis

        '単位のラジオボタンの表示
        If (UnitStr(SelAxis) = "M") Then
            RadioButton_MIlli.Checked = True
        ElseIf (UnitStr(SelAxis) = "U") Then
            RadioButton_Micro.Checked = True
        ElseIf (UnitStr(SelAxis) = "N") Then
            RadioButton_Nano.Checked = True
        ElseIf (UnitStr(SelAxis) = "D") Then
            RadioButton_Dgree.Checked = True
        Else
            RadioButton_Pulse.Checked = True
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Reciprocal of the resolution, e.g. AmountPerPulse 0.5 gives Coeff 2. The Validated
        ' handler keeps any value the user enters nonzero.
        Coeff = 1 / AmountPerPulse
        Me.Close()

    End Sub

    Private Sub FrmUnit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
    '分解能のパルス換算
    Private Sub TextBox_Pulse_Validated(sender As Object, e As EventArgs) Handles TextBox_Pulse.Validated

        ' Empty, non-numeric or zero text is reset to "1", and AmountPerPulse is set to match
        ' before the sub exits.
        If IsNothing(TextBox_Pulse.Text) OrElse TextBox_Pulse.Text = "" OrElse Not IsNumeric(TextBox_Pulse.Text) OrElse CDbl(TextBox_Pulse.Text) = 0 Then
            ' For example "abc" or "0" end here as 1, while "2.5" passes the check and sets
            ' AmountPerPulse to 2.5 below.
            TextBox_Pulse.Text = "1"
            AmountPerPulse = 1
            Exit Sub
        End If
        ' CDbl parses with the current culture, the same one IsNumeric accepted the text under.
        AmountPerPulse = CDbl(TextBox_Pulse.Text)
    End Sub

    Private Sub TextBox_Pulse_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Pulse.TextChanged

    End Sub

    Private Sub RadioButton_Pulse_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Pulse.CheckedChanged
        ' The designer checks Pulse while the form is built, before any axis is chosen: that sets no unit.
        If ComboBox_Axis.SelectedIndex < 0 Then Exit Sub
        ' The button being unchecked also raises this event; only the newly checked button writes
        ' a unit.
        If (RadioButton_Pulse.Checked = True) Then
            ' Mode_Ctl chooses "P" or an empty string. The axis handler shows either one as pulse,
            ' and both store Unittype 0.
            If (mdlCommon.Mode_Ctl = True) Then
                UnitStr(SelAxis) = "P"
            Else
                UnitStr(SelAxis) = ""
            End If
            Unittype(SelAxis) = 0
        End If
    End Sub

    ''' <summary>
    ''' Unit codes pair a letter with a number: P or empty 0, U 1, M 2, N 3, D 4. Unlike the pulse
    ''' handler, this one has no check for an unselected axis.
    ''' </summary>
    Private Sub RadioButton_Micro_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Micro.CheckedChanged
        If (RadioButton_Micro.Checked = True) Then
            UnitStr(SelAxis) = "U"
            Unittype(SelAxis) = 1
        End If
    End Sub


    Private Sub RadioButton_MIlli_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_MIlli.CheckedChanged
        If (RadioButton_MIlli.Checked = True) Then
            UnitStr(SelAxis) = "M"
            Unittype(SelAxis) = 2
        End If
    End Sub

    Private Sub RadioButton_Nano_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Nano.CheckedChanged
        If (RadioButton_Nano.Checked = True) Then
            UnitStr(SelAxis) = "N"
            Unittype(SelAxis) = 3
        End If
    End Sub

    Private Sub RadioButton_Dgree_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Dgree.CheckedChanged
        If (RadioButton_Dgree.Checked = True) Then
            UnitStr(SelAxis) = "D"
            Unittype(SelAxis) = 4
        End If
    End Sub

    ''' <summary>
    ''' Runs when Load sets the index and whenever the user picks another axis.
    ''' </summary>
    Private Sub ComboBox_Axis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Axis.SelectedIndexChanged
        ' Update SelAxis before checking any radio button, because each CheckedChanged handler
        ' writes UnitStr and Unittype at SelAxis. The unit is read from UnitStr, the name saved
        ' with the settings; any letter other than U, M, N or D is shown as pulse.
        SelAxis = ComboBox_Axis.SelectedIndex
        If (UnitStr(SelAxis) = "U") Then
            RadioButton_Micro.Checked = True
        ElseIf UnitStr(SelAxis) = "M" Then
            RadioButton_MIlli.Checked = True
        ElseIf (UnitStr(SelAxis) = "N") Then
            RadioButton_Nano.Checked = True
        ElseIf (UnitStr(SelAxis) = "D") Then
            RadioButton_Dgree.Checked = True
        Else
            RadioButton_Pulse.Checked = True
        End If
    End Sub
End Class
