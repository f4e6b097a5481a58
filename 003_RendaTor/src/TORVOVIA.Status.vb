' Builds status and identification query strings for the controller. StatusQ, Status3 and
' StatusIDN use Axis 0 to select the all-axes form, while StatusSQR picks the D, S or B form from
' Mode. Every method returns an empty string instead of throwing.
Partial Class TORVOVIA
    'コントローラの状況を確認するコマンドを作成した文字列を返します。
    Public Function StatusQ(ByVal Axis As Integer) As String
        Dim Memory As String = ""
        Try
            ' Axis 0 gives "Q:A", and any other value is written as "Q:D,n".
            If Axis = 0 Then
                Memory = "Q:A"
            Else
                Memory = "Q:D," & Axis.ToString
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    Public Function StatusSQR(ByVal Mode As Integer, _
                              ByVal Axis As Integer, _
                              Optional ByVal Block As Integer = 0) As String
        Dim Memory As String = ""
        Try
            ' Mode 0 is refused, so only the D, S and B forms exist, and every form begins with
            ' "SRQ".
            If Mode = 0 Then
                Throw New System.Exception
            ElseIf Mode = 1 Then
                Memory = "SRQ:D"
                If Axis < 0 Then Throw New System.Exception
                Memory &= "," & Axis.ToString
            ElseIf Mode = 3 Then
                Memory = "SRQ:B"
                ' The block form needs a block of 1 to 99 followed by the axis; for example, Mode
                ' 3 with Axis 2 and Block 4 gives "SRQ:B,4,2".
                If Block < 1 Or Block > 99 Then Throw New System.Exception
                Memory &= "," & Block.ToString
                If Axis < 0 Then Throw New System.Exception
                Memory &= "," & Axis.ToString
            ElseIf Mode = 2 Then
                Memory = "SRQ:S"
                If Axis < 0 Then Throw New System.Exception
                ' The S form pads to five digits, so Axis 12 gives "SRQ:S,00012".
                Memory &= "," & Axis.ToString("D5")
            Else
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    'コントローラの状況を確認するコマンドを作成した文字列を返します。
    Public Function Status3(ByVal Axis As Integer) As String
        Dim Memory As String = ""
        Try
            ' Selection works as in StatusQ, here with the "!" command.
            If Axis = 0 Then
                Memory = "!:A"
            Else
                Memory = "!:D," & Axis.ToString
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    Public Function StatusIDN(ByVal Axis As Integer) As String
        Dim Memory As String = ""
        Try
            ' Axis 0 gives the bare "*IDN?", and any other value adds ":D,n" to address one unit.
            If Axis = 0 Then
                Memory = "*IDN?"
            Else
                Memory = "*IDN?:D," & Axis.ToString
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
End Class
