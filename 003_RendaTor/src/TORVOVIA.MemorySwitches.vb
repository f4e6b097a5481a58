' Each function checks its arguments and builds a comma-separated command string: a prefix and
' colon, then "A" or "D" with a device number, then one or more integer fields. Nothing is sent,
' and the functions share no state, so they can be called in any order. A failed check throws
' inside the Try, and the local Catch turns it into an empty string, so callers must test for ""
' rather than catch exceptions.
Partial Class TORVOVIA
    Public Function MS( _
                 ByVal Dev As Integer, _
                 ByVal Mode As Integer) As String
        ' Memory is assigned only after every check passes, so the result is either a complete
        ' command or "".
        Dim Memory As String = ""
        Try
            ' Dev -1 or 100 throws here and ends up as "" from the Catch below.
            If Dev < 0 Or Dev > 99 Then Throw New System.Exception
            ' Dev 0 addresses all devices, which is why MS alone accepts 0. Mode is sent as given.
            If Dev = 0 Then
                ' With Dev 0 no device number is written, so Mode 3 gives "MS:A,3".
                Memory = "MS:A," & Mode.ToString
            Else
                ' Dev 5 with Mode 2 gives "MS:D,5,2".
                Memory = "MS:D," & Dev.ToString & "," & Mode.ToString
            End If
        Catch ex As System.Exception
            ' The exception is discarded, so the caller cannot tell which check failed.
            Return ""
        End Try
        Return Memory
    End Function

    Public Function RD(ByVal Dev As Integer, _
                       ByVal Mode As Integer) As String
        Dim Memory As String = ""
        Try
            ' Dev must be 1 to 99, and Mode is sent as given. Dev 2 with Mode 1 gives "RD:D,2,1".
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            Memory = "RD:D," & Dev.ToString & "," & Mode.ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    Public Function LD(ByVal Dev As Integer, _
                       ByVal Mode As Integer) As String
        Dim Memory As String = ""
        Try
            ' Same Dev range as RD.
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            ' Dev 3 with Mode 0 gives "LD:D,3,0".
            Memory = "LD:D," & Dev.ToString & "," & Mode.ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    Public Function DM(ByVal Dev As Integer, _
                       ByVal Speed() As Integer) As String
        Dim Memory As String = ""
        Try
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            ' Speed needs at least three values, and only the first three are sent. {100,1000,50}
            ' gives "DM:D,1,100,1000,50".
            If Speed Is Nothing OrElse Speed.Length < 3 Then Throw New System.Exception
            ' The speed values themselves are not range-checked, so any Integer is written as its
            ' ToString text.
            Memory = "DM:D," & Dev.ToString & "," & Speed(0).ToString _
            & "," & Speed(1).ToString & "," & Speed(2).ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    Public Function OM(ByVal Dev As Integer, _
                       ByVal Speed() As Integer) As String
        Dim Memory As String = ""
        Try
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            ' Same three-value rule as DM.
            If Speed Is Nothing OrElse Speed.Length < 3 Then Throw New System.Exception
            ' Extra elements are ignored, so Dev 2 with {10,20,30,40} gives "OM:D,2,10,20,30".
            Memory = "OM:D," & Dev.ToString & "," & Speed(0).ToString _
            & "," & Speed(1).ToString & "," & Speed(2).ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    Public Function SM(ByVal Dev As Integer, _
                       ByVal Value As Integer) As String
        Dim Memory As String = ""
        Try
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            ' Only the listed values are accepted. Any other value, such as 3, gives an empty
            ' string.
            If Value <> 1 And Value <> 2 And Value <> 4 _
            And Value <> 5 And Value <> 8 And Value <> 10 _
                And Value <> 20 And Value <> 25 And Value <> 25 And Value <> 40 _
                    And Value <> 50 And Value <> 80 And Value <> 100 And Value <> 200 _
                        And Value <> 250 Then Throw New System.Exception
            ' Dev 4 with Value 100 gives "SM:D,4,100".
            Memory = "SM:D," & Dev.ToString & "," & Value.ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    Public Function ORGM(ByVal Dev As Integer, _
                       ByVal Value As Integer) As String
        Dim Memory As String = ""
        Try
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            ' Value must be 0 to 4.
            If Value < 0 Or Value > 4 Then Throw New System.Exception
            ' Dev 7 with Value 2 gives "ORGM:D,7,2", while Value 5 throws and returns "".
            Memory = "ORGM:D," & Dev.ToString & "," & Value.ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    Public Function OPM(ByVal Dev As Integer, _
                       ByVal Value As Integer) As String
        Dim Memory As String = ""
        Try
            If Dev < 1 Or Dev > 99 Then Throw New System.Exception
            ' Value must be 0 to 60000. Dev 1 with 500 gives "OPM:D,1,500".
            If Value < 0 Or Value > 60000 Then Throw New System.Exception
            ' Both ends are inclusive, so 60000 passes and 60001 gives "".
            Memory = "OPM:D," & Dev.ToString & "," & Value.ToString
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
End Class
