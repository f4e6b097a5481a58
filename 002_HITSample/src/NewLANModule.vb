' Reconfigures and queries networked devices by driving their text menu over a LAN session opened
' through SGLANClass on port 9999. Each operation opens a fresh session, waits fixed delays
' between steps, sends scripted replies to prompts and reads back fixed counts, then closes.
' Set_IP splits dotted strings with Div_Addr and passes byte octets to Chg_NetInfo, which talks to
' the host held in LAN_MAIN_IP rather than a caller argument. Set_Port and Get_Current are thin
' wrappers over Chg_PortNumber and Get_CurrentValue. Chk_Connect only opens and closes a session
' and records the outcome in LAN_Select.
Imports sigma_usb_hit_1221

Module NewLANModule

    ''' <summary>
    ''' Host that Chg_NetInfo connects to; it must be set before Set_IP or Chg_NetInfo is called,
    ''' since neither takes the device address as a parameter.
    ''' </summary>
    Public LAN_MAIN_IP As String
    ''' <summary>
    ''' Set by Chk_Connect: 1 after a successful open, 2 after a failed one; stays 0 until
    ''' Chk_Connect runs.
    ''' </summary>
    Public LAN_Select As Integer = 0

    ''' <summary>
    ''' Delays in milliseconds between menu steps: WaitTime1 (200) separates most writes and reads,
    ''' WaitTime2 (300) is used around opening and the first menu exchanges.
    ''' </summary>
    Dim WaitTime1 As Integer = 200
    Dim WaitTime2 As Integer = 300

    '==========================================================================================================
    '       Net Setting Macro
    '==========================================================================================================
    '----------------------------------------------------------------------------------------------------------
    '   Check Connect
    '----------------------------------------------------------------------------------------------------------
    Public Function Test_Connect(IPaddr As String) As Boolean
        ' Opens and closes a session to IPaddr without exchanging menu data; as a side effect
        ' updates LAN_Select.
        Test_Connect = Chk_Connect(IPaddr)
    End Function
    '----------------------------------------------------------------------------------------------------------
    '   Read - Current
    '----------------------------------------------------------------------------------------------------------
    Public Function Get_Current(IPaddr As String) As String
        ' Kind 3 selects the port-number parse in Get_CurrentValue; the result is an empty string
        ' on any failure.
        Return Get_CurrentValue(IPaddr, 3)
    End Function
    '----------------------------------------------------------------------------------------------------------
    '    LAN Write IP Address Gate Way Subnet Mask
    '----------------------------------------------------------------------------------------------------------
    Public Function Set_IP(ByVal IP As String, ByVal GW As String, ByVal MK As String) As Boolean
        Dim RetCode As Boolean
        Dim IP1 As Byte, IP2 As Byte, IP3 As Byte, IP4 As Byte
        Dim GW1 As Byte, GW2 As Byte, GW3 As Byte, GW4 As Byte
        Dim MK1 As Byte, MK2 As Byte, MK3 As Byte, MK4 As Byte
        Dim a1 As String = Nothing
        Dim a2 As String = Nothing
        Dim a3 As String = Nothing
        Dim a4 As String = Nothing

        ' Exit Function leaves the Boolean result at its default, so any empty or Nothing argument
        ' returns False.
        If IP Is Nothing OrElse IP = "" OrElse GW Is Nothing OrElse GW = "" OrElse MK Is Nothing OrElse MK = "" Then Exit Function

        If Div_Addr(IP, a1, a2, a3, a4) = False Then Exit Function
        ' CType to Byte raises a conversion exception rather than returning False when a part is
        ' not numeric or lies outside 0..255, such as "300".
        IP1 = CType(a1, Byte)
        IP2 = CType(a2, Byte)
        IP3 = CType(a3, Byte)
        IP4 = CType(a4, Byte)

        If Div_Addr(GW, a1, a2, a3, a4) = False Then Exit Function
        GW1 = CType(a1, Byte)
        GW2 = CType(a2, Byte)
        GW3 = CType(a3, Byte)
        GW4 = CType(a4, Byte)

        If Div_Addr(MK, a1, a2, a3, a4) = False Then Exit Function
        MK1 = CType(a1, Byte)
        MK2 = CType(a2, Byte)
        MK3 = CType(a3, Byte)
        MK4 = CType(a4, Byte)

        ' The device address comes from LAN_MAIN_IP, not from IP; IP only supplies the new address
        ' octets.
        RetCode = Chg_NetInfo(IP1, IP2, IP3, IP4, GW1, GW2, GW3, GW4, MK1, MK2, MK3, MK4)
        If RetCode = False Then Exit Function

        ' Reached only when Chg_NetInfo returned True, so the function yields True on success and
        ' False otherwise.
        Return RetCode
    End Function
    '----------------------------------------------------------------------------------------------------------
    '    LAN PortNumber set
    '----------------------------------------------------------------------------------------------------------
    Public Function Set_Port(IP As String, Port As String) As Boolean
        Dim RetCode As Boolean

        ' Empty or missing arguments return False without opening a session.
        If IP Is Nothing OrElse IP = "" OrElse Port Is Nothing OrElse Port = "" Then Return False

        ' CUInt raises an exception for non-numeric or negative Port text instead of returning
        ' False.
        RetCode = Chg_PortNumber(IP, CUInt(Port))

        Set_Port = RetCode
    End Function

    '==========================================================================================================
    '       Sub Function
    '==========================================================================================================
    '----------------------------------------------------------------------------------------------------------
    '    LAN Change Setting IP Address Gate Way Subnet Mask
    '----------------------------------------------------------------------------------------------------------
    Public Function Chg_NetInfo(ByVal IP1 As Byte, ByVal IP2 As Byte, ByVal IP3 As Byte, ByVal IP4 As Byte,
                         Optional ByVal GW1 As Byte = 0, Optional ByVal GW2 As Byte = 0, Optional ByVal GW3 As Byte = 0, Optional ByVal GW4 As Byte = 0,
                         Optional ByVal MK1 As Byte = 255, Optional ByVal MK2 As Byte = 255, Optional ByVal MK3 As Byte = 255, Optional ByVal MK4 As Byte = 0) As Boolean
        Dim sip As SGLANClass
        Dim RegChange As Boolean
        Dim retBuf As Object = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim strIP1 As String
        Dim strIP2 As String
        Dim strIP3 As String
        Dim strIP4 As String
        Dim strGW1 As String
        Dim strGW2 As String
        Dim strGW3 As String
        Dim strGW4 As String
        Dim hit(3) As Byte
        Dim temp As Byte
        Dim flg As Boolean
        Dim msk(3, 7) As Byte
        Dim hitcnt As Integer
        Dim retcnt As String

        ' A new session object per call; no connection state is shared between calls.
        sip = New SGLANClass
        strIP1 = CStr(IP1) : strIP2 = CStr(IP2) : strIP3 = CStr(IP3) : strIP4 = CStr(IP4)
        strGW1 = CStr(GW1) : strGW2 = CStr(GW2) : strGW3 = CStr(GW3) : strGW4 = CStr(GW4)
        ' Octets are stored reversed so index 0 holds the last octet and bit scanning starts from
        ' the least significant bit of the whole mask.
        hit(0) = MK4 : hit(1) = MK3 : hit(2) = MK2 : hit(3) = MK1

        'Bit check
        For j = 0 To 3
            ' temp walks 1, 2, 4 ... 128, so msk(j, i) holds bit i of byte j.
            temp = 1
            For i = 0 To 7
                If (hit(j) And temp) = temp Then
                    msk(j, i) = 1
                Else
                    msk(j, i) = 0
                End If
                temp <<= 1
            Next
        Next
        ' Counts zero bits from the low end of the mask up to the first set bit; flg stops both
        ' loops there.
        hitcnt = 0 : flg = False
        For j = 0 To 3
            For i = 0 To 7
                If msk(j, i) = 0 Then
                    hitcnt += 1
                Else
                    flg = True
                    Exit For
                End If
            Next
            If flg = True Then Exit For
        Next
        retcnt = CStr(hitcnt)

        '0x0b req read
        sip.Host = LAN_MAIN_IP
        ' Every session in this module targets port 9999, independent of any port set through
        ' Chg_PortNumber.
        sip.PortNum = 9999
        ' Carriage return ends each write, so an empty write acts as pressing Enter at a prompt.
        sip.Delimiter = vbCr
        '
        RegChange = sip.SGIOOpen()
        ' Any failed step jumps to SET_ERROR, which tries to back out of the menu before closing.
        If RegChange = False Then GoTo SET_ERROR
        'Register Change

        System.Threading.Thread.Sleep(WaitTime2)
        ' Consumes the banner sent on connect so later reads line up with the prompts that follow.
        RegChange = sip.SGIORead(retBuf, 143)
        If RegChange = False Then GoTo SET_ERROR
        ':: Network ----------------------------------------------------
        System.Threading.Thread.Sleep(WaitTime2)
        ' Enter at the banner brings up the main menu; the longer 800 ms wait allows for its
        ' larger output.
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(800)
        RegChange = sip.SGIORead(retBuf, 2273)
        If RegChange = False Then GoTo SET_ERROR
        ':: 1) Network Configuration: IP, gateway  -----------------------
        '  #### Network Configuration ####

        System.Threading.Thread.Sleep(WaitTime2)
        ' Selects the network configuration entry; the following read takes its heading.
        RegChange = sip.SGIOWrite("0")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(500)
        RegChange = sip.SGIORead(retBuf, 24)
        If RegChange = False Then GoTo SET_ERROR

        ':: IP - Lan 1---------------------------------------------------------------
        'Current IP address is: xxx.xxx.xxx.xxx
        'Enter the IP address of Lan as 4 integer numbers (0 to 255) separated by periods.
        '> 
        System.Threading.Thread.Sleep(WaitTime1)
        ' Each octet is answered at its own prompt, followed by a short read of the echo before
        ' the next octet.
        RegChange = sip.SGIOWrite(strIP1)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 12)
        If RegChange = False Then GoTo SET_ERROR

        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite(strIP2)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 12)
        If RegChange = False Then GoTo SET_ERROR

        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite(strIP3)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 12)
        If RegChange = False Then GoTo SET_ERROR

        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite(strIP4)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' After the fourth octet a longer read takes the confirmation prompt.
        RegChange = sip.SGIORead(retBuf, 35)
        If RegChange = False Then GoTo SET_ERROR

        'Lan 1 Changed To: xxx.xxx.xxx.xxx
        System.Threading.Thread.Sleep(WaitTime1)
        ' The delimiter is turned off so "Y" is sent as a single keypress, then turned back on for
        ' the rest of the script.
        sip.IO_WrtAddDelimiter = False
        RegChange = sip.SGIOWrite("Y")
        If RegChange = False Then GoTo SET_ERROR
        sip.IO_WrtAddDelimiter = True
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 33)
        If RegChange = False Then GoTo SET_ERROR
        'gateway
        System.Threading.Thread.Sleep(WaitTime1)
        ' Gateway octets follow the same one-prompt-per-octet pattern as the address.
        RegChange = sip.SGIOWrite(strGW1)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 10)
        If RegChange = False Then GoTo SET_ERROR

        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite(strGW2)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 10)
        If RegChange = False Then GoTo SET_ERROR

        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite(strGW3)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 10)
        If RegChange = False Then GoTo SET_ERROR

        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite(strGW4)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 57)
        If RegChange = False Then GoTo SET_ERROR
        ': 2) Network Configuration: Subnet Mask, Last 1 bit zero  ----------------
        '  LastBit
        System.Threading.Thread.Sleep(WaitTime1)
        ' The mask is entered as the number of trailing zero bits computed above, not as dotted
        ' octets.
        RegChange = sip.SGIOWrite(retcnt)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 33)
        If RegChange = False Then GoTo SET_ERROR 'Last 1 bit zero
        ':: Quit Network Configuration  ----------------(9)
        '    Network Configuration-----------Press 9 to quit (default): 1
        System.Threading.Thread.Sleep(WaitTime1)
        ' Two Enters accept the remaining defaults and return to the menu before quitting.
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 44)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 177)
        ' --Press [ESC] for ENET FPGA settings menu---------------------------------
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' "9" quits network configuration; the comments after the read mark the following menu
        ' text.
        RegChange = sip.SGIOWrite("9")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 27)
        ' --Press [ESC] for previous menu-------------------------------------------
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' The close result becomes the return value, so a failed close reports False even after
        ' all steps succeeded.
        RegChange = sip.SGIOClose()
        sip = Nothing
        Return RegChange
        '
