' Builds a "?:D" query for device Dev with parameter text Prm, placing Block before the device
' number when Block is nonzero. For example, Dev 2, Prm "X" and Block 1 give "?:D,1,2,X", and a
' Dev below 1 gives an empty string.
Partial Class TORVOVIA
    Public Function InsideInformation( _
                 ByVal Dev As Integer, _
                 ByVal Prm As String, _
       Optional ByVal Block As Integer = 0 _
    ) As String
        Dim Memory As String = ""
        Try
            If Dev < 1 Then Throw New System.Exception
            If Block = 0 Then
                Memory = "?:D," & Dev.ToString & "," & Prm
            Else
                Memory = "?:D," & Block.ToString & "," & Dev.ToString & "," & Prm
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
End Class
