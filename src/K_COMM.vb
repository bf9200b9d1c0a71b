''' <summary>
''' Talks to a controller over a serial port, or to in-memory tables when no real interface is
''' chosen, reading and writing I/O points, memory cells and variables. Callers pass arguments
''' through module fields: vx names the address or letter, n the index and vw the value to write,
''' and CmdChar picks the command prefix. Results come back in vw, hx and the status code comm. Each
''' real exchange builds a request string, sends it with ComSend, then polls with ComGet inside
''' GetKernel (value replies ending in CR) or SendKernel (a "." acknowledgement) until a reply, an
''' error mark or the deadline. CommOpen must run first, since it sets commState and the compatibel
''' and network flags that shape every request.
''' </summary>
Module K_COMM

    ' definitions for action
    Public Const simulated As Integer = 0
    Public Const COM_is_closed As Integer = 1
    Public Const COM_is_open As Integer = 2
    ' definitions for communication
    Public Const ok As Integer = 1
    Public Const no_data As Integer = 0
    Public Const failcom As Integer = 2
    Public Const timeout As Integer = 3
    Public Const failCAN As Integer = 4
    Public Const failUSB As Integer = 5
    Public Const failETH As Integer = 6
    ' definitions for interface
    Public Const direct As Integer = 0
    Public Const ISX232 As Integer = 1
    Public Const ISX485 As Integer = 2

    ' definitions for com source
    Public Const cSimulated As Short = 0
    Public Const cRS232 As Short = 1

    ' definitions for communication
    Public compatibel As Boolean
    ''' <summary>
    ''' Set by CommOpen to "RS232" or "simulated".
    ''' </summary>
    Public InterfaceTxt As String   ' text for the interface no
    Public COM_Terminal As Boolean = False
    Public COM_Port, COM_String, COM_Settings As String
    Public COM_Error As Boolean
    ''' <summary>
    ''' comRx collects the raw reply text of the current exchange; ComSend and the kernel loops
    ''' clear it and ComGet only appends to it.
    ''' </summary>
    Public comRx, termRx As String
    ''' <summary>
    ''' commState holds simulated, COM_is_closed or COM_is_open; comm holds the last exchange result
    ''' (ok, no_data, failcom or timeout).
    ''' </summary>
    Public commState, comm, commCnt As Integer
    Public network As Boolean
    ''' <summary>
    ''' vx is the address or variable letter passed in; hx receives the hex text of a reply before
    ''' it is converted into vw.
    ''' </summary>
    Public vx, hx As String
    ''' <summary>
    ''' vw is the value read or to be written, and n is the variable index used by GetVar and
    ''' SendVar.
    ''' </summary>
    Public vw, n As Integer
    ''' <summary>
    ''' Set by each Get/Send routine before Net_Address is called, because Net_Address builds its
    ''' prefix from it.
    ''' </summary>
    Public CmdChar As String

    Sub CommOpen()
        ' COM_Mode is reset to 0 here, so the mode-0 settings below are the ones applied.
        COM_Mode = 0
        FailText = ""
        FailNo = 0
        ' Any InterfaceNo other than 1 selects simulation, and nothing touches the serial port.
        If InterfaceNo = 1 Then
            InterfaceTxt = "RS232"
            COM_Port = "COM" & COM_No
            Try
                With K_MAIN.SerialPort
                    .DataBits = 8
                    .PortName = COM_Port
                    ' The selector is the constant 2, so only the K300 branch runs. With COM_Mode
                    ' 0 this gives compatibel True, network False and 4800 baud, no parity, 8 data
                    ' bits, 2 stop bits.
                    Select Case 2
                        Case 1 ' K200
                            Select Case COM_Mode
                                Case 0
                                    compatibel = True
                                    network = False
                                    COM_Settings = "9600,n,8,2"
                                    .BaudRate = 9600
                                    .Parity = IO.Ports.Parity.None
                                    .StopBits = IO.Ports.StopBits.Two
                                Case 1
                                    compatibel = False
                                    network = False
                                    COM_Settings = "9600,e,8,1"
                                    .BaudRate = 9600
                                    .Parity = IO.Ports.Parity.Even
                                    .StopBits = IO.Ports.StopBits.One
                                Case 2
                                    compatibel = False
                                    network = True
                                    COM_Settings = "9600,e,8,1"
                                    .BaudRate = 9600
                                    .Parity = IO.Ports.Parity.Even
                                    .StopBits = IO.Ports.StopBits.One
                            End Select
                        Case 2 ' K300
                            Select Case COM_Mode
                                Case 0
                                    compatibel = True
                                    network = False
                                    COM_Settings = "4800,n,8,2"
                                    .BaudRate = 4800
                                    .Parity = IO.Ports.Parity.None
                                    .StopBits = IO.Ports.StopBits.Two
                                Case 1
                                    compatibel = False
                                    network = False
                                    COM_Settings = "9600,e,8,1"
                                    .BaudRate = 9600
                                    .Parity = IO.Ports.Parity.Even
                                    .StopBits = IO.Ports.StopBits.One
                                Case 2
                                    compatibel = False
                                    network = True
                                    COM_Settings = "9600,e,8,1"
                                    .BaudRate = 9600
                                    .Parity = IO.Ports.Parity.Even
                                    .StopBits = IO.Ports.StopBits.One
                            End Select
                    End Select
                    ' For example, COM_No 3 gives "COM3: 4800,n,8,2".
                    COM_String = COM_Port & ": " & COM_Settings
                    .Open()
                    ' Set only after Open succeeds, so a failed open never marks the port as open.
                    commState = COM_is_open
                End With
            Catch ex As Exception
                FailNo = Err.Number
                FailText = ex.Message
                ' Leaves commState as it was before this call, so the Get/Send routines will not
                ' write to the port.
                CommClose()
            End Try
        Else
            InterfaceTxt = "simulated"
            commState = simulated
        End If

    End Sub

    Sub CommClose()
        ' sub to close communication port 
        Try
            If K_MAIN.SerialPort.IsOpen Then K_MAIN.SerialPort.Close()
            ' Only an open state becomes closed, so the simulated state survives a close.
            If commState = COM_is_open Then
                commState = COM_is_closed
            End If
        Catch ex As Exception
            'ignore error
        End Try
    End Sub

    Sub ComSend(ByVal tx As String)
        Try
            COM_Error = False
            ' The reply buffer is emptied before each request so the reply read next does not mix
            ' with earlier text.
            comRx = ""
            ' Nothing is written when the port is not open or tx is empty, and COM_Error then
            ' stays False.
            If commState = COM_is_open And Len(tx) > 0 Then
                K_MAIN.SerialPort.Write(tx)
            End If
        Catch ex As Exception
            COM_Error = True
        End Try
    End Sub

    Sub ComGet()
        Try
            If commState = COM_is_open Then
                ' comRx only grows here; the callers clear it before each exchange. Mono's
                ' ReadExisting waits for a byte, so it is called only when one has arrived.
                If K_MAIN.SerialPort.BytesToRead > 0 Then comRx = comRx & K_MAIN.SerialPort.ReadExisting()
            End If
        Catch ex As Exception
            COM_Error = True
        End Try
    End Sub

    Sub GetIO()
        '  reads the IDAx or IA requested by vx
        '    returns value  
        ' valid range for K200 0 - 7Fh
        Dim ndx, n As Integer
        On Error Resume Next
        CmdChar = "O"

        ' Simulation reads myIO directly, with the hex address clamped to 0–127.
        If commState = simulated Then
            ndx = HexToShort(vx)
            If ndx < 0 Then ndx = 0
            If ndx > 127 Then ndx = 127
            vw = myIO(ndx)
            hx = IntegerToHex(vw)
            comm = ok
        Else
            Dim full As String = Net_Address()
            ' Compatible mode sends the address followed by "@". Otherwise the Net_Address prefix,
            ' the address and "?" are sent.
            If Not compatibel Then
                full = full & vx & "?"
            Else
                full = vx & "@"
            End If
            ComSend(full)

            GetKernel()
            ' vw is updated only on success; after a failure it keeps its previous value.
            If comm = ok Then vw = HexToShort(hx)
        End If
    End Sub

    Sub GetKernel()
        Dim ichr, n As Integer
        Dim nn As Long
        Dim ntot As Date

        On Error Resume Next
        ' comm starts as ok and stays so unless a check below fails, so an accepted reply with
        ' valid hex digits ends as ok.
        hx = "" : comRx = "" : comm = ok

        ' allow interface to respond 
        Wait_ms(10)

        ' Deadline for the polling loop, compared against Now.Ticks on each pass; passing it ends
        ' the read with timeout.
        nn = RealTime(0.1)
        Do
            ComGet()
            If COM_Error Then
                comm = failcom
                Exit Sub
            End If
            ' A reply counts when a CR has arrived. hx takes the text before it, and the text must
            ' be exactly 2 or 4 characters with at most 5 characters received in all. For example,
            ' "1A2F" plus CR gives n = 4, length 5, and hx = "1A2F".
            If InStr(comRx, vbCr) > 0 Then
                n = InStr(comRx, vbCr) - 1
                hx = Left(comRx, n)
                If (n = 2 Or n = 4) And Len(comRx) <= 5 Then
                    ' The upper bound n is evaluated once, so reusing n as the counter still
                    ' checks every character of hx.
                    For n = 1 To n
                        '    check hex digit
                        ichr = Asc(Mid(hx, n, 1)) : If ichr < 48 Or ichr > 70 Then comm = failcom
                        ' Together with the check above, this accepts only ASCII 48–57 and 65–70,
                        ' that is 0–9 and uppercase A–F. Lowercase hex or other text sets failcom,
                        ' but hx keeps the text.
                        If ichr > 57 And ichr < 65 Then comm = failcom
                    Next
                    Exit Sub
                Else
                    comm = failcom : Exit Sub
                End If
            End If
            ' An ESC or "?" in the reply marks a rejected request and ends the exchange at once.
            If InStr(comRx, Chr(27)) > 0 Then
                comm = failcom : Exit Sub
            End If

            If InStr(comRx, "?") > 0 Then
                comm = failcom : Exit Sub
            End If

            ntot = Now
            If ntot.Ticks > nn Then
                comm = timeout : Exit Sub
            End If
        Loop

    End Sub

    Sub GetMem()
        '  reads the CYx , Sx, or DSBx, PBx requested by vx
        '    returns value SWx or PWx
        Dim ndx As Integer

        On Error Resume Next
        CmdChar = "M"

        If commState = simulated Then
            ' Only the K332 case runs, since the selector is the constant 2. The memory address is
            ' turned into a myRAM index by subtracting a base, then clamped to 0–320.
            Select Case 2
                Case 1 ' K200
                    ndx = HexToShort(vx) - &HFE80S
                Case 2 ' K332
                    ndx = HexToShort(vx) - &H84B0S
            End Select
            If ndx < 0 Then
                ndx = 0
            End If

            If ndx > 320 Then ndx = 320
            vw = myRAM(ndx)
            hx = IntegerToHex(vw)
            comm = ok
        Else
            Dim full As String = Net_Address()
            If Not compatibel Then
                full = full & vx & "?"
            Else
                ' Compatible mode sends the address followed by "<"; otherwise the address is
                ' wrapped like GetIO's request.
                full = vx & "<"
            End If
            ComSend(full)
            GetKernel()
            If comm = ok Then vw = HexToShort(hx)
        End If
    End Sub

    Sub GetVar()
        ' reads variables V-xx, P-xx, G-xx, H-xx, I-xx; 
        '    returns value of variable or table Px, bxy, cxy, Sxy, Dxy, Mxy

        Dim ndx As Integer
        Dim name As String
        On Error Resume Next
        ' A letter with no case below keeps itself as CmdChar, and ndx becomes just n.
        CmdChar = vx
        ndx = 0

        ' Letters G–V map to V-variables in blocks of 16, and W–Z to P-variables. For example, vx
        ' "I" with n = 5 gives CmdChar "V" and ndx = 32 + 5 = 37.
        Select Case vx
            Case "G" : CmdChar = "V" : ndx = 0
            Case "H" : CmdChar = "V" : ndx = 16
            Case "I" : CmdChar = "V" : ndx = 32
            Case "J" : CmdChar = "V" : ndx = 48
            Case "K" : CmdChar = "V" : ndx = 64
            Case "L" : CmdChar = "V" : ndx = 80
            Case "M" : CmdChar = "V" : ndx = 96
            Case "N" : CmdChar = "V" : ndx = 112
            Case "O" : CmdChar = "V" : ndx = 128
            Case "P" : CmdChar = "V" : ndx = 144
            Case "Q" : CmdChar = "V" : ndx = 160
            Case "R" : CmdChar = "V" : ndx = 176
            Case "S" : CmdChar = "V" : ndx = 192
            Case "T" : CmdChar = "V" : ndx = 208
            Case "U" : CmdChar = "V" : ndx = 224
            Case "V" : CmdChar = "V" : ndx = 240
            Case "W" : CmdChar = "P" : ndx = 0
            Case "X" : CmdChar = "P" : ndx = 16
            Case "Y" : CmdChar = "P" : ndx = 32
            Case "Z" : CmdChar = "P" : ndx = 48
        End Select
        ndx = ndx + n

        If commState = simulated Then
            ' &H47 is ASCII "G", so the simulated table column is the letter's offset from G, with
            ' n as the row.
            ndx = Asc(vx) - &H47
            vw = SimVs(n, ndx)
            hx = IntegerToHex(vw)
            comm = ok
        Else
            Dim full As String = Net_Address()
            If Not compatibel Then
                ' Non-compatible mode addresses by the combined index in hex; compatible mode
                ' sends the letter and n itself.
                full = full & IntegerToHex(ndx) & "?"
            Else
                full = vx & IntegerToHex(n) & "?"
            End If
            ComSend(full)
            GetKernel()
            If comm = ok Then vw = HexToShort(hx)
        End If

    End Sub

    ''' <summary>
    ''' Must be called after CmdChar is set. In network mode it returns "k" plus the lowercase
    ''' command letter; in plain non-compatible mode it returns the letter itself; in compatible
    ''' mode it returns an empty prefix.
    ''' </summary>
    Function Net_Address() As String
        Net_Address = ""
        Select Case 2
            Case 1 ' K200
                If network Then
                    Net_Address = "j" & LCase(CmdChar)
                ElseIf Not compatibel Then
                    Net_Address = CmdChar
                End If
            Case 2 ' K300 
                If network Then
                    Net_Address = "k" & LCase(CmdChar)
                ElseIf Not compatibel Then
                    Net_Address = CmdChar
                End If
        End Select
    End Function
    Sub Reset_Cmd()
        ' reset program
        If commState <> COM_is_open Then Exit Sub
        ' Writes 0 to the V-block entry for index 0 (ndx 240 + 0) and retries once if the first
        ' write fails. Nothing happens unless the port is open.
        vx = "V" : n = 0 : vw = 0 : SendVar()
        If comm <> ok Then SendVar()
    End Sub

    Sub Restart_Cmd()
        ' restart program
        If commState <> COM_is_open Then Exit Sub
        ' Same as Reset_Cmd but writes 1, again with a single retry.
        vx = "V" : n = 0 : vw = 1 : SendVar()
        If comm <> ok Then SendVar()
    End Sub

    Sub SendIO()
        ' sends value vw to the IDAx or IA requested by vx,
        ' vw is transmitted as hexadecimal
        ' valid range for k200 IDAs : 0 - &H7F

        Dim ndx As Integer
        On Error Resume Next
        CmdChar = "O"

        If commState = simulated Then
            ndx = HexToShort(vx)
            If ndx < 0 Then ndx = 0
            If ndx > &H7F Then ndx = &H7F
            myIO(ndx) = vw
            comm = ok
        Else
            Dim full As String = Net_Address()
            If Not compatibel Then
                ' The value is sent as hex after "=" (non-compatible) or ":" (compatible), ending
                ' in CR.
                full = full & vx & "=" & IntegerToHex(vw) & vbCr
            Else
                full = vx & ":" & IntegerToHex(vw) & vbCr
            End If
            ComSend(full)
            ' In compatible mode no reply is read. A 10 ms pause stands in for the
            ' acknowledgement, and comm is set to ok whatever the device did.
            If compatibel Then
                'allow coupler to execute command
                Wait_ms(10)
                comm = ok
            Else
                SendKernel()
            End If
        End If
    End Sub

    Sub SendKernel()
        Dim nn As Long
        Dim ntot As Date

        On Error Resume Next
        ' Starts as no_data; only a "." in the reply turns it into ok.
        comm = no_data : comRx = ""
        ' allow interface to respond 
        Wait_ms(10)

        nn = RealTime(0.1)
        Do
            ComGet()
            If COM_Error Then
                comm = failcom
                Exit Sub
            End If
            ' The checks run in order on the text received so far, so a reply holding both "." and
            ' "?" counts as ok.
            If InStr(comRx, ".") > 0 Then
                comm = ok : Exit Sub
            End If
            If InStr(comRx, "?") > 0 Then
                comm = failcom : Exit Sub
            End If
            If InStr(comRx, Chr(27)) > 0 Then
                comm = failcom : Exit Sub
            End If
            ntot = Now
            ' Uses the same deadline pattern as GetKernel.
            If ntot.Ticks > nn Then
                comm = timeout : Exit Sub
            End If
        Loop
    End Sub

    Sub SendMem()
        '  writes CYx , Sx, or DSBx, PBx requested by vx
        ' vw content of indirect write register
        Dim ndx As Integer

        On Error Resume Next
        CmdChar = "M"

        If commState = simulated Then
            Select Case 2
                Case 1 ' K200
                    ndx = HexToShort(vx) - &HFE80S
                Case 2 ' K332
                    ndx = HexToShort(vx) - &H84B0S
            End Select
            If ndx < 0 Then ndx = 0
            If ndx > 320 Then ndx = 320
            myRAM(ndx) = vw
            comm = ok
        Else
            Dim full As String = Net_Address()
            If Not compatibel Then
                full = full & vx & "=" & IntegerToHex(vw) & vbCr
            Else
                ' Compatible mode writes memory with ">"; non-compatible mode uses "=" after the
                ' prefixed address.
                full = vx & ">" & IntegerToHex(vw) & vbCr
            End If
            ComSend(full)
            ' As in SendIO, compatible mode only waits and assumes success.
            If compatibel Then
                'allow coupler to execute command
                Wait_ms(10)
                comm = ok
            Else
                SendKernel()
            End If
        End If
    End Sub

    Sub SendVar()
        '  writes variables V-xx, P-xx;
        ' vw content of indirect variable or table

        Dim ndx As Integer
        Dim name, full As String

        On Error Resume Next
        CmdChar = vx
        ndx = 0

        ' Same letter-to-block mapping as in GetVar, so reads and writes address the same
        ' variable.
        Select Case vx
            Case "G" : CmdChar = "V" : ndx = 0
            Case "H" : CmdChar = "V" : ndx = 16
            Case "I" : CmdChar = "V" : ndx = 32
            Case "J" : CmdChar = "V" : ndx = 48
            Case "K" : CmdChar = "V" : ndx = 64
            Case "L" : CmdChar = "V" : ndx = 80
            Case "M" : CmdChar = "V" : ndx = 96
            Case "N" : CmdChar = "V" : ndx = 112
            Case "O" : CmdChar = "V" : ndx = 128
            Case "P" : CmdChar = "V" : ndx = 144
            Case "Q" : CmdChar = "V" : ndx = 160
            Case "R" : CmdChar = "V" : ndx = 176
            Case "S" : CmdChar = "V" : ndx = 192
            Case "T" : CmdChar = "V" : ndx = 208
            Case "U" : CmdChar = "V" : ndx = 224
            Case "V" : CmdChar = "V" : ndx = 240
            Case "W" : CmdChar = "P" : ndx = 0
            Case "X" : CmdChar = "P" : ndx = 16
            Case "Y" : CmdChar = "P" : ndx = 32
            Case "Z" : CmdChar = "P" : ndx = 48
        End Select
        ndx = ndx + n

        If commState = simulated Then
            ndx = Asc(vx) - &H47
            SimVs(n, ndx) = vw

            hx = IntegerToHex(vw)
            comm = ok
        Else
            full = Net_Address()
            If Not compatibel Then
                full = full & IntegerToHex(ndx) & "=" & IntegerToHex(vw) & vbCr
            Else
                ' Both modes end with SendKernel below, so variable writes always wait for the "."
                ' acknowledgement, unlike SendIO and SendMem.
                full = vx & IntegerToHex(n) & "=" & IntegerToHex(vw) & vbCr
            End If
            ComSend(full)
            SendKernel()
        End If
    End Sub

    Function Stuff(ByVal txt As String, ByVal txtlen As Integer) As String
        ' returns txt with preceeding 0's 
        ' if the length of txt  less than txtlen
        ' or truncated to txtlen at the left side if it is longer
        Dim n As Integer
        On Error Resume Next
        n = Len(txt)
        ' Example: Stuff("1F", 4) gives "001F".
        If n < txtlen Then
            Return (New String("0"c, txtlen - n)) & txt
        End If
        ' Longer text keeps its rightmost characters: Stuff("12345", 4) gives "2345".
        If n > txtlen Then
            Return Right(txt, txtlen)
        End If
        Return txt
    End Function

    Function StuffRight(ByVal txt As String, ByVal txtlen As Integer) As String
        ' returns txt with trailing 0's 
        ' if the length of txt  less than txtlen
        ' or truncated to txtlen if it is longer
        Dim n As Integer
        On Error Resume Next
        n = Len(txt)
        ' Example: StuffRight("1F", 4) gives "1F00".
        If n < txtlen Then
            Return txt & New String("0"c, txtlen - n)
        End If
        ' Longer text keeps its leftmost characters: StuffRight("12345", 4) gives "1234".
        If n > txtlen Then
            Return Left(txt, txtlen)
        End If
        Return txt
    End Function
    Sub Appl_Check()
        ' subroutine to check coupler and kernel
        On Error Resume Next

        ' Each call does one step of a check sequence kept in ApplStep. A step whose read fails
        ' leaves ApplStep unchanged, so the next call retries it. Step 10 and any other value do
        ' nothing.
        Select Case ApplStep
            Case 0
                HW_Text = ""
                Hardware = 0
                ApplError = ""
                vx = "80"
                GetMem()
                If comm = ok Then
                    ' The value read at "80" is accepted in two signed ranges and moves on to the
                    ' hardware check. Any other value ends the sequence, and HW_Text shows the raw
                    ' hex.
                    Select Case vw
                        Case -26857 To -26286
                            ApplStep = 1
                        Case 1 To 26962
                            ApplStep = 1
                        Case Else
                            ApplStep = 10
                            HW_Text = "Ver.  " & IntegerToHex(vw)
                    End Select
                End If
                Exit Sub
            Case 1
                vx = "82"
                GetMem()
                If comm = ok Then
                    Hardware = vw
                    ' Only codes 101 and 112 are known and go on to read the error word; other
                    ' codes end at step 10 with "Ver.  ?".
                    Select Case Hardware
                        Case 101
                            HW_Text = "Ver.  M3"
                            ApplStep = 2
                        Case 112
                            HW_Text = "Ver.  K332AN"
                            ApplStep = 2
                        Case Else
                            HW_Text = "Ver.  ?"
                            ApplStep = 10
                    End Select
                End If

            Case 2
                vx = "8002"
                GetMem()
                If comm = ok Then
                    ' The error word at "8002" is turned into text, with 0 meaning no error.
                    ' Unknown codes show their decimal value, and the sequence ends at step 10.
                    Select Case vw
                        Case 0
                            ApplError = ""
                        Case 5
                            ApplError = "error 5:  watchdog timeout"
                        Case 6
                            ApplError = "error 6:  undefined opcode"
                        Case 8
                            ApplError = "error 8:  check of RAM"
                        Case 9
                            ApplError = "error 9:  check of EPROM"
                        Case Else
                            ApplError = "error code = " & vw
                    End Select
                    ApplStep = 10
                End If
        End Select
    End Sub
End Module
