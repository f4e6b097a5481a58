' Builds text commands for a motion stage controller and sends nothing. The output covers G-code
' moves, arcs, dwells, plane, unit and coordinate-system words, plus short colon-prefixed commands
' for stop, status, program control, mode and memory switches. The high-level builders
' (_ReturnOrigin, _MoveRelativity, _MoveAbsolutely, _ResetLogicalOrigin, _ReturnLogicalOrigin)
' check an axis selector from 0 to 7 and choose which of X, Y and Z to include. They then assemble
' the text from the small GCODE_ builders further down. Move blocks take a unit code from
' UnitType_GC_Mode and their F and A words from row 0 of the Speed table, so Speed should be set
' before moves are built. The logical-origin builders read Axis_Flg through GetAxisFlg, which
' drops axes that are not enabled.
Imports ElvaLor.mdlCommon
Imports ElvaLor.mdlMarkCOM

''' <summary>
''' Each public method returns command text and sends nothing. Invalid input gives empty text.
''' </summary>
Public Class OBDETO203_M2_GCODE

    ''' <summary>
    ''' Number of axes handled. Every per-axis array here is declared with MaxAxis - 1, which gives
    ''' indices 0 to 2 in X, Y, Z order.
    ''' </summary>
    Private Const MaxAxis As Short = 3

    ''' <summary>
    ''' Its only member is 3, the value MarkKind receives in Class_Initialize.
    ''' </summary>
    Public Enum OBDETO203M2Type
        OBDETO203M2 = 3
    End Enum

    ''' <summary>
    ''' Number2 is 2 because it follows Number1. RemoteControl appends this numeric value after
    ''' "P:P", so Number2 gives "P:P2".
    ''' </summary>
    Public Enum ProgramNo
        Number1 = 1
        Number2
    End Enum

    ''' <summary>
    ''' AxisCW is set to 0 explicitly, and AxisC2 and AxisC3 follow AxisC1, so the members are C1 =
    ''' 1, C2 = 2, C3 = 3 and CW = 0.
    ''' </summary>
    Public Enum AxisNumber3W
        AxisC1 = 1
        AxisC2
        AxisC3
        AxisCW = 0
    End Enum

    ''' <summary>
    ''' Values 1 to 3 in X, Y, Z order. Get_Coordinate_Value passes this value on unchanged.
    ''' </summary>
    Public Enum AxisNumber3
        AxisCn1 = 1
        AxisCn2
        AxisCn3
    End Enum

    ''' <summary>
    ''' UpLoad is 0 and DownLoad is 1.
    ''' </summary>
    Public Enum LoadDir
        UpLoad = 0
        DownLoad
    End Enum

    ''' <summary>
    ''' Values 1 to 11. RemoteControl turns each one into a fixed "P:" command, for example
    ''' PgPauseOn (6) into "P:U0" and TrgYes (11) into "P:T1".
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
    End Enum

    ''' <summary>
    ''' Program is 1 and MemorySW is 2.
    ''' </summary>
    Public Enum FcmdFunction
        Program = 1
        MemorySW
    End Enum

    ''' <summary>
    ''' Values 1 to 4 in declared order.
    ''' </summary>
    Public Enum TriggerFunction
        tTimer = 1
        tPulse
        tStop
        tOut
    End Enum

    ''' <summary>
    ''' A 3 by 3 table of speeds, all zero until Speed is set. The move builders read only row 0:
    ''' [0,0] is written after F and [0,1] after A, so with the defaults every move's first block
    ''' ends in "F0 A0 ;".
    ''' </summary>
    Private m_Speed(2, 2) As Double '[n,0]:F Speed [n,1]:S Speed
    ''' <summary>
    ''' Backing store for MarkType. It is kept as a Short and cast to the enum when read.
    ''' </summary>
    Private MarkKind As Short

    '/ íËêîè¨Ç≥ÇÒÅ@Ç‚ÇÈÇ»ÇÁçÏÇÍ
    Private Sub Class_Initialize()
        ' MarkType defaults to OBDETO203M2 (3) until a caller sets it.
        MarkKind = OBDETO203M2Type.OBDETO203M2
    End Sub
    ''' <summary>
    ''' Runs Class_Initialize, so MarkKind starts at 3 for every new instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize()

    End Sub


    '***********************************************************************/
    ' PROCEDURE NAME  : MarkType
    '
    '    Set Mark Type [3] : Mark Type OBDETO203-M2
    '/***********************************************************************/
    'ÉvÉçÉpÉeÉB MarkTypeÅiPublic Get/Set)
    Public Property MarkType() As OBDETO203M2Type ' [read/write]
        Get
            ' Casts the stored Short back to the enum. A stored value that matches no member comes
            ' back unchanged as an undefined enum value.
            MarkType = CType(MarkKind, OBDETO203M2Type)

        End Get
        Set(Value As OBDETO203M2Type)
            ' No range check is made. Any Short value cast to OBDETO203M2Type is stored as given.
            MarkKind = Value

        End Set

    End Property


    ''' <summary>
    ''' Exposes the speed table used for the F and A words of move blocks.
    ''' </summary>
    Public Property Speed() As Double(,) 'é≤êîÅÅÅóÅ@Speedï˚å¸êîÅÅÅ~
        Get
            ' Returns the array object itself, not a copy. A caller that writes Speed(0, 0) = 10
            ' therefore changes the value the next move uses.
            Speed = m_Speed

        End Get
        Set(Value As Double(,))
            ' A Nothing value is ignored and the old table is kept. Any other array replaces the
            ' table whatever its shape. An array with no [0,1] element makes later moves throw
            ' inside their Try and return empty text.
            If Value IsNot Nothing Then
                m_Speed = Value

            End If

        End Set

    End Property

    '/****************************************************************************/
    ' PROCEDURE NAME  : _ReturnOrigin (public)
    ' FUNCTION        : Move to origin of each stage
    ' PARAMETER       : Axis          [Output] Axis Status (Bit 1 IN/OUT)
    '                                   0 = All Axis Return Origin
    '                                   1 = X Axis Return Origin
    '                                   2 = Y Axis Return Origin
    '                                   3 = Z Axis Return Origin
    '                                   4 = XY Axis Return Origin
    '                                   5 = XZ Axis Return Origin
    '                                   6 = YZ Axis Return Origin
    '                                   7 = All Axis Read
    '                  OrgMode       [Output] Origin return mode
    '                                   0 = Return origin Method 0
    '                                   1 = Return origin Method 1
    '                                   2 = Return origin Method 2
    '                                   3 = Return origin Method 3
    '                                   4 = Return origin Method 4
    ' RETURN          : Move to origin command.
    '/****************************************************************************/
    Public Function _ReturnOrigin(Axis As Integer, Optional OrgMode As Integer = -1) As String
        ' Builds a machine-coordinate origin return: G53, then incremental mode G91, then G28
        ' naming each selected axis with 0. For Axis 4 the result is "G53 G91 G28 X0 Y0 ", with a
        ' trailing space left by GCODE_G28. An Axis outside 0 to 7, or an OrgMode outside -1 to 4,
        ' makes the method return empty text.
        Dim retv As String
        Dim ReturnOrg As String
        ' Holds the G28 value for X, Y and Z. GCODE_G28 leaves out any axis whose entry stays
        ' empty.
        Dim s_Axis(MaxAxis - 1) As String
        Const DefaultVal As String = ""

        ReturnOrg = DefaultVal

        retv = ReturnOrg
        s_Axis(0) = DefaultVal
        s_Axis(1) = DefaultVal
        s_Axis(2) = DefaultVal
        Try
            If (Axis < 0 OrElse Axis > 7) Then
                '* Return origin axis check.
                Throw New Exception
            End If


            ' The default of -1 is accepted with no further step. Any value below -1 or above 4 is
            ' rejected through the Catch.
            If (OrgMode = -1) Then
            ElseIf (OrgMode < -1 OrElse OrgMode > 4) Then
                '* Return origin method check.
                Throw New Exception
            Else

                ReturnOrg = ReturnOrg & OrgMode.ToString

            End If

            ' Axis 0 and Axis 7 both select all three axes. Each later branch sets "0" only for
            ' the axes it names and leaves the rest empty.
            If (Axis = 0 OrElse Axis = 7) Then
                '* s_Axis = All XYZ Axes
                s_Axis(0) = "0"
                s_Axis(1) = "0"
                s_Axis(2) = "0"
            ElseIf (Axis = 1) Then
                '* s_Axis = X Axis
                s_Axis(0) = "0"
            ElseIf (Axis = 2) Then
                '* s_Axis = Y Axis
                s_Axis(1) = "0"
            ElseIf (Axis = 3) Then
                '* s_Axis = Z Axis
                s_Axis(2) = "0"
            ElseIf (Axis = 4) Then
                '* s_Axis = X and Y Axes
                s_Axis(0) = "0"
                s_Axis(1) = "0"
            ElseIf (Axis = 5) Then
                '* s_Axis = X and Z Axes
                s_Axis(0) = "0"
                s_Axis(2) = "0"
            ElseIf (Axis = 6) Then
                '* s_Axis = Y and Z Axes
                s_Axis(1) = "0"
                s_Axis(2) = "0"
            End If

            ' Every Axis from 0 to 7 selects at least one axis, so the G28 part always carries one
            ' or more words. The three pieces are joined with single spaces; all axes give "G53
            ' G91 G28 X0 Y0 Z0 ".
            ReturnOrg = GCODE_G53() & " " & GCODE_F_G91() & " " & GCODE_G28(s_Axis(0), s_Axis(1), s_Axis(2))

            retv = ReturnOrg

        Catch ex As Exception
            ' Any failure, including the range checks above, returns empty text rather than a
            ' partial command.
            _ReturnOrigin = ""
            Exit Function

        End Try

        _ReturnOrigin = retv

    End Function

    '/****************************************************************************/
    ' PROCEDURE NAME  : _MoveRelativity (public)
    ' FUNCTION        : Move to relatively size from current position.
    '                   (Unit:pls / Resolution:1000pls/mm)
    ' PARAMETER       : Axis          (Input) Axis Status (Bit 1 INPUT)
    '                                   0 = All Axis Move Relativity
    '                                   1 = X Axis Move Relativity
    '                                   2 = Y Axis Move Relativity
    '                                   3 = Z Axis Move Relativity
    '                                   4 = XY Axis Move Relativity
    '                                   5 = XZ Axis Move Relativity
    '                                   6 = YZ Axis Move Relativity
    '                                   7 = All Axis Move Relativity
    ' RETURN          : Relative Move command.
    '/****************************************************************************/
    Public Function _MoveRelativity(Axis As Integer, ByRef Value() As Double) As String
        ' Builds an incremental linear move. Each block holds G91, a plane code, an optional unit
        ' code, then G01 with the selected axis values in F6 form. The first block also gets the F
        ' and A speed words and a ";". Example: Axis 1, Value {1.5, 0, 0}, default speeds and unit
        ' mode 0 for X give "G91G17G01 X1.500000 F0 A0 ;".
        Dim RelaObjX As String
        Dim retv As String
        Dim nCnt As Integer
        Dim nRotate As Integer
        ' Formatted value for each axis. It stays empty for axes the Axis selector leaves out, and
        ' GCODE_A_G01 then drops that axis word.
        Dim s_Value(MaxAxis - 1) As String
        ' Sign for each axis. All three are set during validation, and then the entries for unused
        ' axes are cleared. The sign text itself is never written; a non-empty entry only marks an
        ' axis as part of the move.
        Dim s_Sign(MaxAxis - 1) As String
        ' Plane name for each block. "XY" selects G17, "ZX" selects G18, and anything else,
        ' including "YZ", selects G19.
        Dim struct(1) As String

        Dim c As Integer = 0

        Const DefaultVal As String = ""

        RelaObjX = DefaultVal
        retv = RelaObjX
        s_Value(0) = DefaultVal
        s_Value(1) = DefaultVal
        s_Value(2) = DefaultVal

        Try
            '* Move Relative axis check
            If (Axis < 0 OrElse Axis > 7) Then
                Throw New Exception
            Else
                ' All three values are checked even when Axis uses fewer, so Value must hold at
                ' least three elements. A shorter array, or Nothing, throws here and the method
                ' returns empty text.
                For nCnt = 0 To MaxAxis - 1
                    '* Check Value is positive or negative.
                    If (Value(nCnt) < 0) Then
                        s_Sign(nCnt) = "-"
                    Else
                        s_Sign(nCnt) = "+"
                    End If
                    ' CInt rounds to the nearest Integer, so the limit is tested on the rounded
                    ' value. 999999999.4 passes, while 999999999.6 becomes 1000000000 and fails. A
                    ' value beyond the Integer range throws inside CInt itself, and the Catch
                    ' turns that into empty text too.
                    If Math.Abs(CInt(Value(nCnt))) > 999999999 Then
                        Throw New Exception
                    End If
                Next
            End If

            nRotate = 0

            If (Axis = 0 OrElse Axis = 7) Then
                '* s_Value = Move Relative value of All Axises
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                ' ToString("F6") always writes six decimals, with "." whatever the culture.
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                struct(0) = "XY"
                struct(1) = "YZ"
                nRotate = 1
            ElseIf (Axis = 1) Then
                '* s_Value = Move Relative value of X Axis
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = ""
                s_Value(2) = ""
                struct(0) = "XY"
                s_Sign(1) = ""
                s_Sign(2) = ""
            ElseIf (Axis = 2) Then
                '* s_Value = Move Relative value of Y Axis
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(0) = ""
                s_Value(2) = ""
                struct(0) = "XY"
                s_Sign(0) = ""
                s_Sign(2) = ""
            ElseIf (Axis = 3) Then
                '* s_Value = Move Relative value of Z Axis
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(0) = ""
                s_Value(1) = ""
                ' A Z-only move is written in the ZX plane (G18), as is the X plus Z case below. Y
                ' plus Z uses "YZ", which the block loop writes as G19.
                struct(0) = "ZX"
                s_Sign(0) = ""
                s_Sign(1) = ""
            ElseIf (Axis = 4) Then
                '* s_Value = Move Relative value of X and Y Axises
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = ""
                struct(0) = "XY"
                s_Sign(2) = ""
            ElseIf (Axis = 5) Then
                '* s_Value = Move Relative value of X and Z Axises
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = ""
                struct(0) = "ZX"
                s_Sign(1) = ""
            ElseIf (Axis = 6) Then
                '* s_Value = Move Relative value of Y and Z Axises
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(0) = ""
                struct(0) = "YZ"
                s_Sign(0) = ""
            End If
            ' Axis 0 and 7 build two blocks: X and Y in the G17 plane, then Z in the G19 plane. For
            ' other Axis values nRotate stays 0 and one block is built. struct(1) is read only
            ' when nRotate is 1.
            For c = 0 To nRotate
                ' G91 opens every block, including the second Z block of the all-axis case.
                RelaObjX = RelaObjX & GCODE_F_G91()
                If struct(c) = "XY" Then
                    RelaObjX = RelaObjX & GCODE_C_G17()
                ElseIf struct(c) = "ZX" Then
                    RelaObjX = RelaObjX & GCODE_C_G18()
                Else
                    RelaObjX = RelaObjX & GCODE_C_G19()
                End If

                ' Only the first axis present in the move sets the unit code, because every path
                ' that finds a non-empty sign leaves the loop. Unit mode 3 gives G20 and mode 1
                ' gives G70. Modes 0 and 5 write nothing. Mode 2 gives G21, and any other mode
                ' gives G71.
                For nCnt = 0 To MaxAxis - 1
                    '*21/01/13 ê≥ïîà íu
                    If (s_Sign(nCnt).Length <> 0) Then
                        If (IsInch(UnitType_GC_Mode(nCnt))) Then
                            '*D_G70
                            If (IsEncoder(UnitType_GC_Mode(nCnt))) Then
                                RelaObjX = RelaObjX & GCODE_D_G20()
                            Else
                                RelaObjX = RelaObjX & GCODE_D_G70()
                            End If
                        Else
                            If (UnitType_GC_Mode(nCnt) = 0 OrElse UnitType_GC_Mode(nCnt) = 5) Then
                                Exit For
                            Else
                                '*D_G71
                                If (IsEncoder(UnitType_GC_Mode(nCnt))) Then
                                    RelaObjX = RelaObjX & GCODE_D_G21()
                                Else
                                    RelaObjX = RelaObjX & GCODE_D_G71()
                                End If
                            End If
                        End If
                        Exit For
                    End If
                Next

                ' In the two-block case the first G01 carries X and Y, and the second carries the
                ' Z value along with a Y0 word. Otherwise a single G01 carries whichever axes were
                ' selected.
                If nRotate = 1 Then
                    If c = 0 Then
                        RelaObjX = RelaObjX & GCODE_A_G01(s_Value(0), s_Value(1), "")
                    Else
                        RelaObjX = RelaObjX & GCODE_A_G01("", "0", s_Value(2))    'can not support C04 if use 0-0
                    End If
                Else
                    RelaObjX = RelaObjX & GCODE_A_G01(s_Value(0), s_Value(1), s_Value(2))
                End If
                ' The speed words and the ";" are added only after the first block. For Axis 0 and
                ' 7 the Z block therefore follows the ";" with no speed words and no terminator,
                ' as in "G91G17G01 X1.000000 Y2.000000 F0 A0 ;G91G19G01 Y0 Z3.000000 ".
                If c = 0 Then
                    ' Speed(0, 0) is written with invariant Double.ToString, so 12.5 gives "F12.5
                    ' " and the default 0 gives "F0 ".
                    RelaObjX = RelaObjX & GCODE_F(Speed(0, 0).ToString(Globalization.CultureInfo.InvariantCulture))
                    RelaObjX = RelaObjX & GCODE_A(Speed(0, 1).ToString(Globalization.CultureInfo.InvariantCulture))
                    RelaObjX = RelaObjX & ";"
                End If
            Next

            ' retv is set only after every block is complete, so a failure part-way through
            ' returns empty text rather than a partial command.
            retv = RelaObjX

        Catch ex As Exception
            _MoveRelativity = ""
            Exit Function

        End Try

        _MoveRelativity = retv

    End Function


    ''' <summary>
    ''' Unit modes 2 and 3 count as encoder modes. Every other value does not, negative values
    ''' included.
    ''' </summary>
    Public Function IsEncoder(unit_type As Integer) As Boolean
        Dim _Data As Integer

        _Data = unit_type

        Select Case _Data
            Case 2, 3
                IsEncoder = True

            Case Else
                IsEncoder = False

        End Select
    End Function
    ''' <summary>
    ''' Unit modes 1 and 3 pass this test. Together with IsEncoder, mode 3 passes both tests, mode 1
    ''' passes only this one, and mode 2 passes only IsEncoder. The move builders use that split to
    ''' choose between G20, G70, G21 and G71.
    ''' </summary>
    Public Function IsInch(unit_type As Integer) As Boolean
        Dim _Data As Integer
        _Data = unit_type

        Select Case _Data

            Case 1, 3
                IsInch = True

            Case Else
                IsInch = False

        End Select
    End Function
    '/****************************************************************************/
    ' PROCEDURE NAME  : _MoveAbsolutely (public)
    ' FUNCTION        : Move to absolutely size from absolute origin and width.
    '                   (Unit:pls / Resolution:1000pls/mm)
    ' PARAMETER       : Axis          (Input) Axis Status (Bit 1 INPUT)
    '                                   0 = All Axis Move Absolutely
    '                                   1 = X Axis Move Absolutely
    '                                   2 = Y Axis Move Absolutely
    '                                   3 = Z Axis Move Absolutely
    '                                   4 = XY Axis Move Absolutely
    '                                   5 = XZ Axis Move Absolutely
    '                                   6 = YZ Axis Move Absolutely
    '                                   7 = All Axis Move Absolutely
    '                  Value()       (Input) Axis Coordinate value
    ' RETURN          : Absolute move command.
    '/****************************************************************************/
    Public Function _MoveAbsolutely(Axis As Integer, ByRef Value() As Double) As String
        ' Uses the same block layout as _MoveRelativity, but each block opens with G90, and the
        ' second block of the all-axis case carries only the Z word. Example: Axis 5, Value {1, 0,
        ' -2}, default speeds and unit mode 2 for X give "G90G18G21G01 X1.000000 Z-2.000000 F0 A0
        ' ;".
        Dim AbsObjX As String
        Dim retv As String
        Dim nCnt As Integer
        Dim nRotate As Integer
        Dim s_Value(MaxAxis - 1) As String
        ' As in _MoveRelativity, only whether an entry is empty matters. The "+" or "-" text is
        ' never copied into the command, because F6 formatting already carries the minus sign.
        Dim s_Sign(MaxAxis - 1) As String
        Dim struct(1) As String

        Dim c As Integer = 0

        Const DefaultVal As String = ""

        AbsObjX = DefaultVal
        retv = AbsObjX
        s_Value(0) = DefaultVal
        s_Value(1) = DefaultVal
        s_Value(2) = DefaultVal

        Try
            '* Move Absolute axis check
            If (Axis < 0 OrElse Axis > 7) Then
                Throw New Exception
            Else
                ' This is the same check as in the relative move. All three entries are read, and
                ' a rounded magnitude above 999999999, or a value outside the Integer range, gives
                ' empty text.
                For nCnt = 0 To MaxAxis - 1
                    '* Check Value is positive or negative.
                    If (Value(nCnt) < 0) Then
                        s_Sign(nCnt) = "-"
                    Else
                        s_Sign(nCnt) = "+"
                    End If
                    If Math.Abs(CInt(Value(nCnt))) > 999999999 Then
                        Throw New Exception
                    End If
                Next
            End If

            nRotate = 0

            ' Axis 0 and 7 split the move into an XY block and a Z block in the YZ plane (G19).
            If (Axis = 0 OrElse Axis = 7) Then
                '* s_Value = Move Absolute value of All Axises
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                struct(0) = "XY"
                struct(1) = "YZ"
                nRotate = 1
            ElseIf (Axis = 1) Then
                '* s_Value = Move Absolute value of X Axis
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = ""
                s_Value(2) = ""
                struct(0) = "XY"
                s_Sign(1) = ""
                s_Sign(2) = ""
            ElseIf (Axis = 2) Then
                '* s_Value = Move Absolute value of Y Axis
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(0) = ""
                s_Value(2) = ""
                struct(0) = "XY"
                s_Sign(0) = ""
                s_Sign(2) = ""
            ElseIf (Axis = 3) Then
                '* s_Value = Move Absolute value of Z Axis
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(0) = ""
                s_Value(1) = ""
                struct(0) = "ZX"
                s_Sign(0) = ""
                s_Sign(1) = ""
            ElseIf (Axis = 4) Then
                '* s_Value = Move Absolute value of X and Y Axises
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = ""
                struct(0) = "XY"
                s_Sign(2) = ""
            ElseIf (Axis = 5) Then
                '* s_Value = Move Absolute value of X and Z Axises
                s_Value(0) = Value(0).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(1) = ""
                struct(0) = "ZX"
                s_Sign(1) = ""
            ElseIf (Axis = 6) Then
                '* s_Value = Move Absolute value of Y and Z Axises
                s_Value(1) = Value(1).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(2) = Value(2).ToString("F6", Globalization.CultureInfo.InvariantCulture)
                s_Value(0) = ""
                struct(0) = "YZ"
                s_Sign(0) = ""
            End If
            ' The loop runs twice when nRotate is 1 and once otherwise. struct(c) picks the plane
            ' for each pass.
            For c = 0 To nRotate
                AbsObjX = AbsObjX & GCODE_F_G90()

                If struct(c) = "XY" Then
                    AbsObjX = AbsObjX & GCODE_C_G17()
                ElseIf struct(c) = "ZX" Then
                    AbsObjX = AbsObjX & GCODE_C_G18()
                Else
                    AbsObjX = AbsObjX & GCODE_C_G19()
                End If
                '*21/01/13 ê≥ïîà íu
                For nCnt = 0 To MaxAxis - 1
                    If (s_Sign(nCnt).Length <> 0) Then
                        If (IsInch(UnitType_GC_Mode(nCnt))) Then
                            '*D_G70
                            If (IsEncoder(UnitType_GC_Mode(nCnt))) Then
                                AbsObjX = AbsObjX & GCODE_D_G20()
                            Else
                                AbsObjX = AbsObjX & GCODE_D_G70()
                            End If
                        Else
                            If (UnitType_GC_Mode(nCnt) = 0 OrElse UnitType_GC_Mode(nCnt) = 5) Then
                                Exit For
                            Else
                                '*D_G71
                                If (IsEncoder(UnitType_GC_Mode(nCnt))) Then
                                    AbsObjX = AbsObjX & GCODE_D_G21()
                                Else
                                    AbsObjX = AbsObjX & GCODE_D_G71()
                                End If
                            End If
                        End If
                        Exit For
                    End If
                Next
                If nRotate = 1 Then
                    If c = 0 Then
                        AbsObjX = AbsObjX & GCODE_A_G01(s_Value(0), s_Value(1), "")
                    Else
                        ' The Z block names Z only, so for Z = 3 and a unit mode that writes
                        ' nothing it reads "G90G19G01 Z3.000000 ".
                        AbsObjX = AbsObjX & GCODE_A_G01("", "", s_Value(2))
                    End If
                Else
                    AbsObjX = AbsObjX & GCODE_A_G01(s_Value(0), s_Value(1), s_Value(2))
                End If
                ' F and A are appended once, after the first block, followed by the command's only
                ' ";".
                If c = 0 Then
                    AbsObjX = AbsObjX & GCODE_F(Speed(0, 0).ToString(Globalization.CultureInfo.InvariantCulture))
                    AbsObjX = AbsObjX & GCODE_A(Speed(0, 1).ToString(Globalization.CultureInfo.InvariantCulture))
                    AbsObjX = AbsObjX & ";"
                End If
            Next

            retv = AbsObjX

        Catch ex As Exception
            _MoveAbsolutely = ""
            Exit Function

        End Try

        _MoveAbsolutely = retv


    End Function

    Public Function GetAxisFlg() As Integer()
        ' Turns Axis_Flg into three 0/1 flags in X, Y, Z order. Its coding differs from the Axis
        ' parameter of the move builders: here 0 is X, 1 is Y, 2 is Z, 3 is XY, 4 is XZ, 5 is YZ
        ' and 6 is XYZ. Any other value matches no Case and leaves all three flags at 0, since a
        ' new Integer array starts at zero.
        Dim bRetv(MaxAxis - 1) As Integer
        Dim vFlg As Integer

        ' Axis_Flg is read once, so the flags returned reflect its value at the moment of the
        ' call.
        vFlg = Axis_Flg

        Select Case vFlg

            Case 6 'XYZ
                bRetv(0) = 1
                bRetv(1) = 1
                bRetv(2) = 1

            Case 0 'X
                bRetv(0) = 1
                bRetv(1) = 0
                bRetv(2) = 0

            Case 1 'Y
                bRetv(1) = 1
                bRetv(0) = 0
                bRetv(2) = 0

            Case 2 'Z
                bRetv(2) = 1
                bRetv(0) = 0
                bRetv(1) = 0

            Case 3 'XY
                bRetv(0) = 1
                bRetv(1) = 1
                bRetv(2) = 0

            Case 4 'XZ
                bRetv(0) = 1
                bRetv(2) = 1
                bRetv(1) = 0

            Case 5 'YZ
                bRetv(1) = 1
                bRetv(2) = 1
                bRetv(0) = 0

        End Select


        GetAxisFlg = bRetv

    End Function
    '/****************************************************************************/
    ' PROCEDURE NAME  : _ResetLogicalOrigin (public)
    ' FUNCTION        : Reset the logical origin to current position
    '                   (Unit:pls / Resolution:1000pls/mm)
    ' PARAMETER       : Axis          (Input) Axis Status (Bit 1 INPUT)
    '                                   0 = All Axis Reset the Logical Origin.
    '                                   1 = X Axis Reset the Logical Origin.
    '                                   2 = Y Axis Reset the Logical Origin.
    '                                   3 = Z Axis Reset the Logical Origin.
    '                                   4 = XY Axis Reset the Logical Origin.
    '                                   5 = XZ Axis Reset the Logical Origin.
    '                                   6 = YZ Axis Reset the Logical Origin.
    '                                   7 = All Axis Reset the Logical Origin.
    ' RETURN          : Reset the Logical Origin command.
    '/****************************************************************************/
    Public Function _ResetLogicalOrigin(Axis As Integer) As String
        ' Builds "G54;" followed by a G92 with 0 for each axis that Axis names and GetAxisFlg
        ' marks as enabled. Example: Axis_Flg 3 (XY) with Axis 0 gives "G54;G92 X0 Y0 ". If no
        ' axis remains, GCODE_G92 returns empty text and the result is just "G54;". An Axis
        ' outside 0 to 7 gives empty text.
        Dim retv As String

        Dim s_Axis(MaxAxis - 1) As String
        Dim sCmd As String
        Dim bFlgs() As Integer
        Const DefaultVal As String = ""

        ' Every axis starts at "0". The branches below blank any axis that is either not named by
        ' Axis or not enabled in bFlgs.
        s_Axis(0) = "0" : s_Axis(1) = "0" : s_Axis(2) = "0"


        retv = DefaultVal
        ' The flags are read before the Try and before Axis is checked, so Axis_Flg is read even
        ' for an Axis that is then rejected.
        bFlgs = GetAxisFlg()

        Try
            '* Reset Logical Coordinate Origin axis check.
            If (Axis < 0 OrElse Axis > 7) Then
                Throw New Exception
            ElseIf Axis = 0 OrElse Axis = 7 Then
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""

            ElseIf Axis = 1 Then
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                s_Axis(1) = "" : s_Axis(2) = ""
            ElseIf Axis = 2 Then
                s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
                s_Axis(2) = ""

            ElseIf Axis = 3 Then
                s_Axis(0) = "" : s_Axis(1) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            ElseIf 4 = Axis Then
                s_Axis(2) = ""
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
            ElseIf 5 = Axis Then
                s_Axis(1) = ""
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            ElseIf 6 = Axis Then
                s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            End If

            ' The G54 word and its ";" are written in every accepted case, whether or not any G92
            ' word follows.
            sCmd = "G54;"
            sCmd = sCmd & GCODE_G92(s_Axis(0), s_Axis(1), s_Axis(2))

            retv = sCmd

        Catch ex As Exception           '' Error Code Check..
            _ResetLogicalOrigin = ""
            Exit Function

        End Try

        _ResetLogicalOrigin = retv
    End Function

    '/****************************************************************************/
    ' PROCEDURE NAME  : _ReturnLogicalOrigin (public)
    ' FUNCTION        : Move to the logical origin
    ' PARAMETER       : Axis          (Input) Axis Status (Bit 1 INPUT)
    '                                   0 = All Axis Return Logical Origin
    '                                   1 = X Axis Return Logical Origin
    '                                   2 = Y Axis Return Logical Origin
    '                                   3 = Z Axis Return Logical Origin
    '                                   4 = XY Axis Return Logical Origin
    '                                   5 = XZ Axis Return Logical Origin
    '                                   6 = YZ Axis Return Logical Origin
    '                                   7 = all Axis Return Logical Origin
    ' RETURN          : Logical Origin command.
    '/****************************************************************************/
    Public Function _ReturnLogicalOrigin(Axis As Integer) As String

        ' Moves the selected and enabled axes to 0 in absolute mode. X and Y go together in a G17
        ' block, and Z goes alone in a G19 block; a ";" joins the two when both are present.
        ' Example: all flags set and Axis 0 give "G90G17G01 X0 Y0 ;G90G19G01 Z0 ". Unlike the move
        ' builders, it writes no unit code, no speed words and no trailing ";".
        Dim retv As String
        Dim s_Axis(MaxAxis - 1) As String
        Dim sCmd As String
        Dim bFlgs() As Integer
        Const DefaultVal As String = ""

        s_Axis(0) = "0" : s_Axis(1) = "0" : s_Axis(2) = "0"

        retv = DefaultVal
        ' The enabled set is whatever Axis_Flg holds when this runs, using the same coding as in
        ' GetAxisFlg.
        bFlgs = GetAxisFlg()

        Try
            '* Return Logical axis check.
            If (Axis < 0 OrElse Axis > 7) Then
                Throw New Exception
            ElseIf Axis = 0 OrElse Axis = 7 Then
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            ElseIf Axis = 1 Then
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                s_Axis(1) = ""
                s_Axis(2) = ""
            ElseIf Axis = 2 Then
                s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
                s_Axis(2) = ""
            ElseIf Axis = 3 Then
                s_Axis(0) = "" : s_Axis(1) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            ElseIf 4 = Axis Then
                s_Axis(2) = ""
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
            ElseIf 5 = Axis Then
                s_Axis(1) = ""
                If bFlgs(0) <> 1 Then s_Axis(0) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            ElseIf 6 = Axis Then
                s_Axis(0) = ""
                If bFlgs(1) <> 1 Then s_Axis(1) = ""
                If bFlgs(2) <> 1 Then s_Axis(2) = ""
            End If

            sCmd = ""
            ' The XY block is built when X or Y remains. GCODE_A_G01 drops whichever of the two is
            ' empty, so X alone gives "G90G17G01 X0 ".
            If s_Axis(0) = "0" OrElse s_Axis(1) = "0" Then '20190305
                sCmd = sCmd & GCODE_F_G90() & "G17" & GCODE_A_G01(s_Axis(0), s_Axis(1), "")
            End If
            If s_Axis(2) = "0" Then
                ' sCmd.Length is used as a Boolean here. A nonzero length means an XY block is
                ' already present and needs a ";" before the Z block.
                If sCmd.Length Then
                    sCmd = sCmd & ";"
                End If
                sCmd = sCmd & GCODE_F_G90() & "G19" & GCODE_A_G01("", "", s_Axis(2))
            End If
            If s_Axis(0) = "" AndAlso s_Axis(1) = "" AndAlso s_Axis(2) = "" Then
                sCmd = ""
            End If
            retv = sCmd

        Catch ex As Exception           '' Error Code Check.
            _ReturnLogicalOrigin = ""
            Exit Function

        End Try

        _ReturnLogicalOrigin = retv

    End Function

    '/****************************************************************************/
    ' PROCEDURE NAME  : _StopStageEmergency (public)
    ' FUNCTION        : Stop all axis stages emergency.
    ' PARAMETER       : Nothing
    ' RETURN          : Emergency stop command.
    '/****************************************************************************/
    Public Function _StopStageEmergency() As String

        ' Fixed text, with no axis selection or validation.
        Return "L:E"
    End Function


    '/****************************************************************************/
    ' PROCEDURE NAME  : _StopStage (public)
    ' FUNCTION        : Stop stage motion.
    ' PARAMETER       : Axis          (Input) Axis Status (Bit 1 INPUT)
    '                                   0 = All Axis Stop motion.
    '                                   1 = X Axis Stop motion.
    '                                   2 = Y Axis Stop motion.
    '                                   3 = Z Axis Stop motion.
    '                                   4 = XY Axis Stop motion.
    '                                   5 = XZ Axis Stop motion.
    '                                   6 = YZ Axis Stop motion.
    '                                   7 = all axis stop motion.

    ' RETURN          : Stage stop command.
    '/****************************************************************************/
    Public Function _StopStage(Axis As Integer) As String

        ' Returns "M30", taken from GCODE_M30.
        Dim retv As String
        Dim s_stopObj As String
        Const DefaultVal As String = ""

        retv = DefaultVal
        Try
            '* Stop the stage motion
            s_stopObj = GCODE_M30()
            retv = s_stopObj
        Catch ex As Exception           '' Error Code Check..
            _StopStage = ""
            Exit Function

        End Try

        _StopStage = retv

    End Function

    '/****************************************************************************/
    ' PROCEDURE NAME  : Wait (public)
    ' FUNCTION        : Wait Time
    ' PARAMETER       : waittime output  0 to 99999999 (ms)
    ' RETURN          : Dwell command
    '/****************************************************************************/
    Public Function Wait(ByRef wTime As Double) As String

        ' Passes wTime to G04 as X, written with Double.ToString and ".", so fractions carry
        ' through.
        Return GCODE_G04_X(wTime)
    End Function


    '/****************************************************************************/
    ' PROCEDURE NAME  : StatusQ (public)
    ' FUNCTION        : Get detailed status
    ' PARAMETER       : None.
    ' RETURN          : Status1 command.
    '/****************************************************************************/
    Public Function StatusQ() As String
        ' Returns "Q:". Status2 and Status3 return the same text.
        Return "Q:"
    End Function

    ''' <summary>
    ''' Same "Q:" text as StatusQ.
    ''' </summary>
    Public Function Status2() As String
        Return "Q:"
    End Function

    ''' <summary>
    ''' Same "Q:" text as StatusQ.
    ''' </summary>
    Public Function Status3() As String
        Return "Q:"
    End Function


    '/****************************************************************************/
    ' PROCEDURE NAME  : _InsideInformation (public)
    ' FUNCTION        : Read the Inside information or Function Definition
    ' PARAMETER       : Func          (Input) Function symbol or Inside name
    '                   Para1         [Input] Function Parameter 1(Optional)
    '                   Para2         [Input] Function Parameter 2(Optional)
    '                   Para3         [Input] Function Parameter 3(Optional)
    ' RETURN          : Inside Data:
    '/****************************************************************************/
    Public Function _InsideInformation(Func As String, Optional Para1 As String = "", Optional Para2 As String = "", Optional Para3 As String = "") As String
        ' Starts from "?:" and appends Func and the three optional parameters with no separators,
        ' so Func "A" with Para1 "1" gives "?:A1". An empty or Nothing Func gives empty text. A
        ' Nothing parameter joins as empty, because the & operator treats Nothing as an empty
        ' string.
        Dim retv As String
        Dim myStr As String

        Const DefaultVal As String = "?:"
        myStr = DefaultVal

        retv = myStr

        Try
            '* Inside Function check.
            If (Func Is Nothing OrElse Func = "") Then
                Throw New Exception
            Else
                myStr = myStr & Func & Para1 & Para2 & Para3
            End If
            retv = myStr
        Catch ex As Exception
            _InsideInformation = ""
            Exit Function

        End Try

        _InsideInformation = retv
    End Function


    '/****************************************************************************/
    ' PROCEDURE NAME  : RemoteControl (public)
    ' FUNCTION        : Remote control
    ' PARAMETER       : Func          (Input) Function symbol
    '                   PgNumber      [Input] Program Number Specified
    ' RETURN          : Program command.
    '/****************************************************************************/
    Public Function RemoteControl(ByRef Func As ProgramFunction, Optional ByRef PgNumber As ProgramNo = ProgramNo.Number1) As String

        ' Maps each ProgramFunction value to a fixed "P:" command. Only PgNumber uses the program
        ' number, and it appends that number's numeric value, so ProgramNo.Number2 gives "P:P2". A
        ' value outside the enum falls through to Case Else and gives empty text.
        Dim retv As String
        Select Case Func
            Case Is = ProgramFunction.Remote
                retv = "P:R"
            Case Is = ProgramFunction.Host
                retv = "P:H"
            Case Is = ProgramFunction.PgNumber
                retv = "P:P" & PgNumber
            Case Is = ProgramFunction.PgStart
                retv = "P:S"
            Case Is = ProgramFunction.PgEnd
                retv = "P:E"
            Case Is = ProgramFunction.PgPauseOn
                retv = "P:U0"
            Case Is = ProgramFunction.PgPauseOff
                retv = "P:U1"
            Case Is = ProgramFunction.PgCompNo
                retv = "P:C0"
            Case Is = ProgramFunction.PgCompYes
                retv = "P:C1"


            Case Is = ProgramFunction.TrgNo
                retv = "P:T0"
            Case Is = ProgramFunction.TrgYes
                retv = "P:T1"
            Case Else
                retv = ""
        End Select
        RemoteControl = retv
    End Function
    Public Function _RemoteControl(Cmd As String, Optional PgNum As Integer = 1) As String
        ' A string form of RemoteControl that appends Cmd to "P:" without checking its content, so
        ' "S" gives "P:S". Only "P" takes PgNum, which must be 1 to 8: PgNum 3 gives "P:P3", while
        ' 0 or 9 gives empty text. An empty or Nothing Cmd also gives empty text.
        Dim retv As String
        Dim sCmd As String

        Const DefaultVal As String = "P:"

        retv = DefaultVal
        sCmd = DefaultVal

        Try
            If (Cmd Is Nothing OrElse Cmd = "") Then
                Throw New Exception
            ElseIf Cmd = "P" Then
                If Not (PgNum > 0 AndAlso PgNum < 9) Then Throw New Exception
                sCmd = sCmd & Cmd & PgNum.ToString

            Else
                sCmd = sCmd & Cmd
            End If
            retv = sCmd
        Catch ex As Exception
            _RemoteControl = ""
            Exit Function

        End Try

        _RemoteControl = retv


    End Function

    '/****************************************************************************/
    ' PROCEDURE NAME  : _ControlMode(public)
    ' FUNCTION        : Set Control Mode between Manual,Remote and Host
    ' PARAMETER       : Mode        : Manual  "MODE:MANUAL"
    '                                 Remote  "MODE:REMOTE"
    '                                 Host    "MODE:HOST"
    ' RETURN          : Control Setting command.
    '/****************************************************************************/
    Public Function _ControlMode(Mode As String) As String
        ' The result starts as the "MODE:" prefix and is replaced by empty text on every failure
        ' path.
        Dim retv As String
        Const DefaultVal As String = "MODE:"
        Dim s_ModeName As String
        retv = DefaultVal

        Try
            ' The match is case-insensitive, so "host" gives "MODE:HOST". An unknown name gives
            ' empty text. A Nothing Mode throws on ToUpper, and the Catch returns empty text.
            s_ModeName = Mode.ToUpper
            Select Case s_ModeName

                Case "HOST", "MANUAL", "REMOTE"
                    retv = retv & s_ModeName

                Case Else
                    retv = ""

            End Select


        Catch ex As Exception
            _ControlMode = ""
            Exit Function
        End Try

        _ControlMode = retv

    End Function

    Public Function MemorySwitch(ByRef Number As Short, ByRef Data As Short) As String
        ' Joins both Short values as decimal text with no range check. Number 3 and Data 1 give
        ' "B:P3P1", and a Data of -1 gives "B:P3P-1".
        Dim ReturnData As String
        ReturnData = "B:P" & Number & "P" & Data
        MemorySwitch = ReturnData
    End Function

    '/****************************************************************************/
    ' PROCEDURE NAME  : _IDN (public)
    ' FUNCTION        : Get Device ID
    ' PARAMETER       : None.
    ' RETURN          : IDN command(*IDN)
    '/****************************************************************************/
    Public Function _IDN() As String
        ' Returns the fixed identification query text.
        Return "*IDN?"
    End Function

#Region "Status Function"

    Public Function Get_Coordinate_Value(Qstatus As String, Axes As AxisNumber3) As String
        ' Passes the status text and axis number to In4Get_Coordinate_Value and returns its result
        ' unchanged. No checking happens at this level.
        Dim ReturnValue As String
        ReturnValue = In4Get_Coordinate_Value(Qstatus, Axes)
        Get_Coordinate_Value = ReturnValue
    End Function

    Public Function Get_Stage_Status(Qstatus As String, ACKNumber As Short) As String

        ' Passes the status text and ACKNumber to In4Get_Stage_Status and returns its result
        ' unchanged.
        Dim ReturnValue As String
        ReturnValue = In4Get_Stage_Status(Qstatus, ACKNumber)

        Get_Stage_Status = ReturnValue
    End Function
#End Region

#Region "G CODE G00 CMD"

    '/****************************************************************************/
    ' PROCEDURE NAME  : GCODE_A_G00 (public)
    ' FUNCTION        : Get the G00 X Y Z command
    ' PARAMETER       : x -99999999～99999999
    '                   y -99999999～99999999
    '                   z -99999999～99999999
    ' RETURN          : char * sCmd G00 X#########Y########Z#########
    '/****************************************************************************/
    Public Function GCODE_A_G00(x As String, y As String, z As String) As String
        ' Needs all three values: an empty x, y or z gives empty text. The words are separated by
        ' spaces with no trailing space, e.g. "G00 X1 Y2 Z3".
        Dim GetA_G01 As String

        GetA_G01 = "G00 "
        Try
            ' Comparing with vbNullString is true for both Nothing and "". A Nothing argument is
            ' therefore rejected here, and Length is never read on it.
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If

            GetA_G01 = GetA_G01 & "X" & x & " Y" & y & " Z" & z

        Catch ex As Exception
            GetA_G01 = ""

        End Try

        Return GetA_G01
    End Function
#End Region

#Region "G CODE G01 CMD"

    '/****************************************************************************/
    ' PROCEDURE NAME  : GCODE_A_G01 (public)
    ' FUNCTION        : Get the G01 X Y Z command
    ' PARAMETER       : XYZ -99999999～99999999
    ' RETURN          : char * sCmd G01 X#########Y########Z#########
    '/****************************************************************************/
    Public Function GCODE_A_G01(x As String, y As String, z As String) As String
        ' Unlike G00, any axis may be left out. Each non-empty value adds its letter, its value
        ' and a space, so ("1", "", "3") gives "G01 X1 Z3 ". If all three are empty, the result is
        ' empty text.
        Dim GetA_G01 As String

        GetA_G01 = "G01 "
        Try
            ' Only the all-empty case is caught here. One Nothing among non-empty values fails on
            ' Length below, and the Catch returns empty text.
            If x = vbNullString AndAlso y = vbNullString AndAlso z = vbNullString Then
                Throw New Exception
            End If
            ' Length is used as a Boolean, where nonzero means the word is present.
            If x.Length Then
                GetA_G01 = GetA_G01 & "X" & x & " "
            End If
            If y.Length Then
                GetA_G01 = GetA_G01 & "Y" & y & " "
            End If
            If z.Length Then
                GetA_G01 = GetA_G01 & "Z" & z & " "
            End If

        Catch ex As Exception
            GetA_G01 = ""

        End Try

        Return GetA_G01
    End Function
#End Region

#Region "G02 Command"

    Public Function GCODE_A_G02_ARC_R_G17(x As String, y As String, r As String) As String
        ' G02 arc in the XY plane given by end point and radius. All three arguments are required
        ' and are written without spaces, e.g. x "10", y "0", r "5" give "G17G02X10Y0R5". Any
        ' empty or Nothing argument gives empty text.
        Dim GetA_G01 As String

        GetA_G01 = "G17G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "R" & r

        Catch ex As Exception
            GetA_G01 = ""


        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_ARC_R_G18(x As String, z As String, r As String) As String
        ' XZ-plane version of the same pattern: x "10", z "0", r "5" give "G18G02X10Z0R5". Every
        ' argument is required.
        Dim GetA_G01 As String
        GetA_G01 = "G18G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_ARC_R_G19(y As String, z As String, r As String) As String


        ' YZ-plane version, written as "G19G02Y..Z..R..". Every argument is required.
        Dim GetA_G01 As String
        GetA_G01 = "G19G02"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function

    Public Function GCODE_A_G02_ARC_C_G17(x As String, y As String, i As String, j As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G17G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "I" & i & "J" & j
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_ARC_C_G18(x As String, z As String, i As String, k As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G18G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "I" & i & "K" & k
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_ARC_C_G19(y As String, z As String, j As String, k As String) As String
        ' YZ offset form, with J and K written after Y and Z. All four arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G19G02"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "J" & j & "K" & k
        Catch ex As Exception

            GetA_G01 = ""

        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_HELICAL_R_G17(x As String, y As String, z As String, r As String) As String
        ' Helical form, with Z written after X and Y and before R, e.g. "G17G02X10Y0Z-1R5". The
        ' checks run in the order x, y, r, z, but any empty argument gives empty text whichever it
        ' is.
        Dim GetA_G01 As String
        GetA_G01 = "G17G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "Z" & z & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_HELI_R_G18(x As String, z As String, y As String, r As String) As String
        ' Written as X, Z, Y, R: the two plane axes first, then the third axis, then the radius.
        Dim GetA_G01 As String
        GetA_G01 = "G18G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "Y" & y & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_HELI_R_G19(y As String, z As String, x As String, r As String) As String
        ' Written as Y, Z, X, R. All four arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G19G02"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "X" & x & "R" & r

        Catch ex As Exception
            GetA_G01 = ""

        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_HELI_C_G17(x As String, y As String, z As String, i As String, j As String) As String
        ' Written as X, Y, Z, I, J. All five arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G17G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "Z" & z & "I" & i & "J" & j

        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_HELI_C_G18(x As String, z As String, y As String, i As String, k As String) As String
        ' Written as X, Z, Y, I, K. All five arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G18G02"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "Y" & y & "I" & i & "K" & k
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G02_HELI_C_G19(y As String, z As String, x As String, j As String, k As String) As String
        ' Written as Y, Z, X, J, K. All five arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G19G02"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "X" & x & "J" & j & "K" & k
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function

#End Region

#Region "G3 CMD"

    Public Function GCODE_A_G03_ARC_R_G17(x As String, y As String, r As String) As String
        ' Same pattern as the G02 builders, with G03 in place of G02: "G17G03X10Y0R5".
        Dim GetA_G01 As String
        GetA_G01 = "G17G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_ARC_R_G18(x As String, z As String, r As String) As String
        ' XZ radius form: "G18G03X..Z..R..". Every argument is required.
        Dim GetA_G01 As String
        GetA_G01 = "G18G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_ARC_R_G19(y As String, z As String, r As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G19G03"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_ARC_C_G17(x As String, y As String, i As String, j As String) As String
        ' XY offset form: "G17G03X..Y..I..J..". All four arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G17G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "I" & i & "J" & j
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_ARC_C_G18(x As String, z As String, i As String, k As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G18G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "I" & i & "K" & k
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_ARC_C_G19(y As String, z As String, j As String, k As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G19G03"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "J" & j & "K" & k
        Catch ex As Exception

            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_HELICAL_R_G17(x As String, y As String, z As String, r As String) As String
        ' Helical XY form, with Z placed before R. Any empty argument gives empty text.
        Dim GetA_G01 As String
        GetA_G01 = "G17G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "Z" & z & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try

        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_HELI_R_G18(x As String, z As String, y As String, r As String) As String
        ' Written as X, Z, Y, R, matching the G02 version.
        Dim GetA_G01 As String
        GetA_G01 = "G18G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "Y" & y & "R" & r

        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_HELI_R_G19(y As String, z As String, x As String, r As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G19G03"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "X" & x & "R" & r
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_HELI_C_G17(x As String, y As String, z As String, i As String, j As String) As String
        ' Written as X, Y, Z, I, J. All five arguments are required.
        Dim GetA_G01 As String
        GetA_G01 = "G17G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Y" & y & "Z" & z & "I" & i & "J" & j
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_HELI_C_G18(x As String, z As String, y As String, i As String, k As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G18G03"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "X" & x & "Z" & z & "Y" & y & "I" & i & "K" & k
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function
    Public Function GCODE_A_G03_HELI_C_G19(y As String, z As String, x As String, j As String, k As String) As String
        Dim GetA_G01 As String
        GetA_G01 = "G19G03"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If
            GetA_G01 = GetA_G01 & "Y" & y & "Z" & z & "X" & x & "J" & j & "K" & k
        Catch ex As Exception
            GetA_G01 = ""
        End Try
        Return GetA_G01
    End Function

#End Region

#Region "G04 Command"

    Public Function GCODE_G04_X(x As Double) As String
        ' The invariant culture keeps "." as the decimal point, so 0.5 gives "G04 X0.5" and 250
        ' gives "G04 X250".
        GCODE_G04_X = "G04 " & "X" & x.ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
    Public Function GCODE_G04_P(p As Integer) As String
        ' There is no range check: 100 gives "G04 P100".
        GCODE_G04_P = "G04 " & "P" & p.ToString
    End Function

#End Region

#Region "G11 Command"

    Public Function GCODE_A_G11_G17(x As String, y As String) As String
        ' Two-axis G11 in the XY plane. Both values are required and are written without spaces,
        ' e.g. "G17G11X5Y5".
        Dim GetA_G11 As String
        GetA_G11 = "G17G11"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If

            GetA_G11 = GetA_G11 & "X" & x & "Y" & y

        Catch ex As Exception
            GetA_G11 = ""
        End Try

        Return GetA_G11
    End Function
    Public Function GCODE_A_G11_G18(x As String, z As String) As String
        ' XZ version: "G18G11X..Z..". Both values are required.
        Dim GetA_G11 As String
        GetA_G11 = "G18G11"
        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If

            GetA_G11 = GetA_G11 & "X" & x & "Z" & z

        Catch ex As Exception
            GetA_G11 = ""
        End Try

        Return GetA_G11
    End Function
    Public Function GCODE_A_G11_G19(y As String, z As String) As String
        ' YZ version: "G19G11Y..Z..". Both values are required.
        Dim GetA_G11 As String
        GetA_G11 = "G19G11"
        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If

            GetA_G11 = GetA_G11 & "Y" & y & "Z" & z

        Catch ex As Exception
            GetA_G11 = ""
        End Try

        Return GetA_G11
    End Function

#End Region

#Region "G12 Command"

    Public Function GCODE_A_G12_R_G17(x As String, y As String, r As String) As String
        ' G12 in the XY plane with a radius. x, y and r are all required, e.g. "G17G12X0Y0R3".
        Dim GetA_G12 As String

        GetA_G12 = "G17G12"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G12 = GetA_G12 & "X" & x & "Y" & y & "R" & r

        Catch ex As Exception
            GetA_G12 = ""
        End Try

        Return GetA_G12
    End Function
    Public Function GCODE_A_G12_R_G18(x As String, z As String, r As String) As String
        Dim GetA_G12 As String

        GetA_G12 = "G18G12"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G12 = GetA_G12 & "X" & x & "Z" & z & "R" & r

        Catch ex As Exception
            GetA_G12 = ""
        End Try

        Return GetA_G12
    End Function
    Public Function GCODE_A_G12_R_G19(y As String, z As String, r As String) As String
        Dim GetA_G12 As String

        GetA_G12 = "G19G12"

        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G12 = GetA_G12 & "Y" & y & "Z" & z & "R" & r

        Catch ex As Exception
            GetA_G12 = ""
        End Try

        Return GetA_G12
    End Function
    Public Function GCODE_A_G12_C_G17(x As String, y As String, i As String, j As String) As String
        Dim GetA_G12 As String

        GetA_G12 = "G17G12"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If

            GetA_G12 = GetA_G12 & "X" & x & "Y" & y & "I" & i & "J" & j

        Catch ex As Exception
            GetA_G12 = ""
        End Try

        Return GetA_G12
    End Function
    Public Function GCODE_A_G12_C_G18(x As String, z As String, i As String, k As String) As String
        Dim GetA_G12 As String

        GetA_G12 = "G18G12"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If

            GetA_G12 = GetA_G12 & "X" & x & "Z" & z & "I" & i & "K" & k

        Catch ex As Exception
            GetA_G12 = ""
        End Try

        Return GetA_G12
    End Function
    Public Function GCODE_A_G12_C_G19(y As String, z As String, j As String, k As String) As String
        Dim GetA_G12 As String

        GetA_G12 = "G19G12"

        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If

            GetA_G12 = GetA_G12 & "Y" & y & "Z" & z & "J" & j & "K" & k

        Catch ex As Exception
            GetA_G12 = ""
        End Try

        Return GetA_G12
    End Function

#End Region

#Region "G13 Command"

    Public Function GCODE_A_G13_R_G17(x As String, y As String, r As String) As String
        ' Same builders as G12, with G13 in place of G12: "G17G13X0Y0R3".
        Dim GetA_G13 As String
        GetA_G13 = "G17G13"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G13 = GetA_G13 & "X" & x & "Y" & y & "R" & r

        Catch ex As Exception
            GetA_G13 = ""
        End Try
        Return GetA_G13
    End Function
    Public Function GCODE_A_G13_R_G18(x As String, z As String, r As String) As String
        Dim GetA_G13 As String

        GetA_G13 = "G18G13"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G13 = GetA_G13 & "X" & x & "Z" & z & "R" & r

        Catch ex As Exception
            GetA_G13 = ""
        End Try

        Return GetA_G13
    End Function
    Public Function GCODE_A_G13_R_G19(y As String, z As String, r As String) As String
        Dim GetA_G13 As String

        GetA_G13 = "G19G13"

        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If r = vbNullString OrElse r.Length = 0 Then
                Throw New Exception
            End If

            GetA_G13 = GetA_G13 & "Y" & y & "Z" & z & "R" & r

        Catch ex As Exception
            GetA_G13 = ""
        End Try

        Return GetA_G13
    End Function
    Public Function GCODE_A_G13_C_G17(x As String, y As String, i As String, j As String) As String
        ' Offset form: "G17G13X..Y..I..J..". All four arguments are required.
        Dim GetA_G13 As String

        GetA_G13 = "G17G13"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If

            GetA_G13 = GetA_G13 & "X" & x & "Y" & y & "I" & i & "J" & j

        Catch ex As Exception
            GetA_G13 = ""
        End Try

        Return GetA_G13
    End Function
    Public Function GCODE_A_G13_C_G18(x As String, z As String, i As String, k As String) As String
        Dim GetA_G13 As String

        GetA_G13 = "G18G13"

        Try
            If x = vbNullString OrElse x.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If i = vbNullString OrElse i.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If

            GetA_G13 = GetA_G13 & "X" & x & "Z" & z & "I" & i & "K" & k

        Catch ex As Exception
            GetA_G13 = ""
        End Try

        Return GetA_G13
    End Function
    Public Function GCODE_A_G13_C_G19(y As String, z As String, j As String, k As String) As String
        Dim GetA_G13 As String

        GetA_G13 = "G19G13"

        Try
            If y = vbNullString OrElse y.Length = 0 Then
                Throw New Exception
            End If
            If z = vbNullString OrElse z.Length = 0 Then
                Throw New Exception
            End If
            If j = vbNullString OrElse j.Length = 0 Then
                Throw New Exception
            End If
            If k = vbNullString OrElse k.Length = 0 Then
                Throw New Exception
            End If

            GetA_G13 = GetA_G13 & "Y" & y & "Z" & z & "J" & j & "K" & k

        Catch ex As Exception
            GetA_G13 = ""
        End Try

        Return GetA_G13
    End Function

#End Region

#Region "G15 Command"

    Public Function GCODE_B_G15() As String
        ' Fixed code word with no arguments.
        Return "G15"
    End Function

#End Region

#Region "G16 Command"

    Public Function GCODE_B_G16() As String
        Return "G16"
    End Function

#End Region

#Region "C17 Cmd"

    Public Function GCODE_C_G17() As String
        ' Plane word that the move builders insert for "XY" blocks.
        Return "G17"
    End Function

#End Region

#Region "C18 Cmd"

    Public Function GCODE_C_G18() As String
        ' Plane word that the move builders insert for "ZX" blocks.
        Return "G18"
    End Function

#End Region

#Region "C19 Cmd"

    Public Function GCODE_C_G19() As String
        ' Plane word that the move builders insert for "YZ" blocks and for the Z block of the
        ' all-axis case.
        Return "G19"
    End Function

#End Region

#Region " G20/G70 Cmd"

    Public Function GCODE_D_G20() As String
        ' Written by the move builders for unit mode 3.
        Return "G20"
    End Function
    Public Function GCODE_D_G70() As String
        ' Written by the move builders for unit mode 1.
        Return "G70"
    End Function

#End Region

#Region "G21/G71 Cmd"

    Public Function GCODE_D_G21() As String
        ' Written by the move builders for unit mode 2.
        Return "G21"
    End Function
    Public Function GCODE_D_G71() As String
        ' Written by the move builders for any unit mode other than 0, 1, 2, 3 and 5.
        Return "G71"
    End Function

#End Region

#Region "G28 Cmd"

    Public Function GCODE_G28(x As String, y As String, z As String) As String
        ' Unlike G92 and G01, there is no all-empty check, so three empty values give just "G28 ".
        ' A Nothing value throws on Length and gives empty text.
        Dim GetA_G28 As String
        GetA_G28 = "G28 "
        Try
            If x.Length Then
                GetA_G28 = GetA_G28 & "X" & x & " "
            End If
            If y.Length Then
                GetA_G28 = GetA_G28 & "Y" & y & " "
            End If
            If z.Length Then
                GetA_G28 = GetA_G28 & "Z" & z & " "
            End If

        Catch ex As Exception
            GetA_G28 = ""
        End Try
        Return GetA_G28
    End Function
#End Region

#Region "G53 Cmd"

    Public Function GCODE_G53() As String
        ' _ReturnOrigin places this word before G91 and G28.
        Return "G53"
    End Function

#End Region

#Region "G54~G59 Cmd"

    Public Function GCODE_E_G54() As String
        Return "G54"
    End Function
    Public Function GCODE_E_G55() As String
        Return "G55"
    End Function
    Public Function GCODE_E_G56() As String
        Return "G56"
    End Function
    Public Function GCODE_E_G57() As String
        Return "G57"
    End Function
    Public Function GCODE_E_G58() As String
        Return "G58"
    End Function
    Public Function GCODE_E_G59() As String
        Return "G59"
    End Function

#End Region

#Region "G90 Cmd,G91 Cmd"

    Public Function GCODE_F_G90() As String
        ' Opens each block of _MoveAbsolutely and both blocks of _ReturnLogicalOrigin.
        Return "G90"
    End Function
    Public Function GCODE_F_G91() As String
        ' Opens each block of _MoveRelativity, and follows G53 in _ReturnOrigin.
        Return "G91"
    End Function

#End Region

#Region "G92 Cmd"

    Public Function GCODE_G92(x As String, y As String, z As String) As String
        ' Same layout as GCODE_A_G01: each non-empty value adds its letter, its value and a space.
        ' If all three are empty, the result is empty text, and _ResetLogicalOrigin then returns
        ' only "G54;".
        Dim GetA_G92 As String

        GetA_G92 = "G92 "
        Try
            If x = vbNullString AndAlso y = vbNullString AndAlso z = vbNullString Then
                Throw New Exception
            End If
            If x.Length Then
                GetA_G92 = GetA_G92 & "X" & x & " "
            End If
            If y.Length Then
                GetA_G92 = GetA_G92 & "Y" & y & " "
            End If
            If z.Length Then
                GetA_G92 = GetA_G92 & "Z" & z & " "
            End If

        Catch ex As Exception
            GetA_G92 = ""
        End Try
        Return GetA_G92
    End Function

#End Region

#Region "F Cmd"

    Public Function GCODE_F(f As String) As String
        ' Appends the value and a trailing space, e.g. "F12.5 ". An empty or Nothing value gives
        ' empty text.
        Dim GetA_G92 As String
        GetA_G92 = "F"
        Try
            If f = vbNullString OrElse f.Length = 0 Then
                Throw New Exception
            End If
            GetA_G92 = GetA_G92 & f & " "

        Catch ex As Exception
            GetA_G92 = ""
        End Try
        Return GetA_G92
    End Function
#End Region

#Region "A Cmd"

    Public Function GCODE_A(a As String) As String
        ' Same as GCODE_F but with the letter A; the move builders pass it Speed(0, 1). An empty
        ' or Nothing value gives empty text.
        Dim sCmd As String

        sCmd = "A"

        Try
            If a = vbNullString OrElse a.Length = 0 Then
                Throw New Exception
            End If
            sCmd = sCmd & a & " "

        Catch ex As Exception
            sCmd = ""
        End Try

        Return sCmd
    End Function
#End Region

#Region "C Cmd"

    Public Function GCODE_C00() As String
        ' Fixed C code words. Each returns its own text and takes no arguments.
        Return "C00"
    End Function

    Public Function GCODE_C01() As String
        Return "C01"
    End Function
    Public Function GCODE_C02() As String
        Return "C02"
    End Function
    Public Function GCODE_C03() As String
        Return "C03"
    End Function
    Public Function GCODE_C04() As String
        Return "C04"
    End Function
    Public Function GCODE_C05() As String
        Return "C05"
    End Function
    Public Function GCODE_C06() As String
        Return "C06"
    End Function
    Public Function GCODE_C07() As String
        Return "C07"
    End Function
    Public Function GCODE_C08() As String
        Return "C08"
    End Function
    Public Function GCODE_C10() As String
        Return "C10"
    End Function

#End Region

#Region "M02 End of program cmd"

    Public Function GCODE_M02() As String
        Return "M02"
    End Function

#End Region

#Region "M30 Program Stop Cmd"

    Public Function GCODE_M30() As String
        ' _StopStage returns this text.
        Return "M30"
    End Function

#End Region

#Region "M80 Program start"

    Public Function GCODE_M80() As String
        Return "M80"
    End Function

#End Region


End Class
