' Runs test, connect and disconnect actions on the I/O object chosen by the shared
' Interface_Renamed: 1 picks RSobj, 2 picks USBobj and 3 picks LANobj. Each handler first hides
' every result picture, acts on the object, then shows OK, NG or OFF and updates the shared
' std_IsTestable. For LAN, each handler copies the delimiter, timeout, port and host into locals
' first. If the link ends up closed, it replaces LANobj with a new SGLAN carrying those settings.
' The USB test runs Driver_Connect only until it has succeeded once, and USB_Success_Flg records
' that success.
Imports HITSample.mdlControl
Imports HITSample.mdlCommon

Friend Class frmTest
	Inherits System.Windows.Forms.Form
	
	Private Sub frmTest_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        ' When Language is False, the designer captions are kept.
        If Language = True Then

            Text = "接続ﾃｽﾄ"
            TestCommand.Text = "ﾃｽﾄ実施"
            Frame1.Text = "結果"
            TestComm.Text = "通信"
            TestConnect.Text = "接続"
            TestDisconnect.Text = "切断"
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
		
		Dim Ret As Boolean
		Dim one_sec As Double
		Dim IOobj As Object
		Dim LanDelimiter As String = ""
        Dim Timeout, portnum As Integer
        Dim IPaddress As String = ""
		
		
		OKPicture.Visible = False
		NGPicture.Visible = False
		OFFPicture.Visible = False
		ProgressBar.Visible = True
		
		' The bar shows only 1 at the start and 10 at the end, with no steps in between.
		ProgressBar.Value = 1
		
		' If Interface_Renamed is not 1, 2 or 3, IOobj stays Nothing.
		IOobj = Nothing
		If Interface_Renamed = 1 Then
			IOobj = RSobj
			' CShort raises an overflow error if the object's TimeOut is outside the Short range.
			Comm_Timeout = CShort(RSobj.TimeOut)
			Comm_Delimiter = RSobj.Delimiter
		ElseIf Interface_Renamed = 2 Then 
			IOobj = USBobj
			USB_TimeOut = CShort(USBobj.TimeOut)
			USB_Delimiter = USBobj.Delimiter
		ElseIf Interface_Renamed = 3 Then 
			IOobj = LANobj
			LAN_TimeOut = CShort(LANobj.TimeOut)
			LAN_Delimiter = LANobj.Delimiter
			' The LAN settings are also kept in locals so a replacement SGLAN can be built after a
			' failed test.
			LanDelimiter = LANobj.Delimiter
			Timeout = LANobj.TimeOut
			portnum = LANobj.PortNum
			IPaddress = LANobj.Host
		End If
		
        If Interface_Renamed = 2 Then
            ' The driver connect is attempted only while no earlier attempt has succeeded.
            If USB_Success_Flg = False Then
                Ret = USBobj.Driver_Connect(MainForm_hWnd)
                USB_Success_Flg = Ret
            End If
            If USB_Success_Flg = True Then
                ' Waits about two seconds while DoEvents keeps the window responsive. Timer counts
                ' seconds since midnight, so the >= check also ends the wait early if it wraps.
                ' For example, starting at 86399.5, the loop exits when Timer reads 0.3.
                one_sec = DateAndTime.Timer
                Do While DateAndTime.Timer >= one_sec AndAlso DateAndTime.Timer < one_sec + 2
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Ret = std_ConnectTest(IOobj, 1)
            Else
                Ret = False
            End If
        Else
            Ret = std_ConnectTest(IOobj, 1)
        End If
		
		
        ' On failure the link is closed, and for LAN the object is rebuilt from the saved
        ' settings.
        If Ret = False Then
            IOobj.SGIOClose()




            If Interface_Renamed = 3 Then
                LANobj = New SGLAN
                LANobj.Delimiter = LanDelimiter
                LANobj.TimeOut = Timeout
                LANobj.PortNum = portnum
                LANobj.Host = IPaddress

            End If
        End If

		' std_IsTestable takes the test result whether it passed or failed.
		std_IsTestable = Ret
		
		ProgressBar.Value = 10
		ProgressBar.Visible = False
		
		If Ret = True Then
			OKPicture.Visible = True
		Else
			NGPicture.Visible = True
		End If
		
	End Sub
	
	Public Sub TestConnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestConnect.Click
		
		Dim Ret As Boolean
		
		OKPicture.Visible = False
		NGPicture.Visible = False
		OFFPicture.Visible = False
		ProgressBar.Visible = False
		Dim IOobj As Object = Nothing
		Dim LanDelimiter As String = ""
        Dim Timeout, portnum As Integer
        Dim IPaddress As String = ""

		If Interface_Renamed = 1 Then
			IOobj = RSobj
		ElseIf Interface_Renamed = 2 Then 
			IOobj = USBobj
		ElseIf Interface_Renamed = 3 Then 
			IOobj = LANobj
			LanDelimiter = LANobj.Delimiter
			Timeout = LANobj.TimeOut
			portnum = LANobj.PortNum
			IPaddress = LANobj.Host
		End If
		
		Ret = False
        If Not IOobj Is Nothing Then
            ' Opens only a closed link, so an already open one leaves Ret False and shows NG.
            If IOobj.IO_Open_State = False Then
                Ret = IOobj.SGIOOpen
                ' IO_Read_DoEvents is set whether or not the open succeeded.
                IOobj.IO_Read_DoEvents = True
            End If
        End If
		
        ' A LAN open that failed leaves IO_Open_State False, and the object is then rebuilt with
        ' its saved settings.
        If Interface_Renamed = 3 And LANobj.IO_Open_State = False Then
            LANobj = New SGLAN
            LANobj.Delimiter = LanDelimiter
            LANobj.TimeOut = Timeout
            LANobj.PortNum = portnum
            LANobj.Host = IPaddress

        End If
        If Ret = True Then
            OKPicture.Visible = True
            ' A failed open does not clear std_IsTestable.
            std_IsTestable = True
        Else
            NGPicture.Visible = True
        End If
	End Sub
	
	Public Sub TestDisconnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TestDisconnect.Click
		
		Dim Ret As Boolean
		
		OKPicture.Visible = False
		NGPicture.Visible = False
		OFFPicture.Visible = False
		ProgressBar.Visible = False
		
		' Cleared before the close is tried, so it stays False even if closing fails.
		std_IsTestable = False
		Dim IOobj As Object = Nothing
		Dim LanDelimiter As String = ""
        Dim Timeout, portnum As Integer
        Dim IPaddress As String = ""
		
		If Interface_Renamed = 1 Then
			IOobj = RSobj
		ElseIf Interface_Renamed = 2 Then 
			IOobj = USBobj
		ElseIf Interface_Renamed = 3 Then 
			IOobj = LANobj
			LanDelimiter = LANobj.Delimiter
			Timeout = LANobj.TimeOut
			portnum = LANobj.PortNum
			IPaddress = LANobj.Host
		End If
		
		Ret = False
        If Not IOobj Is Nothing Then
            ' Closes only an open link, so pressing this on a closed link shows NG.
            If IOobj.IO_Open_State = True Then
                Ret = IOobj.SGIOClose
                IOobj.IO_Read_DoEvents = True
            End If
        End If
		
        ' For LAN, every disconnect replaces the object with a fresh SGLAN using the saved
        ' settings.
        If Interface_Renamed = 3 Then
            LANobj = New SGLAN
            LANobj.Delimiter = LanDelimiter
            LANobj.TimeOut = Timeout
            LANobj.PortNum = portnum
            LANobj.Host = IPaddress

        End If
        If Ret = True Then
            OFFPicture.Visible = True
        Else

            NGPicture.Visible = True
        End If

	End Sub
End Class
