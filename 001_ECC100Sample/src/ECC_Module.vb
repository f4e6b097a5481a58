''' <summary>
''' Holds the shared integer codes for result status, true and false values, motion states, actor
''' types and stage types, and needs no setup since every member is a constant. The status codes are
''' negative for the general error, zero for success and positive for specific failures. The
''' stage-type codes are Short so they fit the StageType array, which InitCtlSetting fills with
''' ptPOSITIONER for every axis.
''' </summary>
Module ECC_Module

    Public Const NCB_Ok As Integer = 0
    Public Const NCB_Error As Integer = -1
    Public Const NCB_Timeout As Integer = 1
    Public Const NCB_NotConnected As Integer = 2
    Public Const NCB_DriverError As Integer = 3
    Public Const NCB_DeviceLocked As Integer = 7
    Public Const NCB_InvalidParam As Integer = 9
    Public Const NCB_FeatureNotAvailable As Integer = 10

    Public Const ECC_AxisMax As Integer = 3

    Public Const ECC_False As Integer = 0
    Public Const ECC_True As Integer = 1

    Public Const ECC_Idle As Integer = 0
    Public Const ECC_Moving As Integer = 1
    Public Const ECC_Pending As Integer = 2

    Public Const ECC_actorLinear As Integer = 0
    Public Const ECC_actorGonio As Integer = 1
    Public Const ECC_actorRot As Integer = 2

    Public Const ptNONE As Short = 0
    Public Const ptPOSITIONER As Short = 1
    Public Const ptROTATOR As Short = 2
    Public Const ptGONIO As Short = 3
    Public Const ECC_SLEEP As Short = 100


End Module
