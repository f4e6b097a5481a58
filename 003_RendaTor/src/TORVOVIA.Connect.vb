' Returns the fixed connect and connection-check command strings.
Partial Class TORVOVIA
    '接続コマンドの文字列を返します。
Public Function Connect() As String
    Return "#CONNECT:"
End Function
    '接続確認コマンドの文字列を返します。
Public Function ConnectQ() As String
    Return "CONNECT?"
End Function
End Class
