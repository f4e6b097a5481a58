' Lets the user view and edit the unit settings of each axis, held in shared arrays indexed by the
' selected axis: a letter code in UnitStr with a matching number in Unittype, an ESP-mode code in
' UnitType_ESP_Mode, a GC-mode code in UnitType_GC_Mode, and the travel per pulse in
' AmountPerPulse. Load sets the captions and then shows the current axis. Choosing another axis
' shows that axis's stored codes, and each radio button or the NumericUpDown writes back to the
' arrays for SelAxis as soon as it changes. IsFrmLoaded keeps the Pulse and GC millimetre handlers
' quiet while Load restores the display, so showing a value does not reset stored codes. The
' button turns AmountPerPulse into the pulses-per-unit factor Coeff and closes the form.
Imports System.Windows.Forms

Public Class FrmUnit
    ''' <summary>
    ''' Index of the axis whose entries in UnitStr, Unittype, UnitType_ESP_Mode and UnitType_GC_Mode
    ''' the handlers read and write; it starts at 0, so the form opens on the first axis.
    ''' </summary>
    Dim SelAxis As Integer = 0
    ''' <summary>
    ''' False until Load has finished restoring the display; while False, the Pulse and GC
    ''' millimetre handlers return without writing, so checking those buttons only to show a stored
    ''' value cannot change it.
    ''' </summary>
    Dim IsFrmLoaded As Boolean = False

    Private Sub FrmUnit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ' True selects the Japanese texts and anything else the English ones; this block only sets
        ' texts and list items, and no stored setting is touched.
        If (Language = True) Then
            Me.Text = "単位"
            Label3.Text = "軸 :"
            Label1.Text = "単位：[パルス/マイクロメーター/ミリメーター/ナノメーター/度/インチ/ミリインチ/マイクロインチ" & Microsoft.VisualBasic.vbCrLf & "          /グラジアン/ラジアン/ミリラジアン/マイクロラジアン]"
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
            RadioButton_Inch.Text = "インチ[inch]"
            RadioButton_MInch.Text = "ミリインチ[minch]"
            RadioButton_UInch.Text = "マイクロインチ[μinch]"
            RadioButton_Gradian.Text = "グラジアン[grad]"
            RadioButton_Radian.Text = "ラジアン[rad]"
            RadioButton_MRad.Text = "ミリラジアン[mrad]"
            RadioButton_URad.Text = "マイクロラジアン[μrad]"
            Label6.Text = "ステージ 単位"
            Label9.Text = "単位：[ミリメーター/インチ/S ミリメーター/S インチ]"
            RadioButton_GC_MILLI.Text = "ミリ[mm]"
            RadioButton_GC_INCH.Text = "インチ[inch]"
            RadioButton_GC_S_MILLI.Text = "ミリ[mm](S)"
            RadioButton_GC_S_INCH.Text = "インチ[inch](S)"
            Label2.Text = "本体のメモリスイッチの設定に合わせて下さい"
        Else
            Label3.Text = "Axis :"
            Label1.Text = "Unit :  [Pulse/Micrometer/Millimeter/Nanometer/Degree/inch/milliinchi/microinch" & Microsoft.VisualBasic.vbCrLf & "          /gradian/radian/milliradian/microradian]"
            ComboBox1.Items.Insert(0, "pulse")
            ComboBox1.Items.Insert(1, "micrometer[μm]")
            ComboBox1.Items.Insert(2, "Degree[°]")
            ComboBox1.Items.Insert(3, "millimeter[mm]")
            ComboBox1.Items.Insert(4, "Nanometer[nm]")
            RadioButton_Pulse.Text = "Pulse"
            RadioButton_Micro.Text = "micrometer[μm]"
            RadioButton_MIlli.Text = "millimeter[mm]"
            RadioButton_Nano.Text = "Nanometer[nm]"
            RadioButton_Dgree.Text = "Degree[°]"
            RadioButton_Inch.Text = "Inch[inch]"
            RadioButton_MInch.Text = "milliinch[minch]"
            RadioButton_UInch.Text = "microinch[μinch]"
            RadioButton_Gradian.Text = "gradian[grad]"
            RadioButton_Radian.Text = "radian[rad]"
            RadioButton_MRad.Text = "milliradian[mrad]"
            RadioButton_URad.Text = "microradian[μrad]"
            Label9.Text = "単位：[millimeter/inch/S millimeter/S inch]"
            RadioButton_GC_MILLI.Text = "millimeter[mm]"
            RadioButton_GC_INCH.Text = "inch[inch]"
            RadioButton_GC_S_MILLI.Text = "millimeter[mm](S)"
            RadioButton_GC_S_INCH.Text = "inch[inch](S)"
            Dim Label9_String() As String = {"Pulse", "nm", "um", "mm", "°", "Pulse(S)", "nm(S)", "um(S)", "mm(S)", "°(S)", "inch", "m-inch", "u-inch", "grad", "rad", "mrad", "urad", "inch(S)", "m-inch(S)", "u-inch(S)", "grad(S)", "rad(S)", "mrad(S)", "urad(S)"}
            Label2.Text = "Please match the setting of the MemorySwitch of the OBDETO-203-M2."
        End If

        ' Shows the stored travel per pulse; an edited value is written back only by the box's
        ' Validated handler.
        TextBox_Pulse.Text = AmountPerPulse
        ' A change of selection here raises ComboBox_Axis_SelectedIndexChanged, which runs while
        ' IsFrmLoaded is still False.
        ComboBox_Axis.SelectedIndex = SelAxis
        ' Load picks the button from the letter code, while the axis handler uses the numeric
        ' code; the unit handlers set both together. Any letter not listed, "P" included, shows
        ' Pulse, and because IsFrmLoaded is False the Pulse handler leaves the ESP-mode code
        ' intact for the next line to read.
        If UnitStr(SelAxis) = "M" Then
            RadioButton_MIlli.Checked = True
        ElseIf UnitStr(SelAxis) = "U" Then
            RadioButton_Micro.Checked = True
        ElseIf UnitStr(SelAxis) = "N" Then
            RadioButton_Nano.Checked = True
        ElseIf UnitStr(SelAxis) = "D" Then
            RadioButton_Dgree.Checked = True
        ElseIf UnitStr(SelAxis) = "I" Then
            RadioButton_Inch.Checked = True
        ElseIf UnitStr(SelAxis) = "J" Then
            RadioButton_MInch.Checked = True
        ElseIf UnitStr(SelAxis) = "K" Then
            RadioButton_UInch.Checked = True
        ElseIf UnitStr(SelAxis) = "G" Then
            RadioButton_Gradian.Checked = True
        ElseIf UnitStr(SelAxis) = "R" Then
            RadioButton_Radian.Checked = True
        ElseIf UnitStr(SelAxis) = "T" Then
            RadioButton_MRad.Checked = True
        ElseIf UnitStr(SelAxis) = "V" Then
            RadioButton_URad.Checked = True
        Else
            RadioButton_Pulse.Checked = True
        End If
        NumericUpDown1.Value = UnitType_ESP_Mode(SelAxis)
        ' Codes 0 to 3 map to the four buttons; any other value shows millimetres, and the gated
        ' millimetre handler leaves the stored value unchanged during Load.
        If UnitType_GC_Mode(SelAxis) = 0 Then
            RadioButton_GC_MILLI.Checked = True
        ElseIf UnitType_GC_Mode(SelAxis) = 1 Then
            RadioButton_GC_INCH.Checked = True
        ElseIf UnitType_GC_Mode(SelAxis) = 2 Then
            RadioButton_GC_S_MILLI.Checked = True
        ElseIf UnitType_GC_Mode(SelAxis) = 3 Then
            RadioButton_GC_S_INCH.Checked = True
        Else
            RadioButton_GC_MILLI.Checked = True
        End If

        ' From here on, checking Pulse or the GC millimetre button writes to the arrays.
        IsFrmLoaded = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' AmountPerPulse is the travel per pulse, so Coeff is pulses per unit: 0.5 per pulse gives
        ' 2. The 1.0 literal forces floating-point division; the box refuses zero.
        Coeff = 1.0 / AmountPerPulse
        Me.Close()
    End Sub

    Private Sub FrmUnit_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub TextBox_Pulse_Validated(sender As Object, e As EventArgs) Handles TextBox_Pulse.Validated

        ' Empty, non-numeric or zero text is reset to "1", and AmountPerPulse is set to match.
        If ((True = (TextBox_Pulse.Text Is Nothing)) OrElse ("" = TextBox_Pulse.Text) OrElse (True <> IsNumeric(TextBox_Pulse.Text)) OrElse (CDbl(TextBox_Pulse.Text) = 0)) Then
            TextBox_Pulse.Text = "1"
            AmountPerPulse = 1
        Else
            ' The text string is converted implicitly on assignment.
            AmountPerPulse = TextBox_Pulse.Text
        End If

    End Sub

    Private Sub TextBox_Pulse_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Pulse.TextChanged

    End Sub

    Private Sub RadioButton_Pulse_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Pulse.CheckedChanged
        If IsFrmLoaded = False Then Exit Sub
        If RadioButton_Pulse.Checked = True Then
            ' UnitStr becomes "P" only when Mode_Ctl is one of these four modes; the numeric code
            ' and the ESP-mode code are reset to 0 in every case.
            If Mode_Ctl = ModeType.MODE_SHOT Then
                UnitStr(SelAxis) = "P"
            ElseIf Mode_Ctl = ModeType.MODE_HIT Then
                UnitStr(SelAxis) = "P"
            ElseIf Mode_Ctl = ModeType.MODE_ESP Then
                UnitStr(SelAxis) = "P"
            ElseIf Mode_Ctl = ModeType.MODE_GCODE Then
                UnitStr(SelAxis) = "P"
            End If
            Unittype(SelAxis) = 0
            ' Choosing Pulse also clears the ESP-mode code of the axis, which is why Load and the
            ' axis handler stop this handler from running when they only display Pulse.
            UnitType_ESP_Mode(SelAxis) = 0
        End If
    End Sub

    Private Sub RadioButton_Micro_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Micro.CheckedChanged
        ' CheckedChanged fires for the button being cleared and for the one being set; the Checked
        ' test lets only the newly set one write. Unlike Pulse, this and the other unit handlers
        ' are not gated, so during Load and axis changes they write back the letter and number of
        ' the unit just shown.
        If RadioButton_Micro.Checked = True Then
            UnitStr(SelAxis) = "U"
            Unittype(SelAxis) = 1
        End If
    End Sub

    ''' <summary>
    ''' Letter and number pairs run P/0, U/1, M/2, N/3, D/4, I/5, J/6, K/7, G/8, R/9, T/10, V/11;
    ''' Load decodes the letters and the axis handler the numbers, so a new unit needs a handler
    ''' plus both decoders.
    ''' </summary>
    Private Sub RadioButton_MIlli_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_MIlli.CheckedChanged
        If RadioButton_MIlli.Checked = True Then
            UnitStr(SelAxis) = "M"
            Unittype(SelAxis) = 2
        End If
    End Sub

    Private Sub RadioButton_Nano_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Nano.CheckedChanged
        If RadioButton_Nano.Checked = True Then
            UnitStr(SelAxis) = "N"
            Unittype(SelAxis) = 3
        End If
    End Sub

    Private Sub RadioButton_Dgree_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Dgree.CheckedChanged
        If RadioButton_Dgree.Checked = True Then
            UnitStr(SelAxis) = "D"
            Unittype(SelAxis) = 4
        End If
    End Sub

    Private Sub RadioButton_Inch_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Inch.CheckedChanged
        If RadioButton_Inch.Checked = True Then
            UnitStr(SelAxis) = "I"
            Unittype(SelAxis) = 5
        End If
    End Sub

    Private Sub RadioButton_MInch_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_MInch.CheckedChanged
        If RadioButton_MInch.Checked = True Then
            UnitStr(SelAxis) = "J"
            Unittype(SelAxis) = 6
        End If
    End Sub

    Private Sub RadioButton_UInch_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_UInch.CheckedChanged
        If RadioButton_UInch.Checked = True Then
            UnitStr(SelAxis) = "K"
            Unittype(SelAxis) = 7
        End If
    End Sub

    Private Sub RadioButton_Gradian_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Gradian.CheckedChanged
        If RadioButton_Gradian.Checked = True Then
            UnitStr(SelAxis) = "G"
            Unittype(SelAxis) = 8
        End If
    End Sub

    Private Sub RadioButton_Radian_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Radian.CheckedChanged
        If RadioButton_Radian.Checked = True Then
            UnitStr(SelAxis) = "R"
            Unittype(SelAxis) = 9
        End If
    End Sub

    Private Sub RadioButton_MRad_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_MRad.CheckedChanged
        If RadioButton_MRad.Checked = True Then
            UnitStr(SelAxis) = "T"
            Unittype(SelAxis) = 10
        End If
    End Sub

    ''' <summary>
    ''' Highest numeric code; the axis handler shows anything outside 1 to 11 as Pulse.
    ''' </summary>
    Private Sub RadioButton_URad_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_URad.CheckedChanged
        If RadioButton_URad.Checked = True Then
            UnitStr(SelAxis) = "V"
            Unittype(SelAxis) = 11
        End If
    End Sub

    Private Sub ComboBox_Axis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Axis.SelectedIndexChanged
        ' SelAxis must change before any button is checked, because the unit and GC handlers write
        ' to SelAxis; checking first would copy the new axis's settings onto the previous one.
        SelAxis = ComboBox_Axis.SelectedIndex
        ' The button is chosen from the numeric code; its handler then writes the matching letter
        ' back to the same axis.
        If Unittype(SelAxis) = 1 Then
            RadioButton_Micro.Checked = True
        ElseIf Unittype(SelAxis) = 2 Then
            RadioButton_MIlli.Checked = True
        ElseIf Unittype(SelAxis) = 3 Then
            RadioButton_Nano.Checked = True
        ElseIf Unittype(SelAxis) = 4 Then
            RadioButton_Dgree.Checked = True
        ElseIf Unittype(SelAxis) = 5 Then
            RadioButton_Inch.Checked = True
        ElseIf Unittype(SelAxis) = 6 Then
            RadioButton_MInch.Checked = True
        ElseIf Unittype(SelAxis) = 7 Then
            RadioButton_UInch.Checked = True
        ElseIf Unittype(SelAxis) = 8 Then
            RadioButton_Gradian.Checked = True
        ElseIf Unittype(SelAxis) = 9 Then
            RadioButton_Radian.Checked = True
        ElseIf Unittype(SelAxis) = 10 Then
            RadioButton_MRad.Checked = True
        ElseIf Unittype(SelAxis) = 11 Then
            RadioButton_URad.Checked = True
        Else
            ' Any code outside 1 to 11 shows as Pulse. The Pulse handler is skipped here so the
            ' stored ESP-mode code of the shown axis is kept.
            Dim WasLoaded As Boolean = IsFrmLoaded
            IsFrmLoaded = False
            RadioButton_Pulse.Checked = True
            IsFrmLoaded = WasLoaded
        End If
        ' Assigning a different value raises NumericUpDown1_ValueChanged, which stores the same
        ' code back and updates Label4.
        NumericUpDown1.Value = UnitType_ESP_Mode(SelAxis)
        ' Twenty-four names indexed by ESP-mode code, 0 to 23: code 3 reads "mm" and code 8 reads
        ' "mm(S)". The (S) names sit five places after the base names 0 to 4 and seven places
        ' after 10 to 16. This numbering differs from Unittype, where 1 means micrometres.
        Dim Label9_String() As String = {"Pulse", "nm", "um", "mm", "°", "Pulse(S)", "nm(S)", "um(S)", "mm(S)", "°(S)", "inch", "m-inch", "u-inch", "grad", "rad", "mrad", "urad", "inch(S)", "m-inch(S)", "u-inch(S)", "grad(S)", "rad(S)", "mrad(S)", "urad(S)"}
        Label4.Text = Label9_String(UnitType_ESP_Mode(SelAxis))
        ' Here IsFrmLoaded can be True, so if the millimetre button was not already checked, an
        ' out-of-range code shown as millimetres is overwritten with 0.
        If UnitType_GC_Mode(SelAxis) = 0 Then
            RadioButton_GC_MILLI.Checked = True
        ElseIf UnitType_GC_Mode(SelAxis) = 1 Then
            RadioButton_GC_INCH.Checked = True
        ElseIf UnitType_GC_Mode(SelAxis) = 2 Then
            RadioButton_GC_S_MILLI.Checked = True
        ElseIf UnitType_GC_Mode(SelAxis) = 3 Then
            RadioButton_GC_S_INCH.Checked = True
        Else
            RadioButton_GC_MILLI.Checked = True
        End If

    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        ' Re-reading SelAxis from the combo box ties the stored code to the axis currently shown.
        SelAxis = ComboBox_Axis.SelectedIndex
        ' The decimal Value is converted implicitly on assignment, and Label4 is refreshed from
        ' the same name table the axis handler uses.
        UnitType_ESP_Mode(SelAxis) = NumericUpDown1.Value
        Dim Label9_String() As String = {"Pulse", "nm", "um", "mm", "°", "Pulse(S)", "nm(S)", "um(S)", "mm(S)", "°(S)", "inch", "m-inch", "u-inch", "grad", "rad", "mrad", "urad", "inch(S)", "m-inch(S)", "u-inch(S)", "grad(S)", "rad(S)", "mrad(S)", "urad(S)"}
        Label4.Text = Label9_String(UnitType_ESP_Mode(SelAxis))
    End Sub

    Private Sub RadioButton_GC_MILLI_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_GC_MILLI.CheckedChanged
        ' Gated like the Pulse handler; the other three GC handlers are not, so during Load they
        ' write back the code they were shown from.
        If IsFrmLoaded = False Then Exit Sub
        If RadioButton_GC_MILLI.Checked = True Then
            UnitType_GC_Mode(SelAxis) = 0
        End If
    End Sub

    Private Sub RadioButton_GC_INCH_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_GC_INCH.CheckedChanged
        If RadioButton_GC_INCH.Checked = True Then
            UnitType_GC_Mode(SelAxis) = 1
        End If
    End Sub

    Private Sub RadioButton_GC_S_MILLI_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_GC_S_MILLI.CheckedChanged
        If RadioButton_GC_S_MILLI.Checked = True Then
            UnitType_GC_Mode(SelAxis) = 2
        End If
    End Sub

    Private Sub RadioButton_GC_S_INCH_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_GC_S_INCH.CheckedChanged
        If RadioButton_GC_S_INCH.Checked = True Then
            UnitType_GC_Mode(SelAxis) = 3
        End If
    End Sub

End Class
