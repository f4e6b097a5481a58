Option Strict On
''' <summary>
''' Declares no members, so it carries no state or behaviour.
''' </summary>
Public Class IBlock

End Class
'End of file
'-------------------------------------------------------------------------------------
