''' <summary>
''' Builds the text commands for a two-axis stage controller and reads back its device type and
''' acknowledgement mode. Most methods only build strings: they take an axis (1 or 2, or 0 for both
''' at once, written "W") plus parameters and return a command such as "D:1S100F1000R50" for the
''' caller to send. The settings builders (DR:, LSL:, OSL:, NSL:, S:, ORG:, ACK:) produce a command
''' only when GlobalVariables.System_type holds type B, and otherwise return "-1", which also marks
''' other rejected inputs. The constructor resets System_type, ACK_type and the grid flag in
''' GlobalVariables to type A defaults. SetTo_System_type_by_command and SetTo_Mode_ACK_by_command
''' then query the device through SGWrite and SGRead and overwrite those shared values, so they must
''' run before the type-B builders can return anything but "-1".
''' </summary>
Friend Class TORVORIO02A

    Const MaxAxis As Short = 2

    Enum Direction
        DirectionPOS = 0
        DirectionNEG = 1
    End Enum

    ''' <summary>
    ''' TORVORIO-02 Inside Information
    ''' </summary>
    Public Enum xInsideInformation
        ''' <summary>
        ''' These values select the query in InsideInformation; TORVORIO02A_SoftRevision shares the
        ''' value 1 with iVersion, so both yield "?:V".
        ''' </summary>
        iVersion = 1
        iPulse = 2
        iSpeed = 3
        iRelativity = 4
        iAbsolutely = 5
        iOutputValue = 6
        iSettingW = 7
        iSettingK = 8
        iSettingE = 9
        iMemSwich = 10
        xI_SLOWCurrentDriveRateStartandEndRate = 11
        TORVORIO02A_SoftRevision = 1
    End Enum

    ''' <summary>
    ''' These numbers are used by the SetTo methods to request device information; they coincide
    ''' numerically with xInsideInformation codes, for example Device_name 3 equals iSpeed and
    ''' Communications_protocol 10 equals iMemSwich.
    ''' </summary>
    Public Enum xInsideInformation2
        TORVORIO02A_Version = 1
        TORVORIO02A_Sub_Version = 2
        TORVORIO02A_Device_name = 3
        TORVORIO02A_Direction_of_travel = 4
        TORVORIO02A_Inputlogic_for_the_limit_sensor = 5
        TORVORIO02A_Inputlogic_for_the_ORG_sensor = 6
        TORVORIO02A_Inputlogic_for_the_NEAR_sensor = 7
        TORVORIO02A_Method_of_return_to_origin = 8
        TORVORIO02A_Division = 9
        TORVORIO02A_Communications_protocol = 10
        TORVORIO02A_Travel_speed = 11
        TORVORIO02A_ORG_speed = 12
    End Enum

    Public Enum MN2Range
        MN2R1 = 1
        MN2R2 = 2
    End Enum

    Public Enum MK2Range
        MK2R1 = 1
        Mk2R2 = 2
    End Enum

    Public Enum ProgramNo
        Number1 = 1
        Number2 = 2
    End Enum


    Public Enum Division_number
        Div1 = 0
        Div2 = 1
    End Enum
    Public Enum Division
        Full = 1
        Half = 2
        Division4 = 4
        Division5 = 5
        Division8 = 8
        Division10 = 10
        Division20 = 20
        Division40 = 40
        Division80 = 80
        division16 = 16
    End Enum

    Public Enum SensorLogic
        Normal_Close = 0
        Normal_Open = 1
    End Enum


    ''' <summary>
    ''' Each code maps one-to-one onto the digit MethodOfReturnToOrigine appends, 0 to 5.
    ''' </summary>
    Public Enum Method_of_return
        Not_return_origin = 0
        MINI_method = 1
        CENTER_method = 2
        ORGS_method = 3
        NORM_method = 4
        MARK_method = 5
    End Enum

    Public Enum AxisNumber2
        AxisTn1 = 1
        AxisTn2 = 2
    End Enum
    ''' <summary>
    ''' AxisTW = 0 is the both-axes selector: builders that test Axis = 0 emit the "W" form instead
    ''' of an axis digit.
    ''' </summary>
    Public Enum AxisNumber2W
        AxisT1 = 1
        AxisT2 = 2
        AxisTW = 0
    End Enum

    ''' <summary>
    ''' AxisCW = 0 is the value InsideInformation compares against to choose its "W" queries;
    ''' TORVORIO02A_Axis1 duplicates AxisC1.
    ''' </summary>
    Public Enum AxisNumber4W
        AxisC1 = 1
        AxisC2 = 2
        AxisC3 = 3
        AxisC4 = 4
        AxisCW = 0
        TORVORIO02A_Axis1 = 1
    End Enum

    Public Const System_type_A As Short = 0
    Public Const System_type_B As Short = 1

    ''' <summary>
    ''' ACK_type_0 and ACK_type_1 equal the members of ACK_T; ACKSet compares against ACK_T while
    ''' SetTo_Mode_ACK_by_command stores these constants in GlobalVariables.ACK_type.
    ''' </summary>
    Public Const ACK_type_0 As Short = 0
    Public Const ACK_type_1 As Short = 1

    Public Enum System_T
        Syestem_type_A = 0
        Syestem_type_B = 1
    End Enum
    Public Enum ACK_T
        ACK_type_0 = 0
        ACK_type_1 = 1
    End Enum

    Public Enum TORVORIO02AType
        TORVORIO02ATypeA = 0
        TORVORIO02ATypeB = 1
    End Enum

    ' Axis number constants.
    Public Const Ax1 As Short = 1
    Public Const Ax2 As Short = 2
    Public Const Ax3 As Short = 3
    Public Const Ax4 As Short = 4
    ''' <summary>
    ''' AxW = 0 matches the both-axes value tested by the builders.
    ''' </summary>
    Public Const AxW As Short = 0

    ' Direction constants.
    Public Const DirectionPOS As Short = 0
    Public Const DirectionNEG As Short = 1


    ' Sensor logic.
    Public Const Normal_Close As Short = 0
    Public Const Normal_Open As Short = 1


    ' Return origin method.
    Public Const Not_return_origin As Short = 0
    Public Const MINI_method As Short = 1
    Public Const CENTER_method As Short = 2
    Public Const ORGS_method As Short = 3
    Public Const NORM_method As Short = 4
    Public Const MARK_method As Short = 5

    ' Division number.
    Public Const Div1 As Short = 1
    Public Const Div2 As Short = 2

    '=========================================================================================
    ' equipment kind
    '-----------------------------------------------------------------------------------------
    Private EpuipmentKind As Short

    ''' <summary>
    ''' Each new instance overwrites these shared GlobalVariables, so creating one after
    ''' SetTo_System_type_by_command has detected type B puts System_type back to A until detection
    ''' runs again.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        GlobalVariables.System_type = System_type_A
        GlobalVariables.DataGridViewCellChangeEventEnable = False
        GlobalVariables.ACK_type = ACK_type_0
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    ''' <summary>
    ''' Range 1 or 2 addresses one axis and range 0 both; for example, range 1 with 100, 1000 and 50
    ''' gives "D:1S100F1000R50". Any other range assigns nothing, so the function returns Nothing.
    ''' Negative values lose their sign through Math.Abs.
    ''' </summary>
    Public Function SetSpeed(ByRef range As Integer, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, ByRef Slow2 As Integer, ByRef Fast2 As Integer, ByRef Rate2 As Integer) As String
        If range = 1 Or range = 2 Then
            SetSpeed = "D:" & CStr(range) & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
        End If
        If range = 0 Then
            ' Range 0 uses both parameter sets: slows 100 and 200, fasts 1000 and 2000 and rates
            ' 50 and 60 give "D:WS100F1000R50S200F2000R60".
            SetSpeed = "D:" & "WS" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1) & "S" & Math.Abs(Slow2) & "F" & Math.Abs(Fast2) & "R" & Math.Abs(Rate2)
        End If
    End Function
    ''' <summary>
    ''' Only axes 1 and 2 are accepted; there is no both-axes form, so axis 0 returns "-1" like any
    ''' other value.
    ''' </summary>
    Public Function SetSpeedOrigin(ByRef Axis As Short, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer) As String
        If Axis = 1 Or Axis = 2 Then
            SetSpeedOrigin = "B:" & CStr(Axis) & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
        Else
            SetSpeedOrigin = "-1"
        End If


    End Function

    ''' <summary>
    ''' Axis 0 moves both axes by Value1 and value2; otherwise only Value1 is used.
    ''' MarkCOM.GetAxisDir turns the sign into text and only the magnitude follows "P", so -500 on
    ''' axis 2 gives "M:2", then the direction text for -500, then "P500".
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As Short, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0) As String

        If Axis = 0 Then

            MoveRelativity = "M:" & "W" & MarkCOM.GetAxisDir(Value1) & "P" & Math.Abs(Value1) & MarkCOM.GetAxisDir(value2) & "P" & Math.Abs(value2)
        Else
            MoveRelativity = "M:" & CStr(Axis) & MarkCOM.GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function

    ''' <summary>
    ''' MarkCOM.GetAxisDir2 turns the direction flags into text; for a single axis Dir2 is ignored.
    ''' </summary>
    Public Function Jog(ByRef Axis As Short, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True) As String
        If Axis = 0 Then
            Jog = "J:" + "W" + MarkCOM.GetAxisDir2(Dir1) + MarkCOM.GetAxisDir2(Dir2)
        Else
            Jog = "J:" & CStr(Axis) + MarkCOM.GetAxisDir2(Dir1)
        End If
    End Function

    Public Function Go() As String
        Go = "G"
    End Function

    Public Function StopStageEmergency() As String
        Return "L:E"
    End Function

    ''' <summary>
    ''' Axis is written as given, with no W form, so axis 0 yields "L:0".
    ''' </summary>
    Public Function StopStage(ByRef Axis As Short) As String
        Return "L:" & CStr(Axis)
    End Function

    ''' <summary>
    ''' Uses the same axis layout as Jog but with the "H:" prefix, and both direction flags default
    ''' to False.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As Short, Optional ByRef Dir1 As Boolean = False, Optional ByRef Dir2 As Boolean = False) As String
        If Axis = 0 Then
            ReturnOrigin = "H:" + "W" + MarkCOM.GetAxisDir2(Dir1) + MarkCOM.GetAxisDir2(Dir2)
        Else
            ReturnOrigin = "H:" & CStr(Axis) + MarkCOM.GetAxisDir2(Dir1)
        End If
    End Function

    Public Function ReturnLogicalOrigin(ByRef Axis As Short) As String
        If Axis = 0 Then
            ReturnLogicalOrigin = "R:" & "W"
        Else
            ReturnLogicalOrigin = "R:" & CStr(Axis)
        End If
    End Function

    ''' <summary>
    ''' CShort(True) is -1 and CShort(False) is 0, so after Math.Abs, Mode becomes 1 or 0; axis 1
    ''' with True gives "C:11". Axis is not range-checked.
    ''' </summary>
    Public Function FreeHold(ByRef Axis As Short, ByRef Mode As Boolean) As String
        FreeHold = "C:" & CStr(Axis) & CStr(Math.Abs(CShort(Mode)))
    End Function

    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function

    Public Function Status2() As String
        Status2 = "!:"
    End Function

    ''' <summary>
    ''' Func is a String compared against numeric Case values, so its text is treated as a number:
    ''' "4" with axis 0 gives "?:DRW" and "4" with axis 2 gives "?:DR2". A number with no matching
    ''' case returns an empty string.
    ''' </summary>
    Public Function InsideInformation(ByRef Func As String, Optional ByRef Axis As Integer = AxisNumber2W.AxisT1, Optional ByRef MemNumber As Short = ProgramNo.Number1) As String

        Select Case Func
            Case xInsideInformation.iVersion
                InsideInformation = "?:V"
            Case xInsideInformation.iPulse
                InsideInformation = "?:-"
            Case xInsideInformation.iSpeed
                InsideInformation = "?:N"
            Case xInsideInformation.iRelativity
                ' Any axis other than 0 is appended as its number without a range check, and every
                ' per-axis case below follows the same rule.
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:DR" & CStr(Axis)
                Else
                    InsideInformation = "?:DRW"
                End If
            Case xInsideInformation.iAbsolutely
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:LSL" & CStr(Axis)
                Else
                    InsideInformation = "?:LSLW"
                End If
            Case xInsideInformation.iOutputValue
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:OSL" & CStr(Axis)
                Else
                    InsideInformation = "?:OSLW"
                End If
            Case xInsideInformation.iSettingW
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:NSL" & CStr(Axis)
                Else
                    InsideInformation = "?:NSLW"
                End If
            Case xInsideInformation.iSettingK
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:ORG" & CStr(Axis)
                Else
                    InsideInformation = "?:ORGW"
                End If
            Case xInsideInformation.iSettingE
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:S" & CStr(Axis)
                Else
                    InsideInformation = "?:SW"
                End If
            Case xInsideInformation.iMemSwich
                InsideInformation = "?:ACK"
            ' Cases 11 and 12 lie outside xInsideInformation and equal TORVORIO02A_Travel_speed and
            ' TORVORIO02A_ORG_speed. They query the settings written by the D: and B: commands.
            Case 11
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:D" & CStr(Axis)
                Else
                    InsideInformation = "?:DW"
                End If

            Case 12
                If Axis <> AxisNumber4W.AxisCW Then
                    InsideInformation = "?:B" & CStr(Axis)
                Else
                    InsideInformation = "?:BW"
                End If
            Case Else
                InsideInformation = ""
        End Select

    End Function

    Public Function Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String

        ' MarkCOM.in2Get_Coordinate_Value parses the status reply; this wrapper only passes on the
        ' reply and the axis.
        Get_Coordinate_Value = MarkCOM.in2Get_Coordinate_Value(Qstatus, Axes)

    End Function

    Public Function Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String
        ' MarkCOM.in2Get_Stage_Status extracts the status; the reply and ACKNumber are passed
        ' through unchanged.
        Get_Stage_Status = MarkCOM.in2Get_Stage_Status(Qstatus, ACKNumber)
    End Function

    ''' <summary>
    ''' Type B gives "SYS:1", type A gives "SYS:0" and anything else gives "-1". The result is only
    ''' a command string, and GlobalVariables.System_type is not changed here.
    ''' </summary>
    Public Function SystemType(ByRef TypeNumber As Short) As String

        If TypeNumber = System_T.Syestem_type_B Then
            SystemType = "SYS:1"

        ElseIf TypeNumber = System_T.Syestem_type_A Then
            SystemType = "SYS:0"
        Else
            SystemType = "-1"
        End If

    End Function
    ''' <summary>
    ''' Builds "DR:", then an axis digit, then 0 or 1; for example, type B with axis 2 and
    ''' DirectionNumber 1 gives "DR:21". DirectionNumber is checked against the SensorLogic values 0
    ''' and 1, which equal DirectionPOS and DirectionNEG.
    ''' </summary>
    Public Function DirectionChange(ByRef DirectionNumber As Short, ByRef Axis As Short) As String


        ' TORVORIO02AType and System_T share their values with System_type_A and System_type_B, so
        ' either can be compared with GlobalVariables.System_type.
        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            DirectionChange = "DR:"
            ' Any axis other than 1, including 0, is sent as axis 2, and each settings builder
            ' below that takes an axis maps it the same way.
            If Axis = AxisNumber2.AxisTn1 Then
                DirectionChange = DirectionChange & "1"
            Else
                DirectionChange = DirectionChange & "2"
            End If
            If DirectionNumber = SensorLogic.Normal_Close Then
                DirectionChange = DirectionChange & "0"
            ElseIf DirectionNumber = SensorLogic.Normal_Open Then
                DirectionChange = DirectionChange & "1"
            Else
                DirectionChange = "-1"
            End If
        Else
            DirectionChange = "-1"
        End If

    End Function

    ''' <summary>
    ''' Uses the same layout as DirectionChange with the "LSL:" prefix; type B with axis 1 and
    ''' Normal_Open gives "LSL:11".
    ''' </summary>
    Public Function LimitSensorLogic(ByRef LimitSensorLogicNumber As Short, ByRef Axis As Short) As String
        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            LimitSensorLogic = "LSL:"
            If Axis = AxisNumber2.AxisTn1 Then
                LimitSensorLogic = LimitSensorLogic & "1"
            Else
                LimitSensorLogic = LimitSensorLogic & "2"
            End If
            If LimitSensorLogicNumber = SensorLogic.Normal_Close Then
                LimitSensorLogic = LimitSensorLogic & "0"
            ElseIf LimitSensorLogicNumber = SensorLogic.Normal_Open Then
                LimitSensorLogic = LimitSensorLogic & "1"
            Else
                LimitSensorLogic = "-1"

            End If
        Else
            LimitSensorLogic = "-1"

        End If
    End Function
    ''' <summary>
    ''' The prefix and axis digit are built before the system type is checked, but a type A device
    ''' still ends with "-1", as in the other sensor builders.
    ''' </summary>
    Public Function OrigineSensorLogic(ByRef OrigineSensorLogicNumber As Short, ByRef Axis As Short) As String
        OrigineSensorLogic = "OSL:"
        If Axis = AxisNumber2.AxisTn1 Then
            OrigineSensorLogic = OrigineSensorLogic & "1"
        Else
            OrigineSensorLogic = OrigineSensorLogic & "2"
        End If
        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            If OrigineSensorLogicNumber = SensorLogic.Normal_Close Then
                OrigineSensorLogic = OrigineSensorLogic & "0"
            ElseIf OrigineSensorLogicNumber = SensorLogic.Normal_Open Then
                OrigineSensorLogic = OrigineSensorLogic & "1"
            Else
                OrigineSensorLogic = "-1"
            End If
        Else
            OrigineSensorLogic = "-1"
        End If
    End Function

    ''' <summary>
    ''' Uses the same layout with the "NSL:" prefix; type B with axis 2 and Normal_Close gives
    ''' "NSL:20".
    ''' </summary>
    Public Function NearSensorLogic(ByRef NearSensorLogicNumber As Short, ByRef Axis As Short) As String
        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            NearSensorLogic = "NSL:"
            If Axis = AxisNumber2.AxisTn1 Then
                NearSensorLogic = NearSensorLogic & "1"
            Else
                NearSensorLogic = NearSensorLogic & "2"
            End If
            If NearSensorLogicNumber = SensorLogic.Normal_Close Then
                NearSensorLogic = NearSensorLogic & "0"
            ElseIf NearSensorLogicNumber = SensorLogic.Normal_Open Then
                NearSensorLogic = NearSensorLogic & "1"
            Else
                NearSensorLogic = "-1"
            End If
        Else
            NearSensorLogic = "-1"
        End If

    End Function

    ''' <summary>
    ''' Expects Division_number values, so 0 gives "S:x1" and 1 gives "S:x2". The class constants
    ''' Div1 = 1 and Div2 = 2 do not match: passing Div2 returns "-1". On a type A device the result
    ''' is "-1".
    ''' </summary>
    Public Function DivisionSet(ByRef DivisionSetNumber As Short, ByRef Axis As Short) As String

        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            DivisionSet = "S:"
            If Axis = AxisNumber2.AxisTn1 Then DivisionSet = DivisionSet & "1" Else DivisionSet = DivisionSet & "2"
            If DivisionSetNumber = Division_number.Div1 Then
                DivisionSet = DivisionSet & "1"

            ElseIf DivisionSetNumber = Division_number.Div2 Then
                DivisionSet = DivisionSet & "2"
            Else
                DivisionSet = "-1"
            End If
        Else
            DivisionSet = "-1"
        End If


    End Function

    ''' <summary>
    ''' Builds "ACK:0" or "ACK:1" only on type B; GlobalVariables.ACK_type and Mode_ACK are changed
    ''' only by SetTo_Mode_ACK_by_command.
    ''' </summary>
    Public Function ACKSet(ByRef ACKSetNumber As Short) As String

        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            ACKSet = "ACK:"
            If ACKSetNumber = ACK_T.ACK_type_0 Then
                ACKSet = ACKSet & "0"
            ElseIf ACKSetNumber = ACK_T.ACK_type_1 Then
                ACKSet = ACKSet & "1"
            Else
                ACKSet = "-1"
            End If

        Else
            ACKSet = "-1"
        End If


    End Function

    Public Function MethodOfReturnToOrigine(ByRef MethodOfReturnToOrigineNumber As Short, ByRef Axis As Short) As String
        If GlobalVariables.System_type = TORVORIO02AType.TORVORIO02ATypeB Then
            MethodOfReturnToOrigine = ""
            MethodOfReturnToOrigine = "ORG:"
            If Axis = AxisNumber2.AxisTn1 Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "1" Else MethodOfReturnToOrigine = MethodOfReturnToOrigine & "2"
            ' Each test compares against a different code, so at most one digit is appended.
            If MethodOfReturnToOrigineNumber = Method_of_return.MINI_method Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "1"
            If MethodOfReturnToOrigineNumber = Method_of_return.CENTER_method Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "2"
            If MethodOfReturnToOrigineNumber = Method_of_return.ORGS_method Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "3"
            If MethodOfReturnToOrigineNumber = Method_of_return.NORM_method Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "4"
            If MethodOfReturnToOrigineNumber = Method_of_return.MARK_method Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "5"
            If MethodOfReturnToOrigineNumber = Method_of_return.Not_return_origin Then MethodOfReturnToOrigine = MethodOfReturnToOrigine & "0"
            ' "ORG:" plus the axis digit is five characters, so a code that matched nothing is
            ' turned into "-1". Axis 1 with ORGS_method gives "ORG:13", six characters, which is
            ' kept.
            If Len(MethodOfReturnToOrigine) < 6 Then MethodOfReturnToOrigine = "-1"
        Else

            MethodOfReturnToOrigine = "-1"
        End If


    End Function


    ''' <summary>
    ''' Returns "1" only when the query is sent and the first character of the reply is "0" or "1".
    ''' A failed write, a failed read or any other reply leaves "0" and the shared ACK state
    ''' unchanged.
    ''' </summary>
    Public Function SetTo_Mode_ACK_by_command() As String

        SetTo_Mode_ACK_by_command = CStr(0)

        Dim rBuff As String
        Dim ibuff As String

        ' The query is built from the Communications_protocol number (10) plus Comm_Delimiter, and
        ' the reply is read only when SGWrite succeeds.
        If SGWrite(CStr(SGobj.insideinformation(xInsideInformation2.TORVORIO02A_Communications_protocol) & Comm_Delimiter)) = False Then

        Else
            ' Read from TORVORIO-02.
            rBuff = ""
            If SGRead(rBuff) Then
                ' Only the first character of the reply decides the mode.
                ibuff = Mid(rBuff, 1, 1)
                If ibuff = "0" Then
                    ' GlobalVariables.ACK_type and Mode_ACK are set together: 0 with False and 1
                    ' with True.
                    GlobalVariables.ACK_type = ACK_type_0
                    Mode_ACK = False
                    SetTo_Mode_ACK_by_command = CStr(1)
                End If
                If ibuff = "1" Then
                    GlobalVariables.ACK_type = ACK_type_1
                    Mode_ACK = True
                    SetTo_Mode_ACK_by_command = CStr(1)
                End If


            End If
        End If

    End Function
    ''' <summary>
    ''' Returns "1" for a type B device and "0" otherwise, so a type A reply gives the same result
    ''' as a failed write or read; only a reply read as A or B changes the shared state.
    ''' </summary>
    Public Function SetTo_System_type_by_command() As String

        Const xDeviseNamePosision As Short = 11
        Const xSystemTypePosision As Short = 6

        SetTo_System_type_by_command = CStr(0)

        Dim rBuff As String
        Dim ibuff As String

        ' The Device_name query is sent twice. The reply to the first write is read and discarded,
        ' and only the reply to the second write is parsed.
        If SGWrite(CStr(SGobj.insideinformation(xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter)) = False Then
            Exit Function
        Else
            rBuff = ""
            ' wake up
            Call SGRead(rBuff)

            If SGWrite(CStr(SGobj.insideinformation(xInsideInformation2.TORVORIO02A_Device_name) & Comm_Delimiter)) = False Then
                Exit Function
            Else
                rBuff = ""
                If SGRead(rBuff) Then
                    ' Substring is zero-based, so this reads the seventh character and then falls
                    ' back to the twelfth, the type letter of "TORVORIO-02A". A shorter reply makes
                    ' Substring throw ArgumentOutOfRangeException.
                    ibuff = rBuff.Substring(xSystemTypePosision, 1)

                    If ibuff <> "A" And ibuff <> "B" Then
                        ibuff = rBuff.Substring(xDeviseNamePosision, 1)
                    End If
                    ' Type A also clears Mode_ACK and turns off DataGridViewCellChangeEventEnable,
                    ' while GlobalVariables.ACK_type is left as it was.
                    If ibuff = "A" Then
                        GlobalVariables.System_type = System_type_A
                        GlobalVariables.DataGridViewCellChangeEventEnable = False
                        Mode_ACK = False
                        SetTo_System_type_by_command = CStr(0)
                    End If
                    ' Type B turns on DataGridViewCellChangeEventEnable but leaves Mode_ACK as it
                    ' was, so SetTo_Mode_ACK_by_command is still needed to set the acknowledgement
                    ' mode.
                    If ibuff = "B" Then
                        GlobalVariables.System_type = System_type_B
                        GlobalVariables.DataGridViewCellChangeEventEnable = True
                        SetTo_System_type_by_command = CStr(1)
                    End If


                End If
            End If
        End If

    End Function
End Class