SET_ERROR:
        ' Error path: sends "8", reads and closes while ignoring each result, and always returns
        ' False.
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("8")
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 30)
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOClose()
        sip = Nothing
        Return False
    End Function
    '----------------------------------------------------------------------------------------------------------
    '    LAN Change Setting Port Number
    '----------------------------------------------------------------------------------------------------------
    Public Function Chg_PortNumber(ByVal IP As String, ByVal Port_Num As UInt32) As Boolean
        Dim sip As SGLANClass
        Dim RegChange As Boolean
        Dim retBuf As Object = Nothing
        Dim strPN As String

        ' Same menu script pattern as Chg_NetInfo, but connects to the IP argument and does not
        ' check the open result before the first read.
        sip = New SGLANClass
        '
        '0x0b req read
        sip.Host = IP
        sip.PortNum = 9999
        sip.Delimiter = vbCr
        '
        RegChange = sip.SGIOOpen()
        ' Port_Num is sent as its decimal text, e.g. 10001 becomes "10001".
        strPN = CStr(Port_Num)

        'Register Change

        System.Threading.Thread.Sleep(WaitTime2)
        ' Banner read, then Enter for the main menu; the menu read uses a different count from
        ' Chg_NetInfo.
        RegChange = sip.SGIORead(retBuf, 143)
        If RegChange = False Then GoTo SET_ERROR
        ':: Network ----------------------------------------------------
        System.Threading.Thread.Sleep(WaitTime2)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(800)
        RegChange = sip.SGIORead(retBuf, 2130)
        If RegChange = False Then GoTo SET_ERROR
        ':: 1) Network Configuration: IP, gateway  -----------------------
        '  #### Network Configuration ####
        System.Threading.Thread.Sleep(WaitTime2)
        ' Chooses menu entry "1" instead of the "0" used for address changes.
        RegChange = sip.SGIOWrite("1")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime2)
        RegChange = sip.SGIORead(retBuf, 24)
        If RegChange = False Then GoTo SET_ERROR

        '  #### Enter Port Number ####

        '    0 or Enter - Aborts the modification and leaves alone the current config.>
        'Current Port Number = 9999      TCP, RTU   
        'Enter new Port Number (Or Return to Leave Alone, 999 for non-Standard) = 
        System.Threading.Thread.Sleep(WaitTime1)
        ' Enters at the preceding prompts keep the current values, per the device text quoted
        ' here, until the port prompt is reached.
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 19)
        If RegChange = False Then GoTo SET_ERROR
        'Do you really want to change the network configuration (N) = 
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 15)
        If RegChange = False Then GoTo SET_ERROR
        ':Current Subnet Mask is: 255.255.255.0
        'Enter the subnet integer numbers (0 to 255) separated Last 1 bit zero  = 7
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 20)
        If RegChange = False Then GoTo SET_ERROR
        ':: 3) Network Configuration: Port number, telnet access  -------------
        'Enter new Port Number (Or Return to Leave Alone, 999 for non-Standard)
        System.Threading.Thread.Sleep(WaitTime1)
        ' The only prompt answered with data; the new port number.
        RegChange = sip.SGIOWrite(strPN)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 26)

        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' Remaining prompts (configuration confirmations, telnet access, further settings) are
        ' each answered with Enter so their current values stay, each followed by a read of its
        ' fixed count.
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 35)
        If RegChange = False Then GoTo SET_ERROR
        'Do you really want to change the FPGA configuration (N) =
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 36)
        If RegChange = False Then GoTo SET_ERROR
        'Enable telnet access (Y) = 
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 37)
        If RegChange = False Then GoTo SET_ERROR
        'Do you really want to change the FPGA configuration (N) = 
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 29)
        If RegChange = False Then GoTo SET_ERROR
        ':CR > 
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ':CR > 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 7)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ':CR > 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 7)
        If RegChange = False Then GoTo SET_ERROR
        ':CR > 
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ':CR > 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 7)
        If RegChange = False Then GoTo SET_ERROR
        ':CR > 
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ' Subnet Mask operated: 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 22)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ':CR > 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 22)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ':CR > 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 22)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        ':CR > 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 24)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        '    > y
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' Reads a single character after this Enter, unlike the surrounding steps.
        RegChange = sip.SGIORead(retBuf, 1)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        '    > y
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 22)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        '    > y
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 22)
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("")
        '  Port number set to: 9999
        '  Telnet access set to: disabled
        '  
        '  
        ': 5) Setting Ping Watchdog
        'Do you really want to change the FPGA configuration (N) = 
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' Longer read takes the summary of the applied settings shown in the comments above.
        RegChange = sip.SGIORead(retBuf, 174)
        If RegChange = False Then GoTo SET_ERROR

        ':: Quit Network Configuration  ----------------(9)
        System.Threading.Thread.Sleep(WaitTime1)
        ' "9" leaves network configuration; the comments note flash writing can take a few
        ' seconds.
        RegChange = sip.SGIOWrite("9")
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 27)
        ' KeepAlive time for this mode is 100ms at 9600 baud.
        ' It takes a few seconds to write Flash.
        ' --Press [ESC] for previous menu-------------------------------------------
        If RegChange = False Then GoTo SET_ERROR
        System.Threading.Thread.Sleep(WaitTime1)
        ' Returns the close result, as in Chg_NetInfo.
        RegChange = sip.SGIOClose()
        sip = Nothing
        Return RegChange

