' Runs a connection test against the device over the selected interface, either RS232C or LAN, and
' shows the outcome as OK, NG or OFF pictures. The active link object is picked from InterfaceType
' and handled as a late-bound Object, which Option Strict Off allows. Both the test and disconnect
' handlers set the shared flag std_IsTestable. After a failed test or a disconnect, the LAN object
' is replaced with a fresh SGLAN that keeps the old settings.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class FrmTest
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Captions switch to Japanese only when Language is True, and every result indicator is hidden
	''' so nothing shows until a test runs.
	''' </summary>
	Private Sub frmTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		If Language = True Then
			
			' 日本語表示
			Me.Text = "接続ﾃｽﾄ"
			TestCommand.Text = "接続"
            ButtonDisconnect.Text = "切断"
            Frame1.Text = "結果"
			
		End If
		
		OKPicture.Visible = False
		NGPicture.Visible = False
		OFFPicture.Visible = False
		ProgressBar.Visible = False
	End Sub
	
	Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
		Me.Close()
	End Sub
	
	Private Sub TestCommand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestCommand.Click
		
		Dim Obj As Object
        Dim IsConnect As Boolean
        Dim delimiter As String = ""
        Dim timeout, port As Integer
        Dim host As String = ""
		
		OKPicture.Visible = False
		NGPicture.Visible = False
		OFFPicture.Visible = False
		ProgressBar.Visible = True
		ProgressBar.Value = 1
		
		Obj = Nothing
		' The chosen object's timeout and delimiter are copied into the shared globals before
		' testing. The LAN branch also saves its delimiter, timeout, port and host in locals so
		' they survive the object being rebuilt below.
		If InterfaceType = SGInterfaceSelect.SG_InterfaceSelect_RS232C_FTDI Then
			Obj = RSobj
			Comm_Timeout = RSobj.TimeOut
			Comm_Delimiter = RSobj.Delimiter
		ElseIf InterfaceType = SGInterfaceSelect.SG_InterfaceSelect_LAN Then 
			Obj = LANobj
			LAN_TimeOut = LANobj.TimeOut
			LAN_Delimiter = LANobj.Delimiter
            delimiter = LANobj.Delimiter
            timeout = LANobj.TimeOut
            port = LANobj.PortNum
            host = LANobj.Host
		End If
		
		IsConnect = Std_ConnectTest(Obj)
		' On failure the link is closed, and for LAN it is replaced by a new SGLAN with the saved
		' settings, so the next attempt starts from a new object.
		If IsConnect = False Then
			Obj.SGIOClose()
			If InterfaceType = SGInterfaceSelect.SG_InterfaceSelect_LAN Then
				LANobj = New SGLAN
				LANobj.Delimiter = delimiter
				LANobj.TimeOut = timeout
				LANobj.PortNum = port
				LANobj.Host = host
			End If
		End If
		
		std_IsTestable = IsConnect
		ProgressBar.Value = 10
		ProgressBar.Visible = False
		
		If IsConnect = True Then
			OKPicture.Visible = True
		Else
			NGPicture.Visible = True
		End If
		
	End Sub
	
    Private Sub ButtonDisconnect_Click(sender As Object, e As EventArgs) Handles ButtonDisconnect.Click
        OKPicture.Visible = False
        NGPicture.Visible = False
        OFFPicture.Visible = False
        ProgressBar.Visible = False

        ' The flag is cleared before any close is attempted, so testing stays disabled even when
        ' closing fails.
        std_IsTestable = False

        Dim Obj As Object
        Dim IsDisconnect As Boolean
        Dim delimiter As String = ""
        Dim timeout, port As Integer
        Dim host As String = ""

        Obj = Nothing
        If InterfaceType = SGInterfaceSelect.SG_InterfaceSelect_RS232C_FTDI Then
            Obj = RSobj
        ElseIf InterfaceType = SGInterfaceSelect.SG_InterfaceSelect_LAN Then
            Obj = LANobj
            delimiter = LANobj.Delimiter
            timeout = LANobj.TimeOut
            port = LANobj.PortNum
            host = LANobj.Host
        End If


        ' Only an open link is closed. Otherwise IsDisconnect stays at its default False and the
        ' NG picture is shown.
        If Not Obj Is Nothing Then
            If Obj.IO_Open_State() = True Then
                IsDisconnect = Obj.SGIOClose
                Obj.IO_Read_DoEvents = True
            End If
        End If

        ' The LAN object is rebuilt with its saved settings whatever the close returned.
        If InterfaceType = SGInterfaceSelect.SG_InterfaceSelect_LAN Then
            LANobj = New SGLAN
            LANobj.Delimiter = delimiter
            LANobj.TimeOut = timeout
            LANobj.PortNum = port
            LANobj.Host = host
        End If
        If IsDisconnect = True Then
            OFFPicture.Visible = True
        Else
            NGPicture.Visible = True
        End If
    End Sub
End Class
