''' <summary>
''' The HIT command builder 011 uses by name: 010's OBDETO203_M2_HIT (linked). 011 sets the counter to zero
''' through _ReturnLogicalOrigin and returns to zero through _ClearOrigin, which 010 names _ResetLogicalOrigin
''' (R:) and _ReturnLogicalOrigin (Z:).
''' </summary>
Public Class OBDETO203_HIT
    Inherits OBDETO203_M2_HIT

    Public Shadows Function _ReturnLogicalOrigin(ByVal Axis As Integer) As String
        Return _ResetLogicalOrigin(Axis)
    End Function
    Public Function _ClearOrigin(ByVal Axis As Integer) As String
        Return MyBase._ReturnLogicalOrigin(Axis)
    End Function
End Class