SET_ERROR:

        ' Same cleanup as Chg_NetInfo's error path; always returns False.
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOWrite("8")
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIORead(retBuf, 30)
        System.Threading.Thread.Sleep(WaitTime1)
        RegChange = sip.SGIOClose()
        sip = Nothing
        Return False
    End Function
    '----------------------------------------------------------------------------------------------------------
    '    LAN Read - vKind
    '       vKind
    '           0 - IP Address
    '           1 - Getway
    '           2 - SubnetMask
    '           3 - Port Number
    '----------------------------------------------------------------------------------------------------------
    Public Function Get_CurrentValue(IP As String, vKind As UInt32) As String
        ' Reads the main menu text once, leaves the menu with "8", closes, then parses the
        ' captured text by vKind; any failed step or missing marker returns an empty string.
        Dim sip As SGLANClass
        Dim RegChange As Boolean
        Dim retBuf As Object = Nothing
        Dim IP_Num As String = Nothing
        ' 
        Dim temp As String = Nothing
        Dim p As Integer

        sip = New SGLANClass
        '
        '0x0b req read
        sip.Host = IP
        sip.PortNum = 9999
        sip.Delimiter = vbCr
        '
        RegChange = sip.SGIOOpen()
        '
        System.Threading.Thread.Sleep(WaitTime2)
        ' Open result is not checked; a failed open surfaces as a failed read here.
        RegChange = sip.SGIORead(retBuf, 143)
        If RegChange = False Then GoTo Error_Point
        ':: Network ----------------------------------------------------
        System.Threading.Thread.Sleep(800)
        RegChange = sip.SGIOWrite("")
        If RegChange = False Then GoTo Error_Point
        System.Threading.Thread.Sleep(500)
        ' The menu text read after Enter is the only data parsed below.
        RegChange = sip.SGIORead(retBuf, 2130)
        ' --Press [ESC] for previous menu-------------------------------------------

        If RegChange = False Then GoTo Error_Point
        ' Copies the buffer before the next read overwrites retBuf.
        temp = CStr(retBuf)
        System.Threading.Thread.Sleep(WaitTime2)
        ' "8" plus a short read is the same exit exchange used by the error paths of the change
        ' functions.
        RegChange = sip.SGIOWrite("8")
        If RegChange = False Then GoTo Error_Point
        System.Threading.Thread.Sleep(WaitTime2)
        RegChange = sip.SGIORead(retBuf, 30)
        If RegChange = False Then GoTo Error_Point
        System.Threading.Thread.Sleep(WaitTime2)
        ' Session is closed and released before parsing, so parse failures at Error_Point skip the
        ' close because sip is Nothing.
        RegChange = sip.SGIOClose()
        sip = Nothing
        '
        If vKind = 0 Then
            p = InStr(50, temp, "IP")
            If p <= 0 Then GoTo Error_Point
            IP_Num = Mid(temp, p, 23)
            IP_Num = Mid$(IP_Num, 9)
        ElseIf vKind = 1 Then
            p = InStr(50, temp, "gateway")
            If p <= 0 Then GoTo Error_Point
            IP_Num = Mid(temp, p, 23)
            p = InStr(1, IP_Num, "set")
            If p > 1 Then
                IP_Num = "0.0.0.0"
            Else
                IP_Num = Mid$(IP_Num, 9)
            End If
        ElseIf vKind = 2 Then
            ' Netmask uses the same 23-character window and 8-character skip as the address.
            p = InStr(50, temp, "netmask")
            If p <= 0 Then GoTo Error_Point
            IP_Num = Mid(temp, p, 23)
            IP_Num = Mid$(IP_Num, 9)
        ElseIf vKind = 3 Then
            ' Searches from character 535 and takes the text after "Port" plus 5 characters up to
            ' the end of a 64-character window, so trailing text may be included.
            p = InStr(535, temp, "Channel")
            If p <= 0 Then GoTo Error_Point
            IP_Num = Mid(temp, p, 64)
            p = InStr(IP_Num, "Port")
            If p <= 0 Then GoTo Error_Point
            IP_Num = Mid(IP_Num, p + 5)
        Else
            ' Kinds above 3 return an empty string, the same as a failure.
            IP_Num = ""
        End If
        Get_CurrentValue = IP_Num
        Exit Function
