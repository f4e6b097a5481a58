Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox_ID_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ID_5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ID_6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ID_7 As System.Windows.Forms.TextBox
    Public WithEvents Button_Right As System.Windows.Forms.Button
    Public WithEvents Button_Left As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Mov1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Mov2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Jog As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox_Hold_0 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Limit_0 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_2 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_1 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_3 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_4 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_5 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_6 As System.Windows.Forms.Label
    Friend WithEvents Label_Limit_7 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_0 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_2 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_1 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_3 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_4 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_5 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_6 As System.Windows.Forms.Label
    Friend WithEvents Label_FreeHold_7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
