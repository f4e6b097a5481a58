''' <summary>
''' The HIT command builder 011 uses by name: 010's OBDETO203_M2_HIT (linked). 011 sets the counter to zero
''' through _ReturnLogicalOrigin and returns to zero through _ClearOrigin, which 010 names _ResetLogicalOrigin
''' (R:) and _ReturnLogicalOrigin (Z:).
''' </summary>
Public Class OBDETO203_HIT
    Inherits OBDETO203_M2_HIT

    Private Shared ReadOnly Mark_ As New Mark204

    ''' <summary>A Mark204 code (std_InsideInformation, StartProgram) gives Mark204's query: 5 with axis 1 ?:D1, 9 ?:L.</summary>
    Public Shadows Function _InsideInformation(ByVal Func As String, Optional ByVal Para1 As String = "", Optional ByVal Para2 As String = "", Optional ByVal Para3 As String = "") As String
        If IsNumeric(Func) Then Return Mark_.InsideInformation(CInt(Func), CInt(Val(Para1)))
        Return MyBase._InsideInformation(Func, Para1, Para2, Para3)
    End Function

    Public Shadows Function _ReturnLogicalOrigin(ByVal Axis As Integer) As String
        Return _ResetLogicalOrigin(Axis)
    End Function
    Public Function _ClearOrigin(ByVal Axis As Integer) As String
        Return MyBase._ReturnLogicalOrigin(Axis)
    End Function
End Class
