Option Strict Off
Option Explicit On 
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmTest
	Inherits System.Windows.Forms.Form

	Private Sub Set_Fontvalue()
		
		On Error Resume Next
		
		Dim MyControl As System.Windows.Forms.Control
		
		'UPGRADE_ISSUE: Form 属性 Me.Font はサポートされていません。 Me.FontChangeGdiCharSet を使用してください。 "'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="3B88EA3E-5FB4-476E-9C46-C5F777E9D17B"'"
		Me.Font = VB6.FontChangeGdiCharSet(Me.Font, 128)
		For	Each MyControl In Me.Controls
			'UPGRADE_ISSUE: Control 属性 MyControl.Font はサポートされていません。 MyControl.FontChangeGdiCharSet を使用してください。 "'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="3B88EA3E-5FB4-476E-9C46-C5F777E9D17B"'"
			MyControl.Font = VB6.FontChangeGdiCharSet(MyControl.Font, 128)
		Next MyControl
	End Sub
	
	Private Sub frmTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'フォームが読み込まれるとき
		
		If Language Then
			Me.Text = "接続ﾃｽﾄ"
			TestCommand.Text = "接続"
            ButtonDisconnect.Text = "切断"
			Frame1.Text = "結果"
		End If
		If Language Then Set_Fontvalue()
		
		OKPicture.Visible = False
		NGPicture.Visible = False
		OFFPicture.Visible = False
		ProgressBar.Visible = False
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
	
	Private Sub TestCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestCommand.Click
		Dim flg As Boolean
        Dim delparam As String
        Dim host As String
		Dim tout As Integer
		Dim pnum As Integer
		Dim obj As Object
		
        delparam = ""
        host = ""
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = True
        ProgressBar.Value = 1

		
		obj = Nothing
		If (Interface_Renamed = 1) Then 
			obj = RSobj
			Comm_Timeout = RSobj.TimeOut
			Comm_Delimiter = RSobj.Delimiter
		ElseIf (Interface_Renamed = 3) Then 
			obj = LANobj
			LAN_TimeOut = LANobj.TimeOut
			LAN_Delimiter = LANobj.Delimiter
            delparam = LANobj.Delimiter
            tout = LANobj.TimeOut
            pnum = LANobj.PortNum
            host = LANobj.Host
		End If
		
		flg = std_ConnectTest(obj, 1)
		If (flg = False) Then
			obj.SGIOClose()
			If (Interface_Renamed = 3) Then
				LANobj = New SGLAN
				LANobj.Delimiter = delparam
				LANobj.TimeOut = tout
				LANobj.PortNum = pnum
				LANobj.Host = host
			End If
		End If
		
		std_IsTestable = flg
		
		ProgressBar.Value = 10
		ProgressBar.Visible = False
		If flg Then
			OKPicture.Visible = True
		Else
			NGPicture.Visible = True
		End If
		
	End Sub

    Private Sub ButtonDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisconnect.Click
        Dim ret As Boolean
        Dim obj As Object
        Dim delparam As String
        Dim tout As Integer
        Dim pnum As Integer
        Dim host As String

        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False
        std_IsTestable = False

        obj = Nothing
        delparam = ""
        host = ""
        If (Interface_Renamed = 1) Then
            obj = RSobj
        ElseIf (Interface_Renamed = 3) Then
            obj = LANobj
            delparam = LANobj.Delimiter
            tout = LANobj.TimeOut
            pnum = LANobj.PortNum
            host = LANobj.Host
        End If
        If (Not obj Is Nothing) Then
            If (obj.IO_Open_State = True) Then
                ret = obj.SGIOClose()
                obj.IO_Read_DoEvents = True
            End If
        End If
        If (Interface_Renamed = 3) Then
            LANobj = New SGLAN
            LANobj.Delimiter = delparam
            LANobj.TimeOut = tout
            LANobj.PortNum = pnum
            LANobj.Host = host
        End If
        If (ret = True) Then
            OFFPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If


    End Sub

End Class
