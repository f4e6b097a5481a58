''' <summary>
''' Identity of each connected device (vendor, name, serial number, firmware version, block and
''' device number), read again after the memory switches are written.
''' </summary>
Public Class DevInfoClass

    Public DeviceNum As Integer
    Private Info(,) As String

    ''' <summary>
    ''' Reads the identity of devices 1 to DeviceNum. False when there is no device or a reply is empty.
    ''' </summary>
    Public Function IniInfo() As Boolean
        Dim Keys() As String = {"VENDER", "N", "SN", "V", "B"}
        Dim Rcv As String
        If DeviceNum < 1 Then Return False
        ReDim Info(DeviceNum, Keys.Length - 1)
        For Dev As Integer = 1 To DeviceNum
            For k As Integer = 0 To Keys.Length - 1
                Rcv = std_InsideInformation(Keys(k), Dev)
                If Rcv = "" Then Return False
                Info(Dev, k) = Mid(Rcv, 5)
            Next k
        Next Dev
        Return True
    End Function

End Class
