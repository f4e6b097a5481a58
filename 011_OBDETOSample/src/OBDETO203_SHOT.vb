''' <summary>
''' The SHOT command builder 011 uses by name: 010's OBDETO203_M2_SHOT (linked) under the underscore names 011
''' calls. The program and block-transfer commands, which SHOT shares with HIT, come from the HIT builder.
''' </summary>
Public Class OBDETO203_SHOT
    Inherits OBDETO203_M2_SHOT

    Private Shared ReadOnly Shared_ As New OBDETO203_M2_HIT
    Private Shared ReadOnly Mark_ As New Mark204

    Public Function _MoveRelativity(ByVal Axis As Integer, ByRef Value() As Double) As String
        Return MoveRelativity(Axis, Value)
    End Function
    Public Function _MoveAbsolutely(ByVal Axis As Integer, ByRef Value() As Double) As String
        Return MoveAbsolutely(Axis, Value)
    End Function
    Public Function _Go() As String
        Return Go()
    End Function
    Public Function _ReturnLogicalOrigin(ByVal Axis As Integer) As String
        Return ReturnLogicalOrigin(Axis)
    End Function
    Public Function _ClearOrigin(ByVal Axis As Integer) As String
        Return ClearOrigin(Axis)
    End Function
    Public Function _ReturnOrigin(ByVal Axis As Integer, Optional ByVal OrgMode As Integer = -1) As String
        Return ReturnOrigin(Axis, OrgMode)
    End Function
    Public Function _StopStage(ByVal Axis As Integer) As String
        Return StopStage(Axis)
    End Function
    Public Function _StopStageEmergency() As String
        Return StopStageEmergency()
    End Function
    Public Function _FreeHold(ByVal Axis As Integer, ByVal Mode As Boolean) As String
        Return FreeHold(Axis, Mode)
    End Function
    Public Function _Jog(ByVal Axis As Integer, ByRef tDir() As Boolean) As String
        Return Jog(Axis, tDir)
    End Function
    Public Function _SetSpeed(ByVal Axis As Integer, ByRef Slow() As Integer, ByRef Fast() As Integer, ByRef Rate() As Integer, Optional ByVal Unit As String = "P") As String
        Return SetSpeed(Axis, Slow, Fast, Rate, Unit)
    End Function
    Public Function _Status3() As String
        Return Status3()
    End Function
    Public Function _StatusQ() As String
        Return StatusQ()
    End Function
    Public Function _IDN() As String
        Return IDN()
    End Function
    ''' <summary>A Mark204 code (std_InsideInformation, StartProgram) gives Mark204's query: 5 with axis 1 ?:D1, 9 ?:L.</summary>
    Public Function _InsideInformation(ByVal Func As String, Optional ByVal Para1 As String = "", Optional ByVal Para2 As String = "", Optional ByVal Para3 As String = "") As String
        If IsNumeric(Func) Then Return Mark_.InsideInformation(CInt(Func), CInt(Val(Para1)))
        Return InsideInformation(Func, Para1, Para2, Para3)
    End Function
    Public Function _Fcommand(ByVal Func As Integer, ByVal LoadDir As Boolean, Optional ByVal PgNum As Integer = 1) As String
        Return Shared_._Fcommand(Func, LoadDir, PgNum)
    End Function
    Public Function _RemoteControl(ByVal Cmd As String, Optional ByVal PgNum As Integer = 1) As String
        Return Shared_._RemoteControl(Cmd, PgNum)
    End Function
End Class
