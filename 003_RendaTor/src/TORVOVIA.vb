Partial Class TORVOVIA
    Private Const MaxAxis As Short = 8 'SBISハードウェア最大軸数
    Private MarkKind As Short

    ''' <summary>
    ''' Sets the mark type to TORVOVIA_8, the only value the enum defines; New relies on this.
    ''' </summary>
    Private Sub Class_Initialize()
        MarkKind = 1
    End Sub

    Public Sub New()
        Class_Initialize()
    End Sub
    Enum TORVOVIA_8Type
        TORVOVIA_8 = 1
    End Enum
    Public Property MarkType() As TORVOVIA_8Type
        Get
            Return CType(MarkKind, TORVOVIA_8Type)
        End Get
        Set(ByVal Value As TORVOVIA_8Type)
            MarkKind = Value
        End Set
    End Property
End Class
