''' <summary>
''' Lets the user pick a machine model and then launches the matching program from the application's
''' own folder. On load it reads the first command-line argument for a /JP flag, which switches to
''' Japanese captions, and a /MID= value, which preselects a model. Set_Data must fill the
''' OptionMark and PictureMark arrays before anything indexes them. Clicking a radio button updates
''' MachinID and Para(1) and toggles pictures. ButtonNext then reads both to choose an executable
''' and passes the same flags on to it.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' True when /JP was found in the first argument; chooses Japanese captions and error text.
    ''' </summary>
    Dim Language As Boolean
    ''' <summary>
    ''' One more than the array index of the selected radio button, e.g. 23 selects index 22.
    ''' </summary>
    Dim MachinID As Integer
    ''' <summary>
    ''' Arguments forwarded to the launched program: Para(0) is " /JP" with its leading space, or
    ''' empty; Para(1) is "/MID=" followed by MachinID.
    ''' </summary>
    Dim Para(1) As String

    ''' <summary>
    ''' Slot n holds the designer control named _OptionMark_n. Slots with no such control keep a new
    ''' RadioButton that is never added to the form.
    ''' </summary>
    Dim OptionMark(50) As RadioButton
    Dim PictureMark(50) As PictureBox

    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim TmpStr As String = ""
        Try
            Dim args As String() = System.Environment.GetCommandLineArgs()

            ' Only the first argument is examined, after uppercasing, so /JP and /MID= must share
            ' that one argument but may be in any letter case.
            If args.Length > 1 Then TmpStr = UCase(args(1))
            If InStr(TmpStr, "/JP") Then
                Language = True
                Para(0) = " /JP"
            Else
                Language = False
                Para(0) = ""
            End If

            If Language = True Then
                Me.Text = "機種選択"
                GroupBox1.Text = "機種"
                ButtonEnd.Text = "終了"
                ButtonNext.Text = "選択"
                MnuVersion.Text = "バージョン情報"
            End If

            ' Must run before the array lookups below, which would otherwise find empty slots.
            Call Set_Data()

            ' InStr is 1-based and gives 0 when the text is absent. E.g. "/JP/MID=35" gives point
            ' 4, so Mid starts at position 9 and reads "35".
            Dim point As Short = CType(InStr(TmpStr, "/MID="), Short)
            Dim MidStr As String

            If point = 0 Then
                MidStr = "23"
            Else
                MidStr = Mid(TmpStr, point + 5, 2)

            End If
            ' A missing or non-numeric value falls back to model 23, i.e. index 22. Only two
            ' characters are read, so IDs above 99 cannot be given.
            If Not IsNumeric(MidStr) Then
                MidStr = "23"
            End If

            MachinID = CType(Val(MidStr), Integer)

            Para(1) = "/MID=" & MachinID

            ' Model 40 shows PictureMark(31) instead of its own slot, matching the click handler.
            ' An ID of 0 would index slot -1; that exception is caught and leaves the form as set
            ' so far.
            If MachinID = 40 Then PictureMark(31).Visible = True Else PictureMark(MachinID - 1).Visible = True
            OptionMark(MachinID - 1).Checked = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Every slot from 0 to 50 first gets a new control, so no index is Nothing. The designer
    ''' controls then overwrite the slots that have them: pictures for indices 0 to 46, radio
    ''' buttons only for the listed indices.
    ''' </summary>
    Private Sub Set_Data()
        Dim I As Integer

        For I = 0 To 50
            OptionMark(I) = New RadioButton
            PictureMark(I) = New PictureBox
        Next

        OptionMark(46) = Me._OptionMark_46
        OptionMark(45) = Me._OptionMark_45
        OptionMark(44) = Me._OptionMark_44
        OptionMark(43) = Me._OptionMark_43
        OptionMark(42) = Me._OptionMark_42
        OptionMark(41) = Me._OptionMark_41
        OptionMark(40) = Me._OptionMark_40
        OptionMark(39) = Me._OptionMark_39
        OptionMark(38) = Me._OptionMark_38
        OptionMark(37) = Me._OptionMark_37
        OptionMark(36) = Me._OptionMark_36
        OptionMark(35) = Me._OptionMark_35
        OptionMark(34) = Me._OptionMark_34
        OptionMark(33) = Me._OptionMark_33
        OptionMark(32) = Me._OptionMark_32
        OptionMark(31) = Me._OptionMark_31
        OptionMark(30) = Me._OptionMark_30
        OptionMark(29) = Me._OptionMark_29
        OptionMark(28) = Me._OptionMark_28
        OptionMark(27) = Me._OptionMark_27
        OptionMark(23) = Me._OptionMark_23
        OptionMark(22) = Me._OptionMark_22
        OptionMark(20) = Me._OptionMark_20
        OptionMark(17) = Me._OptionMark_17
        OptionMark(16) = Me._OptionMark_16
        OptionMark(14) = Me._OptionMark_14
        OptionMark(8) = Me._OptionMark_8
        OptionMark(7) = Me._OptionMark_7
        '
        PictureMark(46) = Me._PictureMark_46
        PictureMark(45) = Me._PictureMark_45
        PictureMark(44) = Me._PictureMark_44
        PictureMark(43) = Me._PictureMark_43
        PictureMark(42) = Me._PictureMark_42
        PictureMark(41) = Me._PictureMark_41
        PictureMark(40) = Me._PictureMark_40
        PictureMark(39) = Me._PictureMark_39
        PictureMark(38) = Me._PictureMark_38
        PictureMark(37) = Me._PictureMark_37
        PictureMark(36) = Me._PictureMark_36
        PictureMark(35) = Me._PictureMark_35
        PictureMark(34) = Me._PictureMark_34
        PictureMark(33) = Me._PictureMark_33
        PictureMark(32) = Me._PictureMark_32
        PictureMark(31) = Me._PictureMark_31
        PictureMark(30) = Me._PictureMark_30
        PictureMark(29) = Me._PictureMark_29
        PictureMark(28) = Me._PictureMark_28
        PictureMark(27) = Me._PictureMark_27
        PictureMark(26) = Me._PictureMark_26
        PictureMark(25) = Me._PictureMark_25
        PictureMark(24) = Me._PictureMark_24
        PictureMark(23) = Me._PictureMark_23
        PictureMark(22) = Me._PictureMark_22
        PictureMark(21) = Me._PictureMark_21
        PictureMark(20) = Me._PictureMark_20
        PictureMark(19) = Me._PictureMark_19
        PictureMark(18) = Me._PictureMark_18
        PictureMark(17) = Me._PictureMark_17
        PictureMark(16) = Me._PictureMark_16
        PictureMark(15) = Me._PictureMark_15
        PictureMark(14) = Me._PictureMark_14
        PictureMark(13) = Me._PictureMark_13
        PictureMark(12) = Me._PictureMark_12
        PictureMark(11) = Me._PictureMark_11
        PictureMark(10) = Me._PictureMark_10
        PictureMark(9) = Me._PictureMark_9
        PictureMark(8) = Me._PictureMark_8
        PictureMark(7) = Me._PictureMark_7
        PictureMark(6) = Me._PictureMark_6
        PictureMark(5) = Me._PictureMark_5
        PictureMark(4) = Me._PictureMark_4
        PictureMark(3) = Me._PictureMark_3
        PictureMark(2) = Me._PictureMark_2
        PictureMark(1) = Me._PictureMark_1
        PictureMark(0) = Me._PictureMark_0
        ' Placeholders get the handler too, but they are not on the form, so only designer radio
        ' buttons can raise it.
        For I = 0 To 50
            AddHandler OptionMark(I).Click, AddressOf Me._OptionMark_Click
        Next I
    End Sub
    Private Sub ButtonNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNext.Click
        Try
            ' MachinID is one more than the control number, e.g. 33 is _OptionMark_32 and 34
            ' is _OptionMark_33. Any ID not listed starts BelmeZo.exe.
            Dim Prg As String
            '
            If MachinID = 33 Or MachinID = 34 Then
                ' Models 33 and 34 share one program, as do 32 and 40.
                Prg = My.Application.Info.DirectoryPath & "\PGC04Sample.exe"
            ElseIf MachinID = 32 Or MachinID = 40 Then
                Prg = My.Application.Info.DirectoryPath & "\HITSample.exe"
            ElseIf MachinID = 35 Then
                Prg = My.Application.Info.DirectoryPath & "\EvriVio.exe"
            ElseIf MachinID = 36 Then
                Prg = My.Application.Info.DirectoryPath & "\ECC100Sample.exe"
            ElseIf MachinID = 38 Then
                Prg = My.Application.Info.DirectoryPath & "\GIP101Sample.exe"
            ElseIf MachinID = 39 Then
                Prg = My.Application.Info.DirectoryPath & "\FC-911Sample.exe"
            ElseIf MachinID = 43 Then
                Prg = My.Application.Info.DirectoryPath & "\RendaTor.exe"
            ElseIf MachinID = 44 Then
                Prg = My.Application.Info.DirectoryPath & "\OBDETO_Sample.exe"
            ElseIf MachinID = 45 Then
                Prg = My.Application.Info.DirectoryPath & "\BelmeZo.exe"
            ElseIf MachinID = 46 Then
                Prg = My.Application.Info.DirectoryPath & "\TORVORIO-02C_Sample.exe"
            ElseIf MachinID = 47 Then
                Prg = My.Application.Info.DirectoryPath & "\ElvaLor.exe"
            Else
                Prg = My.Application.Info.DirectoryPath & "\BelmeZo.exe"
            End If
            ' For /JP and model 35 this builds "  /JP /MID=35"; without /JP it builds "  /MID=35".
            Dim Param As String = " " & Para(0) & " " & Para(1)
            '
            Shell("""" & Prg & """" & Param, AppWinStyle.NormalFocus)
            ' Shell starts the program without waiting for it, so the selector closes at once.
            Me.Close()
        Catch ex As Exception
            ' Reached when Shell fails, e.g. the chosen executable is not in the application
            ' folder. The form closes in either case.
            If Language = True Then
                MessageBox.Show("ソフトウェアを起動できません!", "エラー", MessageBoxButtons.OK)
            Else
                MessageBox.Show("Can not start the application !", "Error", MessageBoxButtons.OK)
            End If
            Me.Close()

        End Try
    End Sub

    Private Sub ButtonEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows fixed version text for the bundled programs; only the heading line follows Language.
    ''' </summary>
    Private Sub MnuVersion_Click(sender As System.Object, e As System.EventArgs) Handles MnuVersion.Click
        Dim st As String
        If Language = True Then
            st = "    含まれるソフトウェア"
        Else
            st = "    Included software"
        End If
        MsgBox("BelmeZo Version 4.1.0" & vbCrLf & vbCrLf & _
               st & vbCrLf & _
               "        BelmeZo(Native) Version 2.0.0" & vbCrLf & _
               "        ECC100Sample Version 2.0.0" & vbCrLf & _
               "        GIP101Sample Version 1.0.0" & vbCrLf & _
               "        HITSample      Version 3.0.0" & vbCrLf & _
               "        EvriVio     Version 1.0.4" & vbCrLf & _
               "        PGC04Sample  Version 2.0.0" & vbCrLf & _
               "        RendaTor  Version 1.1.0" & vbCrLf & _
               "        OBDETO_Sample  Version 1.2.0" & vbCrLf & _
               "        ElvaLor  Version 1.0.0" & vbCrLf & _
               "        TORVORIO-02A_Sample  Version 1.0.3" & vbCrLf & _
               "        TORVORIO-02C_Sample  Version 1.0.2" & vbCrLf & _
               "        ValteFen Version 3.4.0", vbInformation)
    End Sub

    ''' <summary>
    ''' Handles clicks for every radio button. The index is taken from the sender's name, read
    ''' through late binding: "_OptionMark_32" splits into "", "OptionMark", "32", giving r 32 and
    ''' MachinID 33.
    ''' </summary>
    Private Sub _OptionMark_Click(sender As System.Object, e As System.EventArgs)
        Dim K As Short
        Dim r As Integer = CInt(CStr(sender.name).Split("_"c)(2))
        MachinID = r + 1
        Para(1) = "/MID=" & r + 1
        If MachinID <> 40 AndAlso MachinID <> 41 Then PictureMark(r).Visible = True
        ' Hides each picture whose radio button at the same index is unchecked. The range 0 to 46
        ' covers every designer picture; slots without a designer radio button hold an unchecked
        ' placeholder, so their pictures are hidden as well.
        For K = 0 To 46
            If OptionMark(K).Checked = False Then
                PictureMark(K).Visible = False
            End If
        Next
        ' These lines must follow the loop, which hides PictureMark(31) because radio button 31 is
        ' unchecked. With this order, model 40 (r 39) ends with PictureMark(31) shown.
        If MachinID = 40 Then PictureMark(31).Visible = True
        If MachinID = 41 Then PictureMark(40).Visible = True
    End Sub
End Class
