Namespace My.Resources

    ''' <summary>The project's pictures (blank placeholders: Resources.resx holds no image, so each is Nothing).</summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ValteFen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property SHOT702H() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SHOT702H"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FC_911s() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("FC_911s"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RMC102() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RMC102"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ECC100() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ECC100"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
