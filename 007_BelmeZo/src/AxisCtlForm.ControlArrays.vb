' Holds the form's indexed button and text-box groups from the VB6 compatibility library, declared
' WithEvents so each group's events can be handled once for all its members.
Partial Friend Class AxisCtlForm
    Inherits System.Windows.Forms.Form

    Public WithEvents RightFF As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray

    Public WithEvents SetZero As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray

    Public WithEvents Slow As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

    Public WithEvents Speed As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

    Public WithEvents SpeedCmd As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray

    Public WithEvents Stop_Renamed As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
End Class