Error_Point:
        ' Closes only if the session is still held; parse failures reach here after it was already
        ' released.
        If sip IsNot Nothing Then sip.SGIOClose()
        sip = Nothing
        Get_CurrentValue = ""
    End Function
    '----------------------------------------------------------------------------------------------------------
    '    LAN check connect IP 
    '----------------------------------------------------------------------------------------------------------
    Public Function Chk_Connect(IPaddr As String) As Boolean

        ' Tests reachability by opening a session and closing it after 500 ms without any menu
        ' exchange.
        Dim sip As SGLANClass
        Dim RegChange As Boolean
        Dim RetBuf As String = Nothing

        sip = New SGLANClass

        '0x0b req read
        sip.Host = IPaddr
        sip.PortNum = 9999
        sip.Delimiter = vbCr
        ' Delimiter appending is set explicitly here, unlike the other functions, which leave it
        ' at the class default.
        sip.IO_WrtAddDelimiter = True
        ' Msg_Show is turned off for this probe.
        sip.Msg_Show = False

        ' A failed open records 2 in LAN_Select and returns False without calling SGIOClose.
        RegChange = sip.SGIOOpen()
        If RegChange = False Then GoTo Error_Point

        '
        ' Register Change
        System.Threading.Thread.Sleep(500)
        RegChange = sip.SGIOClose()
        ' Success is recorded regardless of the close result.
        LAN_Select = 1
        sip = Nothing
        Return True
