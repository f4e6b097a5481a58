' Stand-in for the ECC100 piezo controller's vendor USB library (module ECC_Function): only the 20 functions the part calls.
' It plays one controller with three axes in-process. Motion follows elapsed time: one step of Amplitude(mV)/100 nm per period
' of the set frequency. Every function returns 0 (NCB_Ok) for OK and NCB_NotConnected for a handle that is not open.
' The environment variable ECC100_DEVICES (default 1) is the number of controllers attached; with 0 none can be connected.
Module ECC_Function
    Private Const TravelNm As Double = 5000000      ' each end of travel lies 5 mm from the power-on position
    Private Const ReferenceNm As Double = 1000000   ' the reference mark lies 1 mm forward of the power-on position

    Private Class AxisState
        Public Abs As Double            ' nm from the power-on position
        Public Offset As Double         ' Abs of the position counter's zero
        Public FrequencymHz As Integer = 1000000
        Public AmplitudemV As Integer = 30000
        Public Output As Boolean
        Public EotStop As Boolean
        Public Approach As Boolean
        Public Target As Integer
        Public Drive As Integer         ' +1 continuous forward, -1 continuous backward
        Public StepEnd As Double        ' time the running single step ends, 0 = none
        Public StepDir As Integer
        Public AutoReset As Boolean
        Public RefValid As Boolean
        Public Last As Double
    End Class

    Private ReadOnly Clock As Stopwatch = Stopwatch.StartNew()
    Private ReadOnly Axes() As AxisState = {New AxisState, New AxisState, New AxisState}
    Private ReadOnly OpenHandles As New List(Of Integer)
    Private NextHandle As Integer = 1

    Private Function StepNm(a As AxisState) As Double
        Return a.AmplitudemV / 100.0
    End Function

    ' Moves the axis to newAbs within the travel, passing the reference mark on the way.
    Private Sub MoveAxis(a As AxisState, newAbs As Double)
        newAbs = Math.Max(-TravelNm, Math.Min(TravelNm, newAbs))
        If newAbs <> a.Abs AndAlso (a.Abs - ReferenceNm) * (newAbs - ReferenceNm) <= 0 Then
            If a.AutoReset Then a.Offset = ReferenceNm
            a.RefValid = True
        End If
        a.Abs = newAbs
        If a.EotStop AndAlso Math.Abs(newAbs) >= TravelNm Then a.Drive = 0
    End Sub

    ' Brings the axis up to now.
    Private Sub Advance(a As AxisState)
        Dim now As Double = Clock.Elapsed.TotalSeconds
        Dim dist As Double = (now - a.Last) * a.FrequencymHz / 1000.0 * StepNm(a)
        a.Last = now
        If Not a.Output Then Return
        If a.StepEnd > 0 Then
            If now >= a.StepEnd Then
                a.StepEnd = 0
                MoveAxis(a, a.Abs + a.StepDir * StepNm(a))
            End If
        ElseIf a.Drive <> 0 Then
            MoveAxis(a, a.Abs + a.Drive * dist)
        ElseIf a.Approach Then
            Dim goal As Double = a.Target + a.Offset
            If Math.Abs(goal - a.Abs) <= dist Then MoveAxis(a, goal) Else MoveAxis(a, a.Abs + Math.Sign(goal - a.Abs) * dist)
        End If
    End Sub

    ' The axis of an open handle, brought up to now; Nothing for a closed handle or a wrong axis.
    Private Function Axis(h As Integer, ax As Integer, ByRef result As Integer) As AxisState
        result = NCB_Ok
        If Not OpenHandles.Contains(h) Then
            result = NCB_NotConnected
        ElseIf ax < 0 OrElse ax > 2 Then
            result = NCB_InvalidParam
        Else
            Advance(Axes(ax))
            Return Axes(ax)
        End If
        Return Nothing
    End Function

    ' Reads (doSet 0) or writes one setting of an axis.
    Private Function Control(h As Integer, ax As Integer, ByRef value As Integer, doSet As Integer,
                             getter As Func(Of AxisState, Integer), setter As Action(Of AxisState, Integer)) As Integer
        Dim r As Integer
        Dim a As AxisState = Axis(h, ax, r)
        If a Is Nothing Then Return r
        If doSet <> 0 Then setter(a, value) Else value = getter(a)
        Return NCB_Ok
    End Function

    Private Function Attached() As Integer
        Dim n As Integer
        Return If(Integer.TryParse(Environment.GetEnvironmentVariable("ECC100_DEVICES"), n), n, 1)
    End Function

    Public Function ECC_Check(ByRef info As IntPtr) As Integer
        info = IntPtr.Zero
        Return Attached()
    End Function

    Public Function ECC_Connect(deviceNo As Integer, ByRef h As Integer) As Integer
        If deviceNo <> 0 OrElse Attached() < 1 Then Return NCB_NotConnected
        h = NextHandle
        NextHandle += 1
        OpenHandles.Add(h)
        Return NCB_Ok
    End Function

    Public Function ECC_Close(h As Integer) As Integer
        Return If(OpenHandles.Remove(h), NCB_Ok, NCB_NotConnected)
    End Function

    Public Function ECC_controlEotOutputDeactive(h As Integer, ax As Integer, ByRef enable As Integer, doSet As Integer) As Integer
        Return Control(h, ax, enable, doSet, Function(a) If(a.EotStop, 1, 0), Sub(a, v) a.EotStop = v <> 0)
    End Function

    Public Function ECC_controlOutput(h As Integer, ax As Integer, ByRef enable As Integer, doSet As Integer) As Integer
        Return Control(h, ax, enable, doSet, Function(a) If(a.Output, 1, 0), Sub(a, v) a.Output = v <> 0)
    End Function

    Public Function ECC_controlFrequency(h As Integer, ax As Integer, ByRef mHz As Integer, doSet As Integer) As Integer
        Return Control(h, ax, mHz, doSet, Function(a) a.FrequencymHz, Sub(a, v) a.FrequencymHz = v)
    End Function

    Public Function ECC_controlAmplitude(h As Integer, ax As Integer, ByRef mV As Integer, doSet As Integer) As Integer
        Return Control(h, ax, mV, doSet, Function(a) a.AmplitudemV, Sub(a, v) a.AmplitudemV = v)
    End Function

    Public Function ECC_controlTargetPosition(h As Integer, ax As Integer, ByRef nm As Integer, doSet As Integer) As Integer
        Return Control(h, ax, nm, doSet, Function(a) a.Target, Sub(a, v) a.Target = v)
    End Function

    Public Function ECC_controlMove(h As Integer, ax As Integer, ByRef enable As Integer, doSet As Integer) As Integer
        Return Control(h, ax, enable, doSet, Function(a) If(a.Approach, 1, 0), Sub(a, v) a.Approach = v <> 0)
    End Function

    ' Starting a continuous run (or a single step) ends the approach to the target.
    Public Function ECC_controlContinousFwd(h As Integer, ax As Integer, ByRef enable As Integer, doSet As Integer) As Integer
        Return Control(h, ax, enable, doSet, Function(a) If(a.Drive = 1, 1, 0),
                       Sub(a, v)
                           If v <> 0 Then a.Approach = False : a.Drive = 1 Else If a.Drive = 1 Then a.Drive = 0
                       End Sub)
    End Function

    Public Function ECC_controlContinousBkwd(h As Integer, ax As Integer, ByRef enable As Integer, doSet As Integer) As Integer
        Return Control(h, ax, enable, doSet, Function(a) If(a.Drive = -1, 1, 0),
                       Sub(a, v)
                           If v <> 0 Then a.Approach = False : a.Drive = -1 Else If a.Drive = -1 Then a.Drive = 0
                       End Sub)
    End Function

    Public Function ECC_controlAutoReset(h As Integer, ax As Integer, ByRef enable As Integer, doSet As Integer) As Integer
        ' Arming the auto-reset waits for the next pass over the reference mark.
        Return Control(h, ax, enable, doSet, Function(a) If(a.AutoReset, 1, 0),
                       Sub(a, v)
                           a.AutoReset = v <> 0
                           If a.AutoReset Then a.RefValid = False
                       End Sub)
    End Function

    ' One step; a non-zero backward (True arrives as -1) steps backward.
    Public Function ECC_setSingleStep(h As Integer, ax As Integer, backward As Integer) As Integer
        Dim r As Integer
        Dim a As AxisState = Axis(h, ax, r)
        If a Is Nothing Then Return r
        a.Approach = False
        a.StepDir = If(backward <> 0, -1, 1)
        a.StepEnd = Clock.Elapsed.TotalSeconds + 1000.0 / Math.Max(a.FrequencymHz, 1)
        Return NCB_Ok
    End Function

    Public Function ECC_setReset(h As Integer, ax As Integer) As Integer
        Dim r As Integer
        Dim a As AxisState = Axis(h, ax, r)
        If a IsNot Nothing Then a.Offset = a.Abs
        Return r
    End Function

    Private Function Status(h As Integer, ax As Integer, ByRef value As Integer, getter As Func(Of AxisState, Integer)) As Integer
        Return Control(h, ax, value, 0, getter, Nothing)
    End Function

    Public Function ECC_getPosition(h As Integer, ax As Integer, ByRef nm As Integer) As Integer
        Return Status(h, ax, nm, Function(a) CInt(a.Abs - a.Offset))
    End Function

    ' 1 while a step, a continuous run or an approach short of its target is under way.
    Public Function ECC_getStatusMoving(h As Integer, ax As Integer, ByRef moving As Integer) As Integer
        Return Status(h, ax, moving, Function(a) If(a.Output AndAlso (a.StepEnd > 0 OrElse a.Drive <> 0 OrElse
                                                   (a.Approach AndAlso Math.Abs(a.Target + a.Offset - a.Abs) >= 1)), 1, 0))
    End Function

    Public Function ECC_getStatusEotFwd(h As Integer, ax As Integer, ByRef eot As Integer) As Integer
        Return Status(h, ax, eot, Function(a) If(a.Abs >= TravelNm, 1, 0))
    End Function

    Public Function ECC_getStatusEotBkwd(h As Integer, ax As Integer, ByRef eot As Integer) As Integer
        Return Status(h, ax, eot, Function(a) If(a.Abs <= -TravelNm, 1, 0))
    End Function

    Public Function ECC_getStatusReference(h As Integer, ax As Integer, ByRef valid As Integer) As Integer
        Return Status(h, ax, valid, Function(a) If(a.RefValid, 1, 0))
    End Function

    Public Function ECC_getReferencePosition(h As Integer, ax As Integer, ByRef nm As Integer) As Integer
        Return Status(h, ax, nm, Function(a) CInt(ReferenceNm - a.Offset))
    End Function
End Module
