''' <summary>
''' Builds short text commands, each a letter code, a colon and its arguments, and reads a few reply
''' strings; nothing here sends or receives data, so callers must pass each returned string to their
''' own transport. Most axis-taking builders share one convention: AxisCW (0) gives a "W" form that
''' lists values for four positions, while any other axis value puts that number after the colon and
''' uses only the first value. Several builders swap an out-of-range argument for a fixed default
''' instead of raising an error. The only instance state is MarkKind, which the constructor sets to
''' Shot204MS and MarkType exposes; no command builder reads it.
''' </summary>
Friend Class Mark204
    Private Const MaxAxis As Short = 3
    ''' <summary>
    ''' Stored as Short but holds a Mark204Type value, so the property getter and setter convert
    ''' between the two.
    ''' </summary>
    Private MarkKind As Short
    ''' <summary>
    ''' Used only by Get_Coordinate_Value to pick which axis to read from a reply.
    ''' </summary>
    Public Enum AxisNumber4
        AxisCn1 = 1
        AxisCn2
        AxisCn3
    End Enum
    Public Enum TriggerFunction
        tTimer = 1
        tPulse
        tStop
        tOut
    End Enum
    ''' <summary>
    ''' RemoteControl and Fcommand select on the number, not the name, so an alias such as Program
    ''' (3) builds the same text as PgNumber and StartMark (4) the same as PgStart; Remote, Host,
    ''' PgCompNo, PgCompYes, TrgNo and TrgYes reach no branch and give "".
    ''' </summary>
    Public Enum ProgramFunction
        Remote = 1
        Host
        PgNumber
        PgStart
        PgEnd
        PgPauseOn
        PgPauseOff
        PgCompNo
        PgCompYes
        TrgNo
        TrgYes
        ' Names the EVNODOR-103 and HIT-8 command builders use for the same numbers.
        xPlay = 3
        xSpeedPlay = 4
        xPlayStop = 5
        xUnitL = 6
        xUnitH = 7
        Program = 3
        StartMark = 4
        Emergency = 5
        U_0 = 6
        U_1 = 7
    End Enum
    Public Enum ProgramNo
        Number1 = 1
        Number2
    End Enum
    Public Enum Mark204Type
        Shot204MS = 10
    End Enum
    Public Enum LoadDir
        UpLoad
        DownLoad
    End Enum
    ''' <summary>
    ''' DivisionCount writes the enum's numeric value straight into the command, so Division25
    ''' becomes the digits "25" after the axis number.
    ''' </summary>
    Public Enum Division
        Full = 1
        Half = 2
        Division4 = 4
        Division5 = 5
        Division8 = 8
        Division10 = 10
        Division20 = 20
        Division25 = 25
        Division40 = 40
        Division50 = 50
        Division80 = 80
        Division100 = 100
        Division125 = 125
        Division200 = 200
        Division250 = 250
    End Enum
    ''' <summary>
    ''' AxisCW is 0 and is the value every builder here tests to choose the four-value "W" form;
    ''' Axis1 shares the value 1 with AxisC1, so the two are interchangeable.
    ''' </summary>
    Public Enum AxisNumber4W
        AxisC1 = 1
        AxisC2 = 2
        AxisC3 = 3
        AxisCW = 0
        Axis1 = 1
    End Enum
    ''' <summary>
    ''' InsideInformation branches on these numbers, so aliases behave like the matching primary
    ''' names: xDivide (4) acts as iDivide, SpeedFast (5) as iSpeed, and xClearError (2) or
    ''' EndLengthNo (9) reach the literal Case 2 and Case 9 branches.
    ''' </summary>
    Public Enum xInsideInformation
        iVersion = 1
        iPulse = 3
        iDivide
        iSpeed
        iOrgSpeed
        iName
        iMode
        ' Names the EVNODOR-103 and HIT-8 command builders use for the same numbers.
        xVersion = 1
        xClearError = 2
        xGetCurPosition = 3
        xEchoRequest = 4
        xGetdiv = 5
        xGetBackLash = 6
        xGetLSfunc = 7
        xGetElectronicGear = 8
        xGetLSlevel = 9
        Divide = 4
        SpeedFast = 5
        Ch_Divide = 7
        Ch_Mode = 8
        FirmVersion = 1
        FirmRevision = 2
        Version = 3
        System = 4
        Dpp = 5
        Bpp = 6
        Divnum = 7
        Zmode = 8
        EndLengthNo = 9
        xDivide = 4
        xFnowSpeed = 5
        xManumode1 = 8
        stMemortSelect = 7
        stPrgStatus = 9
    End Enum
    ''' <summary>
    ''' Fcommand treats xProgramAll (1) as Program and both xMachineData and Param (2) as MemorySW.
    ''' </summary>
    Public Enum FcmdFunction
        Program = 1
        MemorySW
        xProgramAll = 1
        xMachineData = 2
        Param = 2
    End Enum
    Private Sub Class_Initialize_Renamed()
        ' Shot204MS is 10, so a new instance reports MarkType 10 until a caller sets it.
        MarkKind = Mark204Type.Shot204MS
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    Public Property MarkType As Mark204Type
        Get
            MarkType = MarkKind
        End Get
        Set(ByVal Value As Mark204Type)
            MarkKind = Value
        End Set
    End Property
    ''' <summary>
    ''' For an axis number the origin command is "H:" plus that number, e.g. AxisC2 gives "H:2";
    ''' AxisCW gives "H:W" with no per-axis part.
    ''' </summary>
    Public Function ReturnOrigin(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            ReturnOrigin = "H:W"
        Else
            ReturnOrigin = ("H:" & CStr(Axis))
        End If
    End Function
    ''' <summary>
    ''' Each value becomes the direction text from GetAxisDir followed by "P" and its magnitude, so
    ''' a value of -500 on AxisC1 ends in "P500" after that direction text; in the W form the three
    ''' optional values default to 0 and are still written.
    ''' </summary>
    Public Function MoveRelativity(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            MoveRelativity = "M:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            MoveRelativity = "M:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function
    ''' <summary>
    ''' Same layout as MoveRelativity, only the leading code is "A:" instead of "M:".
    ''' </summary>
    Public Function MoveAbsolutely(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            MoveAbsolutely = "A:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            MoveAbsolutely = "A:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function
    ''' <summary>
    ''' Same layout again with the code "Z:"; the W form always writes all four values, zeros
    ''' included.
    ''' </summary>
    Public Function ClearOrigin(ByRef Axis As AxisNumber4W, ByRef Value1 As Integer, Optional ByRef value2 As Integer = 0, Optional ByRef value3 As Integer = 0, Optional ByRef value4 As Integer = 0) As String
        If Axis = AxisNumber4W.AxisCW Then
            ClearOrigin = "Z:W" & GetAxisDir(Value1) & "P" & Math.Abs(Value1) & GetAxisDir(value2) & "P" & Math.Abs(value2) & GetAxisDir(value3) & "P" & Math.Abs(value3) & GetAxisDir(value4) & "P" & Math.Abs(value4)
        Else
            ClearOrigin = "Z:" & CStr(Axis) & GetAxisDir(Value1) & "P" & Math.Abs(Value1)
        End If
    End Function
    ''' <summary>
    ''' Always the W form, with four values in the order end X, end Y, centre X, centre Y, each as
    ''' direction text plus "P" and its magnitude.
    ''' </summary>
    Public Function MoveCircle(ByRef EndX As Integer, ByRef EndY As Integer, ByRef CenX As Integer, ByRef CenY As Integer) As String
        Dim CMD As String

        CMD = "E:W" & GetAxisDir(EndX) & "P" & Math.Abs(EndX) & GetAxisDir(EndY) & "P" & Math.Abs(EndY) & GetAxisDir(CenX) & "P" & Math.Abs(CenX) & GetAxisDir(CenY) & "P" & Math.Abs(CenY)
        MoveCircle = CMD
    End Function
    ''' <summary>
    ''' Always the W form with two values, end X then end Y.
    ''' </summary>
    Public Function MoveLine(ByRef EndX As Integer, ByRef EndY As Integer) As String
        Dim CMD As String

        CMD = "K:W" & GetAxisDir(EndX) & "P" & Math.Abs(EndX) & GetAxisDir(EndY) & "P" & Math.Abs(EndY)
        MoveLine = CMD
    End Function
    ''' <summary>
    ''' Each Boolean becomes the text from GetAxisDir2; in the W form the three optional directions
    ''' default to True, so a caller giving only Dir1 still sends four direction marks.
    ''' </summary>
    Public Function Jog(ByRef Axis As AxisNumber4W, ByRef Dir1 As Boolean, Optional ByRef Dir2 As Boolean = True, Optional ByRef Dir3 As Boolean = True, Optional ByRef Dir4 As Boolean = True) As String
        If Axis = AxisNumber4W.AxisCW Then
            Jog = "J:W" + GetAxisDir2(Dir1) + GetAxisDir2(Dir2) + GetAxisDir2(Dir3) + GetAxisDir2(Dir4)
        Else
            Jog = "J:" & CStr(Axis) + GetAxisDir2(Dir1)
        End If
    End Function
    Public Function Go() As String
        Go = "G:"
    End Function
    Public Function ReturnLogicalOrigin(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            ReturnLogicalOrigin = "R:W"
        Else
            ReturnLogicalOrigin = ("R:" & CStr(Axis))
        End If
    End Function
    Public Function StopStageEmergency() As String
        StopStageEmergency = "L:E"
    End Function
    Public Function StopStage(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            StopStage = "L:W"
        Else
            StopStage = ("L:" & CStr(Axis))
        End If
    End Function
    ''' <summary>
    ''' Each axis gets "S" slow, "F" fast and "R" rate values, passed through Math.Abs so signs are
    ''' dropped; e.g. AxisC2 with 500, 2000, 100 gives "D:2S500F2000R100". The defaults of 1000,
    ''' 5000 and 200 for axes two to four matter only in the W form.
    ''' </summary>
    Public Function SetSpeed(ByRef Axis As AxisNumber4W, ByRef Slow1 As Integer, ByRef Fast1 As Integer, ByRef Rate1 As Integer, Optional ByRef Slow2 As Integer = 1000,
                            Optional ByRef Fast2 As Integer = 5000, Optional ByRef Rate2 As Integer = 200, Optional ByRef Slow3 As Integer = 1000,
                            Optional ByRef Fast3 As Integer = 5000, Optional ByRef Rate3 As Integer = 200, Optional ByRef Slow4 As Integer = 1000,
                            Optional ByRef Fast4 As Integer = 5000, Optional ByRef Rate4 As Integer = 200) As String
        If Axis = AxisNumber4W.AxisCW Then
            SetSpeed = "D:WS" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1) _
                     & "S" & Math.Abs(Slow2) & "F" & Math.Abs(Fast2) & "R" & Math.Abs(Rate2) _
                     & "S" & Math.Abs(Slow3) & "F" & Math.Abs(Fast3) & "R" & Math.Abs(Rate3) _
                     & "S" & Math.Abs(Slow4) & "F" & Math.Abs(Fast4) & "R" & Math.Abs(Rate4)
        Else
            SetSpeed = "D:" & CStr(Axis) & "S" & Math.Abs(Slow1) & "F" & Math.Abs(Fast1) & "R" & Math.Abs(Rate1)
        End If
    End Function
    Public Function ResetAlarm(ByRef Axis As AxisNumber4W) As String
        If Axis = AxisNumber4W.AxisCW Then
            ResetAlarm = "U:W"
        Else
            ResetAlarm = ("U:" & CStr(Axis))
        End If
    End Function
    Public Function Wait(ByRef wTime As Short) As String
        ' Accepts 1 to 2550; anything outside, such as 0 or 3000, is sent as "W:1" rather than
        ' rejected.
        If (wTime < 1) Or (wTime > 2550) Then
            Wait = "W:1"
        Else
            Wait = ("W:" & CStr(wTime))
        End If
    End Function
    Public Function OutputTrigger(ByRef Func As TriggerFunction, Optional ByRef Timer_Renamed As Short = 1, Optional ByRef Axis As AxisNumber4W = AxisNumber4W.AxisC1,
                                  Optional ByRef Pulse As Short = 100) As String
        ' Starts empty so a Func outside the four cases returns "" instead of Nothing.
        OutputTrigger = ""
        Select Case Func
            Case TriggerFunction.tTimer
                ' Timer values outside 1 to 10000 fall back to "T:T1".
                If (Timer_Renamed < 1) Or (Timer_Renamed > 10000) Then
                    OutputTrigger = "T:T1"
                Else
                    OutputTrigger = "T:T" & CStr(Timer_Renamed)
                End If
            Case TriggerFunction.tPulse
                ' Only AxisC1 or AxisC2 with a pulse count of 2 to 30000 is accepted; e.g. AxisC3,
                ' or a count of 1, both give the fallback "T:P1P100".
                If (((Axis <> AxisNumber4W.AxisC1) And (Axis <> AxisNumber4W.AxisC2)) Or ((Pulse < 2) Or (Pulse > 30000))) Then
                    OutputTrigger = "T:P1P100"
                Else
                    OutputTrigger = "T:P" & CStr(Axis) & "P" & CStr(Pulse)
                End If
            Case TriggerFunction.tStop
                OutputTrigger = "T:S"
            Case TriggerFunction.tOut
                OutputTrigger = "T:M"
        End Select
    End Function
    Public Function FreeHold(ByRef Axis As AxisNumber4W, ByRef Mode As Boolean) As String
        If Axis = AxisNumber4W.AxisCW Then
            ' CShort(True) is -1, so Math.Abs turns True into "1" and False into "0"; e.g. AxisC1
            ' with True gives "C:11".
            FreeHold = "C:W" + CStr(Math.Abs(CShort(Mode)))
        Else
            FreeHold = "C:" + CStr(Axis) + CStr(Math.Abs(CShort(Mode)))
        End If
    End Function
    Public Function DivisionCount(ByRef Axis As AxisNumber4W, ByRef DivNum As Division) As String
        If Axis = AxisNumber4W.AxisCW Then
            ' The axis number and division are concatenated without a separator, so AxisC1 with
            ' Division20 gives "S:120".
            DivisionCount = "S:W" + CStr(DivNum)
        Else
            DivisionCount = "S:" + CStr(Axis) + CStr(DivNum)
        End If
    End Function
    Public Function StatusQ() As String
        StatusQ = "Q:"
    End Function
    Public Function Status2() As String
        Status2 = "!:"
    End Function
    Public Function Status3() As String
        Status3 = "Q:S"
    End Function
    Public Function InsideInformation(ByRef Func As xInsideInformation, Optional ByRef Axis As AxisNumber4W = AxisNumber4W.AxisC1, Optional ByRef MemNumber As Short = 1) As String
        ' Axis is read only by the pulse, divide and speed queries; the other branches ignore it.
        Select Case Func
            Case xInsideInformation.iVersion
                InsideInformation = "?:V"
            Case 2
                InsideInformation = "?:-"
            Case xInsideInformation.iPulse
                If (Axis = AxisNumber4W.AxisCW) Then
                    InsideInformation = "?:PW"
                Else
                    InsideInformation = "?:P" + CStr(Axis)
                End If
            Case xInsideInformation.iDivide
                If (Axis = AxisNumber4W.AxisCW) Then
                    InsideInformation = "?:SW"
                Else
                    InsideInformation = "?:S" + CStr(Axis)
                End If
            Case xInsideInformation.iSpeed
                If (Axis = AxisNumber4W.AxisCW) Then
                    InsideInformation = "?:DW"
                Else
                    InsideInformation = "?:D" + CStr(Axis)
                End If
            Case xInsideInformation.iName
                InsideInformation = "?:N"
            Case xInsideInformation.iMode
                InsideInformation = "?:Z"
            Case 9
                InsideInformation = "?:L"
            Case Else
                ' Values with no branch (0, or above 9) return "" so callers can detect an
                ' unsupported query.
                InsideInformation = ""
        End Select
    End Function
    Public Function InputIO() As String
        InputIO = "I:"
    End Function
    Public Function OutputIO(ByRef OutData As Short) As String
        ' Only 0 to 15 are sent; any other value becomes "O:0".
        If (OutData < 0) Or (OutData > 15) Then
            OutputIO = "O:0"
        Else
            OutputIO = ("O:" & CStr(OutData))
        End If
    End Function
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String
        Select Case Func
            Case ProgramFunction.PgNumber
                RemoteControl = "P:P" + CStr(PgNumber)
            Case ProgramFunction.PgStart
                RemoteControl = "P:S"
            Case ProgramFunction.PgEnd
                RemoteControl = "P:E"
            Case ProgramFunction.PgPauseOn
                RemoteControl = "P:U0"
            Case ProgramFunction.PgPauseOff
                RemoteControl = "P:U1"
            Case Else
                RemoteControl = ""
        End Select
    End Function
    ''' <summary>
    ''' Upload appends "U" and download "D"; for Program the program number sits before that letter,
    ''' e.g. Number2 with DownLoad gives "F:P2D".
    ''' </summary>
    Public Function Fcommand(ByRef Func As FcmdFunction, ByRef Load As LoadDir, ByRef PgNumber As ProgramNo) As String
        Select Case Func
            Case FcmdFunction.Program
                If (Load = LoadDir.UpLoad) Then
                    Fcommand = "F:P" + CStr(PgNumber) + "U"
                Else
                    Fcommand = "F:P" + CStr(PgNumber) + "D"
                End If
            Case FcmdFunction.MemorySW
                If (Load = LoadDir.UpLoad) Then
                    Fcommand = "F:MU"
                Else
                    Fcommand = "F:MD"
                End If
            Case Else
                Fcommand = ""
        End Select
    End Function
    Public Function Get_Coordinate_Value(Qstatus As String, Axes As AxisNumber4) As String
        Dim sPosition As String

        sPosition = In4Get_Coordinate_Value(Qstatus, Axes)
        ' Removes every space from the extracted text, so "  1 200" would come back as "1200".
        Get_Coordinate_Value = sPosition.Replace(" ", "")
    End Function
    Public Function Get_Stage_Status(Qstatus As String, ACKNumber As Short) As String
        ' Passes the reply and ACK number through unchanged and returns that result as is.
        Get_Stage_Status = In4Get_Stage_Status(Qstatus, ACKNumber)
    End Function
    ' The "!:" reply: comma-separated ready/busy values, one per axis ("0" = ready).
    Public Function Get_Stage_ReadyBusy(Status As String, Axis As Short) As String
        ' Same reading as in8Get_HITStage_ReadyBusy; kept here so every part that links this file builds.
        Dim Fields() As String = Split(Replace(Replace(Status, vbCr, ""), vbLf, ""), ",")
        ' Carriage returns and line feeds are stripped before splitting, so "0,1,0,0" plus a line
        ' ending read for Axis 2 gives "1"; a reply without exactly four fields, or an empty
        ' field, yields "0".
        If UBound(Fields) <> 3 OrElse Fields(Axis - 1) = "" Then Return "0"
        Return Fields(Axis - 1)
    End Function
    Public Function ChangeMode(ByRef Mode As Short) As String
        ' Only 0 and 1 produce a command; any other mode returns "".
        Select Case Mode
            Case 0
                ChangeMode = "Z:0"
            Case 1
                ChangeMode = "Z:1"
            Case Else
                ChangeMode = ""
        End Select
    End Function
End Class
