''' <summary>
''' Holds shared numeric codes for axes, registers, trigger modes, arc divisions, inputs, page
''' checks, coordinate modes and limit sensors, plus helpers that turn controller reply strings into
''' single values. Direction helpers map a number or flag to a "+" or "-" sign. Fixed-layout readers
''' cut a 10-character coordinate or a one-character status out of a reply at set offsets chosen by
''' axis or acknowledge number. Comma-field readers first drop everything from the first occurrence
''' of IOobj.delimiter, split the rest on commas, check the field count and return one field. Every
''' function works only on its arguments and that delimiter, so calls can come in any order.
''' </summary>
Module mdlMarkCOM

    ' #####################################################################
    ' #####################################################################
    '
    '              This subroutine is made for common usage
    '         of MarkCOM user defined command and sample code.
    '
    ' #####################################################################
    ' #####################################################################

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   MarkCOM special constant values   @@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const TORVOVIA8 As Short = 1

    Public Const Ax1 As Short = 1                                           ' Axis  1
    Public Const Ax2 As Short = 2                                           ' Axis  2
    Public Const Ax3 As Short = 3                                           ' Axis  3
    Public Const Ax4 As Short = 4                                           ' Axis  4
    Public Const Ax5 As Short = 5                                           ' Axis  5
    Public Const Ax6 As Short = 6                                           ' Axis  6
    Public Const Ax7 As Short = 7                                           ' Axis  7
    Public Const Ax8 As Short = 8                                           ' Axis  8
    Public Const AxW As Short = 0                                           ' WAIT  Axis  0

    Public Const Rg1 As Short = 1                                           ' Registor 1
    Public Const Rg2 As Short = 2                                           ' Registor 2

    Public Const TrgTim As Short = 1                                        ' Trigger Time mode
    Public Const TrgPls As Short = 2                                        ' Trigger Pulse mode
    Public Const TrgStp As Short = 3                                        ' Trigger Step mode
    Public Const TrgOut As Short = 4                                        ' Trigger Input DO mode

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   Interpolation Constant Value   @@@@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const Div1 As Short = 1                                          ' Circle 1/1 Arc
    Public Const Div2 As Short = 2                                          ' Circle 1/2 Arc
    Public Const Div4 As Short = 4                                          ' Circle 1/4 Arc
    Public Const Div5 As Short = 5                                          ' Circle 1/5 Arc
    Public Const Div8 As Short = 8                                          ' Circle 1/8 Arc
    Public Const Div10 As Short = 10                                        ' Circle 1/10 Arc
    Public Const Div20 As Short = 20                                        ' Circle 1/20 Arc
    Public Const Div25 As Short = 25                                        ' Circle 1/25 Arc
    Public Const Div40 As Short = 40                                        ' Circle 1/40 Arc
    Public Const Div50 As Short = 50                                        ' Circle 1/50 Arc
    Public Const Div80 As Short = 80                                        ' Circle 1/80 Arc
    Public Const Div100 As Short = 100                                      ' Circle 1/100 Arc
    Public Const Div125 As Short = 125                                      ' Circle 1/125 Arc
    Public Const Div200 As Short = 200                                      ' Circle 1/200 Arc
    Public Const Div250 As Short = 250                                      ' Circle 1/250 Arc

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   Digital Input Constant     @@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const InV As Short = 1
    Public Const InVS As Short = 2
    Public Const InP As Short = 3
    Public Const InS As Short = 4
    Public Const InD As Short = 5
    Public Const InB As Short = 6
    Public Const InN As Short = 7
    Public Const InZ As Short = 8
    Public Const InL As Short = 9

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   PgNO check constant                          @@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const PgR As Short = 1
    Public Const PgH As Short = 2
    Public Const PgP As Short = 3
    Public Const PgS As Short = 4
    Public Const PgE As Short = 5
    Public Const PgU0 As Short = 6
    Public Const PgU1 As Short = 7
    Public Const PgC0 As Short = 8
    Public Const PgC1 As Short = 9
    Public Const PgT0 As Short = 10
    Public Const PgT1 As Short = 11

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   ANSWER 1 and 2  constants    @@@@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const PgN1 As Short = 1
    Public Const PgN2 As Short = 2

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   Profile coordinate fixed     @@@@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const fPg As Short = 1
    Public Const fMe As Short = 2

    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   Limit sensor constants       @@@@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Const UpL As Short = 0
    ''' <summary>
    ''' UpL and DwL are 0 and 1, so this pair starts from zero while most groups above start from 1.
    ''' </summary>
    Public Const DwL As Short = 1


    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    ' @@@   Interpret Dir Status Parameter Value    @@@@@@@@@@@@@
    ' @@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
    Public Function GetAxisDir(ByRef Value As Integer) As String

        ' Zero counts as positive, so only strictly negative values give "-"; the ByRef argument
        ' is only read, never changed.
        If Value < 0 Then
            GetAxisDir = "-"
        Else
            GetAxisDir = "+"
        End If

    End Function

    ''' <summary>
    ''' No return type is declared, so the result comes back as Object holding a string; False maps
    ''' to "-" and True to "+".
    ''' </summary>
    Public Function GetAxisDir2(ByRef Value As Boolean)

        If Value = False Then
            GetAxisDir2 = "-"
        Else
            GetAxisDir2 = "+"
        End If

    End Function

    Public Function GetAxisDir3(ByRef Value As Double) As String

        ' Same rule as GetAxisDir for Double values; negative zero is not less than 0, so it also
        ' gives "+".
        If Value < 0 Then
            GetAxisDir3 = "-"
        Else
            GetAxisDir3 = "+"
        End If

    End Function

    Public Function in2Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String

        ' The reply holds two 10-character coordinate fields at positions 1 and 12 and
        ' one-character status values at 23, 25 and 27. 27 is therefore the shortest length for
        ' which every offset can be read, and shorter replies yield "0".
        If Len(Qstatus) < 27 Then
            in2Get_Coordinate_Value = "0"
            Exit Function
        End If

        ' Axes above 2 gives "0", while 1, 0 or any negative value falls through to the first
        ' field.
        If Axes > 2 Then
            in2Get_Coordinate_Value = "0"
            Exit Function
        End If

        Dim OffsetPtr As Short
        If Axes = 2 Then
            OffsetPtr = 12
        Else
            OffsetPtr = 1
        End If

        ' Mid takes exactly 10 characters from the chosen offset, e.g. Axes 2 returns characters
        ' 12 through 21 with any padding included.
        in2Get_Coordinate_Value = Mid(Qstatus, OffsetPtr, 10)

    End Function

    Public Function in2Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String

        If Len(Qstatus) < 27 Then
            in2Get_Stage_Status = "0"
            Exit Function
        End If

        Dim OffsetPtr As Short
        ' ACKNumber 1 reads position 23, 2 reads 25, and any other value, including 0 or 3, reads
        ' 27.
        If ACKNumber = 1 Then
            OffsetPtr = 23
        ElseIf ACKNumber = 2 Then
            OffsetPtr = 25
        Else
            OffsetPtr = 27
        End If

        in2Get_Stage_Status = Mid$(Qstatus, OffsetPtr, 1)

    End Function

    Public Function in4Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String

        ' Four 10-character fields at 1, 12, 23 and 34, each followed by one separator character,
        ' end at 44. The status characters sit at 45, 47 and 49, hence the 49-character minimum.
        If Len(Qstatus) < 49 Then
            in4Get_Coordinate_Value = "0"
            Exit Function
        End If

        Dim OffsetPtr As Short
        ' Unlike the 2-axis reader there is no upper bound: any Axes other than 2, 3 or 4,
        ' including 5 or 0, reads the first field.
        If Axes = 4 Then
            OffsetPtr = 34
        ElseIf Axes = 3 Then
            OffsetPtr = 23
        ElseIf Axes = 2 Then
            OffsetPtr = 12
        Else
            OffsetPtr = 1
        End If

        in4Get_Coordinate_Value = Mid(Qstatus, OffsetPtr, 10)

    End Function

    Public Function in4Get_Stage_Status(ByVal Qstatus As String, ByVal ACKNumber As Short) As String


        If Len(Qstatus) < 49 Then
            in4Get_Stage_Status = "0"
            Exit Function
        End If

        Dim OffsetPtr As Short
        ' Same mapping as the 2-axis status reader shifted by 22: 1 to 45, 2 to 47, anything else
        ' to 49.
        If ACKNumber = 1 Then
            OffsetPtr = 45
        ElseIf ACKNumber = 2 Then
            OffsetPtr = 47
        Else
            OffsetPtr = 49
        End If

        in4Get_Stage_Status = Mid$(Qstatus, OffsetPtr, 1)

    End Function

    Public Function in3Get_Coordinate_Value(ByVal Qstatus As String, ByVal Axes As Short) As String

        ' Three fields at 1, 12 and 23 end at position 32; this layout has no status characters,
        ' so 32 is the minimum length.
        If Len(Qstatus) < 32 Then
            in3Get_Coordinate_Value = "0"
            Exit Function
        End If

        Dim OffsetPtr As Short
        ' Axes other than 2 or 3 falls back to the first field.
        If Axes = 3 Then
            OffsetPtr = 23
        ElseIf Axes = 2 Then
            OffsetPtr = 12
        Else
            OffsetPtr = 1
        End If

        in3Get_Coordinate_Value = Mid(Qstatus, OffsetPtr, 10)

    End Function

    ' Get 4-Slave-Axis Status
    Function in4Get_SlaveStatus_Value(ByVal Qstatus As String, _
                    ByVal Axis As Short) As String


        Dim TempStr As String
        Dim TempData() As String
        Dim Pos As Short
        Dim delimiter As String = ""
        ' The delimiter is read from IOobj on every call. Text from its first occurrence onward is
        ' treated as trailing data and dropped before splitting.
        delimiter = IOobj.delimiter

        'Nothing data
        If Qstatus = "" Then
            in4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Get delimiter position
        Pos = InStr(Qstatus, delimiter)
        'Can't get delimiter, no error data, just status
        If Pos = 0 Then
            ' Without a delimiter the whole reply is parsed; otherwise only the text before it is
            ' parsed.
            TempStr = Qstatus
        Else
            'Get number data
            TempStr = Mid(Qstatus, 1, Pos - 1)
        End If

        'Divide
        TempData = Split(TempStr, ",")

        ' Data format check
        If UBound(TempData) <> 3 Then
            ' Exactly four comma-separated fields are accepted, so a reply such as "00,A,B,C"
            ' passes, while one with more or fewer fields yields an empty string.
            in4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Status OK?
        If TempData(0) <> "00" Then
            ' Field 0 is a status code; any value other than "00" means no axis value is returned.
            in4Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Axis indexes the split array directly. Values 1 to 3 select the fields after the status
        ' (Axis 2 on "00,A,B,C" gives "B"), 0 returns the status itself, and the array has no
        ' index above 3.
        in4Get_SlaveStatus_Value = TempData(Axis)

    End Function

    ' Get 8-Slave-Axis Status
    Function in8Get_SlaveStatus_Value(ByVal Qstatus As String, _
                    ByVal Axis As Short) As String


        Dim TempStr As String
        Dim TempData() As String
        Dim Pos As Short
        Dim delimiter As String = ""
        ' Parsing is identical to the 4-slave reader, including the check below for exactly four
        ' fields.
        delimiter = IOobj.delimiter

        'Nothing data
        If Qstatus = "" Then
            in8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Get delimiter position
        Pos = InStr(Qstatus, delimiter)
        'Can't get delimiter, no error data, just status
        If Pos = 0 Then
            TempStr = Qstatus
        Else
            'Get number data
            TempStr = Mid(Qstatus, 1, Pos - 1)
        End If

        'Divide
        TempData = Split(TempStr, ",")

        ' Data format check
        If UBound(TempData) <> 3 Then
            ' With UBound fixed at 3, Axis can select only fields 1 to 3 here as well, despite the
            ' eight-axis name.
            in8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        ' Status OK?
        If TempData(0) <> "00" Then
            in8Get_SlaveStatus_Value = ""
            Exit Function
        End If

        in8Get_SlaveStatus_Value = TempData(Axis)

    End Function

    Public Function in8Get_HITCoordinate_Value(ByVal Qstatus As String, _
                    ByVal Axes As Short) As String
        Dim TempStr As String
        Dim TempData() As String
        Dim Pos As Short
        Dim delimiter As String = ""
        ' Empty input and every rejected reply give "0" here, where the slave-status readers give
        ' an empty string.
        delimiter = IOobj.delimiter
        'Check string length
        If Qstatus = "" Then
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If
        ' Get delimiter position
        Pos = InStr(Qstatus, delimiter)
        'Can't get delimiter, no error data, just status
        If Pos = 0 Then
            TempStr = Qstatus
        Else
            'Get number data
            TempStr = Mid(Qstatus, 1, Pos - 1)
        End If
        'Divide
        TempData = Split(TempStr, ",")
        ' Data format check
        If UBound(TempData) <> 2 Then
            ' Exactly three comma-separated fields are accepted; this layout has no leading status
            ' field.
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If
        ' Status OK?
        If TempData(Axes - 1) = "" Then
            ' Axes is one-based: Axes 2 on "120,-45,6" reads index 1 and returns "-45". An empty
            ' field, such as the middle of "12,,34", gives "0". Axes must be 1 to 3 to stay inside
            ' the array.
            in8Get_HITCoordinate_Value = "0"
            Exit Function
        End If
        'Get feedback value
        in8Get_HITCoordinate_Value = TempData(Axes - 1)
    End Function

    Public Function in8Get_HITStage_ReadyBusy(ByVal Status As String, _
                    ByVal Axes As Short) As String

        Dim TempStr As String
        Dim TempData() As String
        Dim Pos As Short
        Dim delimiter As String = ""
        ' Parsing matches the HIT coordinate reader; the field chosen per axis is returned as raw
        ' text.
        delimiter = IOobj.delimiter

        'Check string length
        If Status = "" Then
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If

        ' Get delimiter position
        Pos = InStr(Status, delimiter)
        'Can't get delimiter, no error data, just status
        If Pos = 0 Then
            TempStr = Status
        Else
            'Get number and status data
            TempStr = Mid(Status, 1, Pos - 1)
        End If

        'Divide
        TempData = Split(TempStr, ",")


        ' Data format check
        If UBound(TempData) <> 2 Then
            ' Replies with fewer or more than three fields yield "0".
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If

        ' Status OK?
        If TempData(Axes - 1) = "" Then
            in8Get_HITStage_ReadyBusy = "0"
            Exit Function
        End If

        ' Returns the raw field for the one-based axis, e.g. Axes 3 on "a,b,c" gives "c".
        in8Get_HITStage_ReadyBusy = TempData(Axes - 1)

    End Function
End Module
