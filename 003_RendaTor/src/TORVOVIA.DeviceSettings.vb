' Builds single-setting command strings, each from one argument.
Partial Class TORVOVIA
Public Function MSF(ByVal Value As Boolean) As String
    Dim Memory As String = ""
    Dim Mode As String = ""
    Try
        ' The flag is inverted: True gives "MSF:0" and False gives "MSF:1".
        If Value Then
            Mode = "0"
        Else
            Mode = "1"
        End If
        Memory = "MSF:" & Mode
    Catch ex As System.Exception
        Return ""
    End Try
    Return Memory
End Function
Public Function SNS(ByVal Value As Integer) As String
    Dim Memory As String = ""
    Try
        ' Values outside 0 to 99999 give an empty string.
        If Value < 0 Or Value > 99999 Then Throw New System.Exception
        Memory = "SNS:" & Value.ToString
    Catch ex As System.Exception
        Return ""
    End Try
    Return Memory
End Function

Public Function NS(ByVal Value As String) As String
    Dim Memory As String = ""
    Try
        ' The text is appended as given, and a Nothing string concatenates as empty, giving "NS:".
        Memory = "NS:" & Value
    Catch ex As System.Exception
        Return ""
    End Try
    Return Memory
End Function
Public Function EB(ByVal Value As Boolean) As String
    Dim Memory As String = ""
    Try
        ' In Visual Basic, CInt of a Boolean gives -1 for True and 0 for False, so the result is
        ' "EB:-1" or "EB:0".
        Memory = "EB:" & CInt(Value)
    Catch ex As System.Exception
        Return ""
    End Try
    Return Memory
End Function
End Class
