Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMemorySw
    Inherits System.Windows.Forms.Form

    '===============================================================================
    '   Description : Acquisition of TORVORIO-02A setting parameters
    '
    '   Parameter   : SetupNumber1(R)        - Acquisition flag [CommType]
    '               : SetupNumber2(R)        - Acquisition flag [AxisT1 Direction_of_travel]
    '               : SetupNumber3(R)        - Acquisition flag [AxisT2 Direction_of_travel]
    '               : SetupNumber4(R)        - Acquisition flag [AxisT1 Input_logic_for_the_limit_sensor]
    '               : SetupNumber5(R)        - Acquisition flag [AxisT2 Input_logic_for_the_limit_sensor]
    '               : SetupNumber6(R)        - Acquisition flag [AxisT1 Input_logic_for_the_ORG_sensor]
    '               : SetupNumber7(R)        - Acquisition flag [AxisT2 Input_logic_for_the_ORG_sensor]
    '               : SetupNumber8(R)        - Acquisition flag [AxisT1 Input_logic_for_the_NEAR_sensor]
    '               : SetupNumber9(R)        - Acquisition flag [AxisT2 Input_logic_for_the_NEAR_sensor]
    '               : SetupNumber10(R)       - Acquisition flag [AxisT1 Method_of_return_to_origin]
    '               : SetupNumber11(R)       - Acquisition flag [AxisT2 Method_of_return_to_origin]
    '               : SetupNumber12(R)       - Acquisition flag [AxisT1 Division]
    '               : SetupNumber13(R)       - Acquisition flag [AxisT2 Division]
    '               : SetupNumber14(R)       - Acquisition flag [Communications_protocol]
    '               : SetupNumber15(R)       - Acquisition flag [AxisT1 ORG_speed_F]
    '               : SetupNumber16(R)       - Acquisition flag [AxisT1 ORG_speed_R]
    '               : SetupNumber17(R)       - Acquisition flag [AxisT1 ORG_speed_ORGP]
    '               : SetupNumber18(R)       - Acquisition flag [AxisT2 ORG_speed_F]
    '               : SetupNumber19(R)       - Acquisition flag [AxisT2 ORG_speed_R]
    '               : SetupNumber20(R)       - Acquisition flag [AxisT2 ORG_speed_ORGP]
    '   Return code : True - Normal end, False - Abnormal end
    '   Note        : Acquisition time : Maximum 800ms (depending on the PC performance)
    '===============================================================================
    Public Function GetSetupTORVORIO02A( _
                    ByVal SetupNumber1 As Boolean, _
                    ByVal SetupNumber2 As Boolean, _
                    ByVal SetupNumber3 As Boolean, _
                    ByVal SetupNumber4 As Boolean, _
                    ByVal SetupNumber5 As Boolean, _
                    ByVal SetupNumber6 As Boolean, _
                    ByVal SetupNumber7 As Boolean, _
                    ByVal SetupNumber8 As Boolean, _
                    ByVal SetupNumber9 As Boolean, _
                    ByVal SetupNumber10 As Boolean, _
                    ByVal SetupNumber11 As Boolean, _
                    ByVal SetupNumber12 As Boolean, _
                    ByVal SetupNumber13 As Boolean, _
                    ByVal SetupNumber14 As Boolean, _
                    ByVal SetupNumber15 As Boolean, _
                    ByVal SetupNumber16 As Boolean, _
                    ByVal SetupNumber17 As Boolean, _
                    ByVal SetupNumber18 As Boolean, _
                    ByVal SetupNumber19 As Boolean, _
                    ByVal SetupNumber20 As Boolean _
                    ) As Boolean
        '1.Variable declaration
        Dim StrTemp As String = ""  '(R)Character string Work
        Dim ii As Short             '(R)Count
        ' Length and Point hold positions inside the ORG speed reply. Length is a zero-based start
        ' index for Substring, and Point is a one-based position from InStr or the reply length.
        Dim Length As Short         '(R)Analysising Text Starting Position Work
        Dim Point As Short          '(R)Analysising Text End Position Work
        Dim StNumber As Short = 1   '(R)Check process start subject number
        ' The result starts as True and is cleared only on the L99 path, which is reached when
        ' SGWrite or SGRead reports failure. An exception thrown while parsing a reply is handled
        ' by the Catch block below and still returns True.
        GetSetupTORVORIO02A = True
        '2.Acquisition of setting parameters
        Try
            ' StNumber holds the number of the setting being processed, so the Catch block knows
            ' from which row to blank the remaining values.
            StNumber = 1

            '[CommType]
            If SetupNumber1 = True Then

                '2.1.Send Command
                'Send command. (:insideinformation DEV)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter) = False Then GoTo L99

                '2.2.Time
                'Time for communication
                '(Depend on PC performance. Maximum 100ms)
                Threading.Thread.Sleep(100)

                '2.3.Response(main unit)
                'Receive response. ([TORVORIO-02A,<ver.>])
                StrTemp = ""
                ' The device name is requested twice. The text read here is cleared before the
                ' second read, so only the second reply decides the model.
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.1.Send Command
                'Send command. (:insideinformation DEV)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter) = False Then GoTo L99

                '2.2.Time
                'Time for communication
                '(Depend on PC performance. Maximum 100ms)
                Threading.Thread.Sleep(100)

                '2.3.Response(main unit)
                'Receive response. ([TORVORIO-02A,<ver.>])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                ' Mid is one-based and returns a shorter string instead of throwing when the reply
                ' has fewer than 12 characters. A reply matching neither model name leaves
                ' Setup_value_1, the model cell and DataGridViewCellChangeEventEnable as they
                ' were.
                If Mid(StrTemp, 1, 12) = "TORVORIO-02A" Then
                    Setup_value_1 = 0
                    DGVMem.Item(2, 0).Value = "A"
                    DataGridViewCellChangeEventEnable = False
                End If

                If Mid(StrTemp, 1, 12) = "TORVORIO-02B" Then
                    Setup_value_1 = 1
                    DGVMem.Item(2, 0).Value = "B"
                    DataGridViewCellChangeEventEnable = True
                End If

                ' Column widths are set only when SetupNumber1 is True; otherwise the grid keeps
                ' its current widths.
                DGVMem.Columns.Item(0).Width = 25
                DGVMem.Columns.Item(1).Width = 250
                DGVMem.Columns.Item(2).Width = 125

            End If

            '[AxisT1 Direction_of_travel]
            StNumber = 2
            ' From here on, each setting is queried only when System_type is 1. With System_type 0
            ' the row is greyed without any exchange with the controller, and any other value
            ' leaves the row untouched. The block above assigns Setup_value_1 and does not change
            ' System_type.
            If (SetupNumber2 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation DirS1)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Direction_of_travel, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                ' Unlike the device-name exchange, no pause precedes this read. An empty reply
                ' makes Substring(0, 1) throw, which jumps to the Catch block.
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Pulse, "1"=Direction)
                If StrTemp.Substring(0, 1) = "0" Then
                    ' Only the first character is checked. "0" gives 0 and POS, and any other
                    ' character, not just "1", gives 1 and NEG.
                    Setup_value_2 = 0
                    DGVMem.Item(2, 1).Value = "POS"
                Else
                    Setup_value_2 = 1
                    DGVMem.Item(2, 1).Value = "NEG"
                End If
                ' The row index passed is StNumber - 1, so setting 2 colours row 1, the same row
                ' as the DGVMem.Item(2, 1) cell written above.
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            ' Only the colour changes here; any value text already in the cell stays.
            If (SetupNumber2 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT2 Direction_of_travel]
            StNumber = 3
            If (SetupNumber3 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation DirS2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Direction_of_travel, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Pulse, "1"=Direction)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_3 = 0
                    DGVMem.Item(2, 2).Value = "POS"
                Else
                    Setup_value_3 = 1
                    DGVMem.Item(2, 2).Value = "NEG"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber3 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT1 Input_logic_for_the_limit_sensor]
            StNumber = 4
            If (SetupNumber4 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation LimitLS1)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Inputlogic_for_the_limit_sensor, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Normal Close, "1"=Normal Open)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_4 = 0
                    DGVMem.Item(2, 3).Value = "Normal Close"
                Else
                    Setup_value_4 = 1
                    DGVMem.Item(2, 3).Value = "Normal Open"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber4 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT2 Input_logic_for_the_limit_sensor]
            StNumber = 5
            If (SetupNumber5 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation LimitLS2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Inputlogic_for_the_limit_sensor, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99
                ' The raw reply is written first and then replaced by a label below. It stays
                ' visible only if the Substring call throws.
                DGVMem.Item(2, 4).Value = StrTemp

                '[2020_04_10_001] Add start -->
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_5 = 0
                    DGVMem.Item(2, 4).Value = "Normal Close"
                Else
                    Setup_value_5 = 1
                    DGVMem.Item(2, 4).Value = "Normal Open"
                End If
                '[2020_04_10_001] Add end -->

                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber5 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT1 Input_logic_for_the_ORG_sensor]
            StNumber = 6
            If (SetupNumber6 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation ORGLogic1)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Inputlogic_for_the_ORG_sensor, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Normal Close, "1"=Normal Open)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_6 = 0
                    DGVMem.Item(2, 5).Value = "Normal Close"
                Else
                    Setup_value_6 = 1
                    DGVMem.Item(2, 5).Value = "Normal Open"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber6 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT2 Input_logic_for_the_ORG_sensor]
            StNumber = 7
            If (SetupNumber7 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation ORGLogic2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Inputlogic_for_the_ORG_sensor, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Normal Close, "1"=Normal Open)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_7 = 0
                    DGVMem.Item(2, 6).Value = "Normal Close"
                Else
                    Setup_value_7 = 1
                    DGVMem.Item(2, 6).Value = "Normal Open"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber7 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT1 Input_logic_for_the_NEAR_sensor]
            StNumber = 8
            If (SetupNumber8 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation NearLogic1)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Inputlogic_for_the_NEAR_sensor, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Normal Close, "1"=Normal Open)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_8 = 0
                    DGVMem.Item(2, 7).Value = "Normal Close"
                Else
                    Setup_value_8 = 1
                    DGVMem.Item(2, 7).Value = "Normal Open"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber8 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT2 Input_logic_for_the_NEAR_sensor]
            StNumber = 9
            If (SetupNumber9 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation NearLogic2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Inputlogic_for_the_NEAR_sensor, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Normal Close, "1"=Normal Open)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_9 = 0
                    DGVMem.Item(2, 8).Value = "Normal Close"
                Else
                    Setup_value_9 = 1
                    DGVMem.Item(2, 8).Value = "Normal Open"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber9 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT1 Method_of_return_to_origin]
            StNumber = 10
            If (SetupNumber10 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation HomeMo1)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Method_of_return_to_origin, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 to 5])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Not return origin, "1"=MINI method "2"=CENTER method "3"=ORGS method "4"=NORM method "5"=MARK method)
                Select Case StrTemp.Substring(0, 1)
                    ' Substring returns a String but the Case values are numbers. With Option
                    ' Strict Off the character is converted to a number for the comparison. A
                    ' non-digit throws InvalidCastException into the Catch block. A digit from 6
                    ' to 9 matches no case, which leaves Setup_value_10 and the cell unchanged
                    ' while the row is still coloured as supported.
                    Case 0
                        Setup_value_10 = 0
                        DGVMem.Item(2, 9).Value = "Not return origin"
                    Case 1
                        Setup_value_10 = 1
                        DGVMem.Item(2, 9).Value = "MINI method"
                    Case 2
                        Setup_value_10 = 2
                        DGVMem.Item(2, 9).Value = "CENTER method"
                    Case 3
                        Setup_value_10 = 3
                        DGVMem.Item(2, 9).Value = "ORGS method"
                    Case 4
                        Setup_value_10 = 4
                        DGVMem.Item(2, 9).Value = "NORM method"
                    Case 5
                        Setup_value_10 = 5
                        DGVMem.Item(2, 9).Value = "MARK method"
                End Select
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber10 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT2 Method_of_return_to_origin]
            StNumber = 11
            If (SetupNumber11 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation HomeMo2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Method_of_return_to_origin, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([0 to 5])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = Not return origin, "1"=MINI method "2"=CENTER method "3"=ORGS method "4"=NORM method "5"=MARK method)
                Select Case StrTemp.Substring(0, 1)
                    ' The same comparison rules apply as in the axis T1 block above.
                    Case 0
                        Setup_value_11 = 0
                        DGVMem.Item(2, 10).Value = "Not return origin"
                    Case 1
                        Setup_value_11 = 1
                        DGVMem.Item(2, 10).Value = "MINI method"
                    Case 2
                        Setup_value_11 = 2
                        DGVMem.Item(2, 10).Value = "CENTER method"
                    Case 3
                        Setup_value_11 = 3
                        DGVMem.Item(2, 10).Value = "ORGS method"
                    Case 4
                        Setup_value_11 = 4
                        DGVMem.Item(2, 10).Value = "NORM method"
                    Case 5
                        Setup_value_11 = 5
                        DGVMem.Item(2, 10).Value = "MARK method"
                End Select
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber11 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT1 Division]
            StNumber = 12
            If (SetupNumber12 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation Division1)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Division, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([1 / 2])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("1" = 1/1ch, "2" = 1/2ch)
                If StrTemp.Substring(0, 1) = "1" Then
                    ' The stored value is not the reply itself: "1" becomes 0 (full step), and any
                    ' other first character becomes 1 (half step).
                    Setup_value_12 = 0
                    DGVMem.Item(2, 11).Value = "1(Full step)"
                Else
                    Setup_value_12 = 1
                    DGVMem.Item(2, 11).Value = "2(Half step)"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber12 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT2 Division]
            StNumber = 13
            If (SetupNumber13 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation Division2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Division, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([1 / 2])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("1" = 1/1ch, "2" = 1/2ch)
                If StrTemp.Substring(0, 1) = "1" Then
                    Setup_value_13 = 0
                    DGVMem.Item(2, 12).Value = "1(Full step)"
                Else
                    Setup_value_13 = 1
                    DGVMem.Item(2, 12).Value = "2(Half step)"
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber13 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[Communications_protocol]
            StNumber = 14
            If (SetupNumber14 = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation ComMode )
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_Communications_protocol, TORVORIO02A.AxisNumber2W.AxisTW) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W] not in manual(2020_04_09)

                '2.2.Response(main unit)
                'Receive response. ([0 / 1])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters. ("0" = SUB, "1"=MAIN)
                If StrTemp.Substring(0, 1) = "0" Then
                    Setup_value_14 = 0
                    DGVMem.Item(2, 13).Value = "SUB(No response)"     '[No response] add
                Else
                    Setup_value_14 = 1
                    DGVMem.Item(2, 13).Value = "MAIN(Response)"       '(Response) add
                End If
                ChangeCellColorOnDataGridView(StNumber - 1, True)
            End If
            If (SetupNumber14 = True) And (System_type = 0) Then ChangeCellColorOnDataGridView(StNumber - 1, False)

            '[AxisT1 ORG_speed]
            StNumber = 15
            ' One ORGS command returns all three speeds of an axis. If any of SetupNumber15 to 17
            ' is True, all three are read, and rows 14 to 16 are filled and coloured together.
            If ((SetupNumber15 Or SetupNumber16 Or SetupNumber17) = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation ORGS1 )
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_ORG_speed, TORVORIO02A.AxisNumber2W.AxisT1) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([F**R**ORGP**])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters.(F***R**ORGP**)
                '[AxisT1]
                Length = 1                                          'Analysising Text Starting Position
                ' InStr is one-based and finds the first match, so Point is the position of the
                ' first "F". If there is no "F", Point is 0, the length passed to Substring turns
                ' negative, and the exception goes to the Catch block. Worked example: in an
                ' 11-character reply with "F" at position 4 and "R" at position 7, the three
                ' values are characters 2-3, 5-6 and 8-9. The first character and the last two are
                ' skipped.
                Point = InStr(StrTemp, "F")                         'Analysising Text End Position
                DGVMem.Item(2, 14).Value = StrTemp.Substring(Length, Point - Length - 1)
                ' The cell gets the substring as text, while Setup_value_15 gets it through CInt,
                ' which throws for non-numeric text.
                Setup_value_15 = CInt(StrTemp.Substring(Length, Point - Length - 1))
                ' Point, as the one-based position of "F", equals the zero-based index of the
                ' character after it, so the next field starts right after "F".
                Length = Point                                      'Analysising Text Starting Position
                Point = InStr(StrTemp, "R")                         'Analysising Text End Position
                DGVMem.Item(2, 15).Value = StrTemp.Substring(Length, Point - Length - 1)
                Setup_value_16 = CInt(StrTemp.Substring(Length, Point - Length - 1))
                Length = Point                                      'Analysising Text Starting Position
                ' The last field ends two characters before the end of the reply, hence the -2
                ' below instead of -1.
                Point = StrTemp.Length                              'Analysising Text End Position
                DGVMem.Item(2, 16).Value = StrTemp.Substring(Length, Point - Length - 2)
                Setup_value_17 = CInt(StrTemp.Substring(Length, Point - Length - 2))
                ' For StNumber 15 these are rows 14, 15 and 16.
                ChangeCellColorOnDataGridView(StNumber - 1, True)
                ChangeCellColorOnDataGridView(StNumber, True)
                ChangeCellColorOnDataGridView(StNumber + 1, True)
            End If
            If ((SetupNumber15 Or SetupNumber16 Or SetupNumber17) = True) And (System_type = 0) Then
                ChangeCellColorOnDataGridView(StNumber - 1, False)
                ChangeCellColorOnDataGridView(StNumber, False)
                ChangeCellColorOnDataGridView(StNumber + 1, False)
            End If

            '[AxisT2 ORG_speed]
            StNumber = 18
            If ((SetupNumber18 Or SetupNumber19 Or SetupNumber20) = True) And (System_type = 1) Then
                '2.1.Send Command
                'Send command. (:insideinformation ORGS2)
                If SGWrite(SGobj.insideinformation(TORVORIO02A.xInsideInformation2.TORVORIO02A_ORG_speed, TORVORIO02A.AxisNumber2W.AxisT2) & Comm_Delimiter) = False Then GoTo L99       '[2020_04_10_001] add [AxisNumber2W]

                '2.2.Response(main unit)
                'Receive response. ([F**R**ORGP**])
                StrTemp = ""
                If SGRead(StrTemp, 0, False) = False Then GoTo L99

                '2.3.Store Parameters
                'Store parameters.(F***R**ORGP**)
                '[AxisT2]
                Length = 1                                          'Analysising Text Starting Position
                ' The layout and positions are the same as for the axis T1 speeds; here the values
                ' go to rows 17 to 19.
                Point = InStr(StrTemp, "F")                         'Analysising Text End Position
                DGVMem.Item(2, 17).Value = StrTemp.Substring(Length, Point - Length - 1)
                Setup_value_18 = CInt(StrTemp.Substring(Length, Point - Length - 1))
                Length = Point                                      'Analysising Text Starting Position
                Point = InStr(StrTemp, "R")                         'Analysising Text End Position
                DGVMem.Item(2, 18).Value = StrTemp.Substring(Length, Point - Length - 1)
                Setup_value_19 = CInt(StrTemp.Substring(Length, Point - Length - 1))
                Length = Point                                      'Analysising Text Starting Position
                Point = StrTemp.Length                              'Analysising Text End Position
                DGVMem.Item(2, 19).Value = StrTemp.Substring(Length, Point - Length - 2)
                Setup_value_20 = CInt(StrTemp.Substring(Length, Point - Length - 2))
                ChangeCellColorOnDataGridView(StNumber - 1, True)
                ChangeCellColorOnDataGridView(StNumber, True)
                ChangeCellColorOnDataGridView(StNumber + 1, True)
            End If
            If ((SetupNumber18 Or SetupNumber19 Or SetupNumber20) = True) And (System_type = 0) Then
                ChangeCellColorOnDataGridView(StNumber - 1, False)
                ChangeCellColorOnDataGridView(StNumber, False)
                ChangeCellColorOnDataGridView(StNumber + 1, False)
            End If

        Catch
            ' Any exception inside the Try block lands here. Column 2 is set to " -" from row
            ' StNumber through row 19, so the settings not yet read are blanked even when their
            ' flags were False. Only row StNumber - 1 is recoloured.
            For ii = StNumber To 19
                DGVMem.Item(2, ii).Value = " -"
                ChangeCellColorOnDataGridView(StNumber - 1, False)
            Next ii
        Finally
        End Try

        ' This is reached after normal completion and after the Catch block. The GoTo L99 paths
        ' jump past this call and Exit Function.
        SetLabelTORVORIO02A()                                            '[torvorio02ademo_Ver200]
        Exit Function

        '[Error process]
L99:
        For ii = StNumber To 19 'The number of required value update part
        Next ii
        '3.Return code
        Act_Flg = False
        ' Act_Flg is cleared and False is returned only after a failed SGWrite or SGRead. Values
        ' read before the failure stay in the grid and in the Setup_value fields.
        GetSetupTORVORIO02A = False
    End Function
End Class
