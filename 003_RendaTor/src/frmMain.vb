<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One element per axis, 0 to 7. Each is a separate array, so
    ''' code that resizes or refills one does not change the length or contents of the others.
    ''' </summary>
    Private pGroupBox(7) As GroupBox
    Private pCheckBox(7) As CheckBox
    Private tTextBoxDist(7) As TextBox
    Private tLabelDev(7) As Label
    Private tTextBoxID(7) As TextBox

    ''' <summary>
    ''' tDist is an Integer array kept apart from tTextBoxDist, so editing a text box leaves tDist
    ''' unchanged unless code copies the parsed value across.
    ''' </summary>
    Private tDist(7) As Integer
    Private tLabelLimit(7) As Label
    Private tLabelFreeHold(7) As Label
    Private tLabelSpeed(7) As Label
    Private tLabelPos(7) As Label
    Private tLabelSpeed_Unit(7) As Label
    Private tLabelCurPos(7) As Label
    Private tLabelDist(7) As Label

    ''' <summary>
    ''' These fields start as False, False and 0 when the form is created. Any code that reads them
    ''' before setting them sees those defaults.
    ''' </summary>
    Private Actflg As Boolean
    Private LoadFlg As Boolean
    Private ModeFlg As Integer

    ''' <summary>
    ''' Each Friend WithEvents field is a property, so assigning a different control to it detaches
    ''' the Handles-clause handlers from the old control and attaches them to the new one.
    ''' TextBox_Dist has no axis suffix and is a different field from TextBox_Dist_0 to
    ''' TextBox_Dist_7.
    ''' </summary>
    Friend WithEvents TextBox_Dist As System.Windows.Forms.TextBox
    Private components As System.ComponentModel.IContainer

End Class
