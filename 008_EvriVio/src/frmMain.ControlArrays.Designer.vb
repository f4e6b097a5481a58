Partial Class frmMain
	Inherits System.Windows.Forms.Form
	Public WithEvents CommandMoveR As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents OptionSpeed As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents Option_CH As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
End Class
