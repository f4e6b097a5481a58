' Builds the block-related command strings: starting a block serial, clearing block contents, and
' setting the condition register. Each method range-checks its numbers and returns the assembled
' text, or an empty string when a check fails, so callers must test for "" before sending.
Partial Class TORVOVIA
    ''' <summary>
    ''' ブロックシリアルコマンドの発行
    ''' </summary>
    ''' <param name="Mode">2:D指定 3:S指定</param>
    ''' <param name="BlockSerial">Mode=2のとき1～8、Mode=3のとき0～99999</param>
    ''' <param name="BlockDevice">対象Block(Mode=2のとき1～8)</param>
    ''' <param name="Num">実行BS指定No.</param>
    ''' <returns></returns>
    ''' <remarks>BS:D,データ番号,対象Block,実行BS指定No. BS:S,No.,対象Block,実行BS指定No.</remarks>
    Public Function BS(ByVal Mode As Integer, _
                       ByVal BlockSerial As Integer, _
                       ByVal BlockDevice As Integer, _
                       ByVal Num As Integer) As String
        Dim Memory As String = ""
        Try
            If Mode = 2 Then
                ' The D form requires both the data number and the target block to be 1 to 8; for
                ' example, (2, 3, 1, 5) gives "BS:D,3,1,5".
                If BlockSerial < 1 Or BlockSerial > 8 Or BlockDevice < 1 Or BlockDevice > 8 Then Throw New System.Exception
                Memory = "BS:D," & BlockSerial.ToString & "," & BlockDevice.ToString _
                & "," & Num.ToString
            ElseIf Mode = 3 Then
                ' The S form accepts 0 to 99999 and pads to five digits, so BlockSerial 42 is
                ' written "00042"; BlockDevice and Num are appended as given.
                If BlockSerial < 0 Or BlockSerial > 99999 Then Throw New System.Exception
                Memory = "BS:S," & BlockSerial.ToString("D5") & "," & BlockDevice.ToString _
                & "," & Num.ToString
            Else
                Throw New System.Exception
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function
    'ブロック内コマンドを全てクリアする為のコマンドです。
    Public Function BC(ByVal Block As Integer) As String
        Dim Memory As String = ""
        Try
            If Block < 0 Or Block > 8 Then Throw New System.Exception
            ' Block 0 clears every block with "BC:A", and 1 to 8 gives "BC:D,n".
            If Block = 0 Then
                Memory = "BC:A"
            Else
                Memory = "BC:D," & Block.ToString
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

    ''' <summary>
    ''' コンディション・レジスタの設定
    ''' </summary>
    ''' <param name="Block">0ならすべてのデータリストに対する設定、1～8ならユニットを指定して設定する。(1～8)</param>
    ''' <param name="Value">コンディション・レジスタの値</param>
    ''' <returns></returns>
    ''' <remarks>CR:A,値 CR:D,Block番号,値</remarks>
    Public Function CR(ByVal Block As Integer, _
                       ByVal Value As Integer) As String
        Dim Memory As String = ""
        Try
            If Block < 0 Or Block > 8 Then Throw New System.Exception
            ' Value is written as given in either form; for example, Block 3 with Value 7 gives
            ' "CR:D,3,7".
            If Block = 0 Then
                Memory = "CR:A," & Value.ToString
            Else
                Memory = "CR:D," & Block.ToString & "," & Value.ToString
            End If
        Catch ex As System.Exception
            Return ""
        End Try
        Return Memory
    End Function

End Class