Error_Point:
        LAN_Select = 2
        sip = Nothing
        Return False
    End Function

    '---------------------------------------------------------------------------------------------------------
    '     IP Address
    '---------------------------------------------------------------------------------------------------------
    Public Function Div_Addr(ByVal dStr As String, ByRef a1 As String, ByRef a2 As String, ByRef a3 As String, ByRef a4 As String) As Boolean
        ' Splits a dotted string into four parts without numeric checks; parts may be empty or
        ' non-numeric.
        Dim cnt As Integer
        Dim RetStr As String
        Dim CurStr As String

        ' Empty or Nothing input returns False and leaves a1 to a4 unchanged.
        If dStr Is Nothing OrElse dStr = "" Then Return False
        cnt = InStr(dStr, ".")
        If cnt > 0 Then
            a1 = Mid(dStr, 1, cnt - 1)
            RetStr = Mid(dStr, cnt + 1)
        Else
            Return False
        End If
        cnt = InStr(RetStr, ".")
        If cnt > 0 Then
            a2 = Mid(RetStr, 1, cnt - 1)
            CurStr = Mid(RetStr, cnt + 1)
        Else
            Return False
        End If
        cnt = InStr(CurStr, ".")
        If cnt > 0 Then
            a3 = Mid(CurStr, 1, cnt - 1)
            RetStr = Mid(CurStr, cnt + 1)
        Else
            Return False
        End If
        ' Everything after the third dot becomes a4, so "1.2.3.4.5" gives a4 = "4.5".
        a4 = RetStr
        Return True
    End Function


End Module
