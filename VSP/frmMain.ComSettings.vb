' Turns the colon-delimited settings strings held by a vCom into filled clsClientCom or clsUdpCom
' objects. It also shows each port as a branch of a TreeView whose children sit at fixed
' positions. AddTvNode builds that branch once, and ModifyTvNode later rewrites the same children
' by index, so both must keep the same child order for each connection type. AddTvNode also raises
' the shared mPort to the largest port number it meets. The remaining handlers tie checkboxes to
' the inputs they enable, log timestamped messages, and start a background search behind a modal
' wait form after setting isCreate.
Imports System.Net.Sockets
Imports System.Net
Imports System.ComponentModel.ByteConverter
Imports Microsoft.VisualBasic
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32.Registry
Imports System.Threading.AutoResetEvent
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "COM computation"
    ''' <summary>
    ''' Builds a client connection object field by field from the vCom strings. Each field is
    ''' guarded by a length check, so a missing or short segment leaves that property at whatever
    ''' clsClientCom starts with instead of raising an index error.
    ''' </summary>
    Private Function GetClientCOM(ByVal cPort As vCom) As clsClientCom
        Dim retCom As clsClientCom
        retCom = New clsClientCom
        ' ConnectionType is the fixed text "Client", while GetUdpCOM uses "UDP"; these match the
        ' Tag values AddTvNode gives client and UDP branches.
        retCom.ConnectionType = "Client"
        ' get all info from com object
        Dim netSettings As String
        Dim portSettings As String
        Dim protocolSettings As String
        Dim proxySettings As String
        Dim securitySettings As String
        Dim signLines As String
        netSettings = cPort.netSettings
        portSettings = cPort.portSettings
        protocolSettings = cPort.protocolSettings
        proxySettings = cPort.proxySettings
        securitySettings = cPort.securitySettings
        signLines = cPort.signLines
        Dim tmpArr() As String
        ' portSettings is "kind:name:line-params:emulation" for real ports. For example,
        ' "real:COM5:9600,N,8,1,P:1" yields Name COM5, baud 9600, no parity, 8 data bits, 1 stop
        ' bit, hardware flow control and baud emulation on. A kind other than real or virtual,
        ' compared case-insensitively, sets nothing.
        tmpArr = Split(portSettings, ":")
        If tmpArr.Length > 1 Then
            If tmpArr(0).ToLower = "real" Then
                retCom.isVirtual = False
                If tmpArr.Length > 1 Then
                    retCom.Name = tmpArr(1)
                End If
                If tmpArr.Length > 2 Then
                    Dim tmpParams() As String
                    tmpParams = Split(tmpArr(2), ",")
                    ' At least two comma fields are needed before any line parameter is read, so a
                    ' lone "9600" leaves BaudRate and the rest unset.
                    If tmpParams.Length > 1 Then
                        retCom.BaudRate = tmpParams(0)
                        If tmpParams.Length > 1 Then
                            ' Letters other than N, O, E, M and S match no case and leave Parity
                            ' unchanged.
                            Select Case tmpParams(1)
                                Case "N"
                                    retCom.Parity = "No parity"
                                Case "O"
                                    retCom.Parity = "Odd"
                                Case "E"
                                    retCom.Parity = "Even"
                                Case "M"
                                    retCom.Parity = "Mark"
                                Case "S"
                                    retCom.Parity = "Space"
                            End Select
                        End If
                        If tmpParams.Length > 2 Then
                            retCom.DataBits = tmpParams(2)
                        End If
                        If tmpParams.Length > 3 Then
                            retCom.StopBits = tmpParams(3)
                        End If
                        If tmpParams.Length > 4 Then
                            ' A fifth field other than X or P maps to "None", and so does a
                            ' missing fifth field, so FlowControl is set whenever the baud rate
                            ' is.
                            Select Case tmpParams(4)
                                Case "X"
                                    retCom.FlowControl = "Xon/Xoff"
                                Case "P"
                                    retCom.FlowControl = "Hardware"
                                Case Else
                                    retCom.FlowControl = "None"
                            End Select
                        Else
                            retCom.FlowControl = "None"
                        End If
                    End If
                End If
                If tmpArr.Length > 3 Then
                    ' Only the exact text "0" turns emulation off; any other value, including an
                    ' empty field, turns it on.
                    retCom.isBaudEmulation = IIf(tmpArr(3) = "0", False, True)
                End If
            ElseIf tmpArr(0).ToLower = "virtual" Then
                ' Virtual ports carry no line parameters, so their emulation flag is field 2
                ' rather than field 3.
                retCom.isVirtual = True
                If tmpArr.Length > 1 Then
                    retCom.Name = tmpArr(1)
                End If
                If tmpArr.Length > 2 Then
                    retCom.isBaudEmulation = IIf(tmpArr(2) = "0", False, True)
                End If
            End If
        End If
        ' Each CRLF-separated line of netSettings is one remote endpoint; an empty netSettings
        ' still splits into a single empty entry.
        tmpArr = Split(netSettings, vbCrLf)
        retCom.RemoteList = tmpArr
        ' Layout is "type:server:port:redirect:user:1:password", as btnCreate and btnUpdate write
        ' it. "NONE" is matched case-sensitively and means no proxy.
        tmpArr = Split(proxySettings, ":")
        ' At least one colon is required, so a bare "NONE" with nothing after it leaves isProxy
        ' and every other proxy field unset.
        If tmpArr.Length > 1 Then
            If tmpArr(0) = "NONE" Then
                retCom.ProxyType = ""
                retCom.isProxy = False
            Else
                retCom.isProxy = True
                retCom.ProxyType = tmpArr(0)
            End If
            If tmpArr.Length > 1 Then
                retCom.ProxyServer = tmpArr(1)
            End If
            If tmpArr.Length > 2 Then
                retCom.ProxyPort = tmpArr(2)
            End If
            If tmpArr.Length > 3 Then
                retCom.isRedirect = IIf(tmpArr(3) = "0", False, True)
            End If
            If tmpArr.Length > 4 Then
                retCom.ProxyUser = tmpArr(4)
            End If
            ' Field index 5 is skipped; the password is read from index 6.
            If tmpArr.Length > 6 Then
                retCom.ProxyPassword = tmpArr(6)
            End If
        End If
        ' protocolSettings is "protocol:open:reconnect:..." and the meaning of field 3 onward
        ' depends on the protocol. For example, "telnet:1:30:1:60:a:b:c" gives isOpen True,
        ' interval 30, notify on, ping 60, and DSR2, CTS2 and CD2 of a, b and c. The protocol name
        ' is stored as written but compared case-insensitively.
        tmpArr = Split(protocolSettings, ":")
        If tmpArr.Length > 1 Then
            retCom.Protocol = tmpArr(0)
            If tmpArr.Length > 1 Then
                ' Unlike the emulation flags, isOpen is True only for the exact text "1".
                retCom.isOpen = IIf(tmpArr(1) = "1", True, False)
            End If
            If tmpArr.Length > 2 Then
                retCom.ReconnectionInterval = tmpArr(2)
            End If
            ' Raw connections take read and write right indexes from fields 3 and 4; protocols
            ' other than raw and telnet read nothing past field 2.
            If retCom.Protocol.ToLower = "raw" Then
                If tmpArr.Length > 3 Then
                    retCom.PortReadRightIndex = tmpArr(3)
                End If
                If tmpArr.Length > 4 Then
                    retCom.PortWriteRightIndex = tmpArr(4)
                End If
            ElseIf retCom.Protocol.ToLower = "telnet" Then
                If tmpArr.Length > 3 Then
                    retCom.TelnetNotify = IIf(tmpArr(3) = "1", True, False)
                End If
                If tmpArr.Length > 4 Then
                    retCom.TelnetPingInterval = tmpArr(4)
                End If
                If tmpArr.Length > 5 Then
                    retCom.DSR2 = tmpArr(5)
                End If
                If tmpArr.Length > 6 Then
                    retCom.CTS2 = tmpArr(6)
                End If
                If tmpArr.Length > 7 Then
                    retCom.CD2 = tmpArr(7)
                End If
            End If
        End If
        ' securitySettings is "cryptDll:authDll^password"; an empty string skips the whole block,
        ' leaving CryptDLL, AuthDLL and AuthPwd at their defaults.
        If securitySettings.Length > 0 Then
            tmpArr = Split(securitySettings, ":")
            If tmpArr.Length > 1 Then
                retCom.CryptDLL = tmpArr(0)
                If tmpArr(1).Length > 0 Then
                    ' Only the first caret separates DLL from password, so in "x^p^q" the password
                    ' is p and q is dropped.
                    retCom.AuthDLL = Split(tmpArr(1), "^")(0)
                    If InStr(tmpArr(1), "^") > 0 Then
                        retCom.AuthPwd = Split(tmpArr(1), "^")(1)
                    End If
                Else
                    retCom.AuthDLL = ""
                    retCom.AuthPwd = ""
                End If
            Else
                ' A non-empty value with no colon clears CryptDLL only; AuthDLL and AuthPwd are
                ' not touched.
                retCom.CryptDLL = ""
            End If
        End If
        ' signLines needs all six colon fields, so "1:2:3:4:5:6" sets DSR0 to 1 through CD1 to 6.
        ' With five or fewer fields, none of the DSR, CTS or CD values is assigned.
        tmpArr = Split(signLines, ":")
        If tmpArr.Length > 5 Then
            retCom.DSR0 = tmpArr(0)
            retCom.CTS0 = tmpArr(1)
            retCom.CD0 = tmpArr(2)
            retCom.DSR1 = tmpArr(3)
            retCom.CTS1 = tmpArr(4)
            retCom.CD1 = tmpArr(5)
        End If
        Return retCom
    End Function

    ''' <summary>
    ''' Parses the port string and sign lines the same way GetClientCOM does. Here, though, the
    ''' network part is a single "host:port[:localPort]" entry and the protocol string carries pause
    ''' and access fields; proxy and security settings are not read.
    ''' </summary>
    Private Function GetUdpCOM(ByVal cPort As vCom) As clsUdpCom
        Dim retCom As clsUdpCom
        Dim tmpArr() As String
        retCom = New clsUdpCom
        retCom.ConnectionType = "UDP"
        ' get all info from com object
        Dim netSettings As String
        Dim portSettings As String
        Dim protocolSettings As String
        Dim signLines As String
        netSettings = cPort.netSettings
        portSettings = cPort.portSettings
        protocolSettings = cPort.protocolSettings
        signLines = cPort.signLines
        tmpArr = Split(portSettings, ":")
        If tmpArr.Length > 1 Then
            If tmpArr(0).ToLower = "real" Then
                retCom.isVirtual = False
                If tmpArr.Length > 1 Then
                    retCom.Name = tmpArr(1)
                End If
                If tmpArr.Length > 2 Then
                    Dim tmpParams() As String
                    tmpParams = Split(tmpArr(2), ",")
                    If tmpParams.Length > 1 Then
                        retCom.BaudRate = tmpParams(0)
                        If tmpParams.Length > 1 Then
                            Select Case tmpParams(1)
                                Case "N"
                                    retCom.Parity = "No parity"
                                Case "O"
                                    retCom.Parity = "Odd"
                                Case "E"
                                    retCom.Parity = "Even"
                                Case "M"
                                    retCom.Parity = "Mark"
                                Case "S"
                                    retCom.Parity = "Space"
                            End Select
                        End If
                        If tmpParams.Length > 2 Then
                            retCom.DataBits = tmpParams(2)
                        End If
                        If tmpParams.Length > 3 Then
                            retCom.StopBits = tmpParams(3)
                        End If
                        If tmpParams.Length > 4 Then
                            Select Case tmpParams(4)
                                Case "X"
                                    retCom.FlowControl = "Xon/Xoff"
                                Case "P"
                                    retCom.FlowControl = "Hardware"
                                Case Else
                                    retCom.FlowControl = "None"
                            End Select
                        Else
                            retCom.FlowControl = "None"
                        End If
                    End If
                End If
                If tmpArr.Length > 3 Then
                    retCom.isBaudEmulation = IIf(tmpArr(3) = "0", False, True)
                End If
            ElseIf tmpArr(0).ToLower = "virtual" Then
                retCom.isVirtual = True
                If tmpArr.Length > 1 Then
                    retCom.Name = tmpArr(1)
                End If
                If tmpArr.Length > 2 Then
                    retCom.isBaudEmulation = IIf(tmpArr(2) = "0", False, True)
                End If
            End If
        End If
        tmpArr = Split(netSettings, ":")
        If tmpArr.Length > 1 Then
            retCom.RemoteHost = tmpArr(0)
            retCom.RemotePort = tmpArr(1)
            retCom.DisableNagle = False
            If tmpArr.Length > 2 Then
                retCom.LocalPort = tmpArr(2)
            End If
        End If
        tmpArr = Split(protocolSettings, ":")
        ' With two or more fields, Pause is assigned from field 1 unconditionally; AccessRight and
        ' PauseType follow only if fields 2 and 3 exist.
        If tmpArr.Length > 1 Then
            retCom.Protocol = tmpArr(0)
            retCom.Pause = tmpArr(1)
            If tmpArr.Length > 2 Then
                retCom.AccessRight = tmpArr(2)
            End If
            If tmpArr.Length > 3 Then
                retCom.PauseType = tmpArr(3)
            End If
        End If
        tmpArr = Split(signLines, ":")
        If tmpArr.Length > 5 Then
            retCom.DSR0 = tmpArr(0)
            retCom.CTS0 = tmpArr(1)
            retCom.CD0 = tmpArr(2)
            retCom.DSR1 = tmpArr(3)
            retCom.CTS1 = tmpArr(4)
            retCom.CD1 = tmpArr(5)
        End If
        Return retCom
    End Function
    ''' <summary>
    ''' Adds one branch under rootNode for a port. The branch text is its registry key, then come a
    ''' Local child at index 0, the type-specific children, and the encryption, authorization, sent
    ''' and received lines. ModifyTvNode addresses these children by position, so any change to the
    ''' order here must be matched there.
    ''' </summary>
    Private Sub AddTvNode(ByVal rootNode As TreeNode, ByVal com As vCom)
        Dim comPort As String
        If InStr(com.portSettings, ":") > 0 Then
            ' The port name is the second colon field. For "real:COM5:9600,N,8,1,P:1" the label
            ' becomes "Local COM5 [real:9600,N,8,1,P:1]", because Replace removes each ":COM5"
            ' from the settings text.
            comPort = Split(com.portSettings, ":")(1)
            Dim node As TreeNode
            Dim netParts() As String
            Dim portNode As TreeNode = rootNode.Nodes.Add(com.regMainKey)
            ' An empty name, as in "virtual::1", is shown as port 0 and reported as created
            ' without consulting comsInSys.
            If comPort.Length = 0 Then
                comPort = "0"
                node = portNode.Nodes.Add("Local " & comPort & " [" & Replace(com.portSettings, ":" & comPort, "", 1) & "]")
                node.Nodes.Add("Port status: Created")
            Else
                node = portNode.Nodes.Add("Local " & comPort & " [" & Replace(com.portSettings, ":" & comPort, "", 1) & "]")
                ' The status child depends on isComIn finding the name in comsInSys, so it
                ' reflects the port list as comsInSys held it at this moment.
                If isComIn(comPort, comsInSys) Then
                    node.Nodes.Add("Port status: Created")
                Else
                    node.Nodes.Add("Port status: Not created")
                End If
            End If
            ' The port name is kept on the Local node's Tag so later code can read it without
            ' parsing the label text.
            node.Tag = comPort
            Select Case com.connType.ToLower()
                Case "server"
                    portNode.Tag = "Server"
                    netParts = Split(com.netSettings, ":")
                    ' Server children are added only when netSettings has at least two fields.
                    ' Otherwise none are added, and the security lines start at index 1 instead of
                    ' 6, shifting the layout ModifyTvNode expects.
                    If netParts.Length > 1 Then
                        portNode.Nodes.Add("Local TCP Port: " & netParts(1))
                        ' mPort keeps the largest port seen across every branch added so far. A
                        ' field that is not a number in the UInt16 range makes CType throw, and
                        ' the rest of the branch is not built.
                        If mPort < CType(netParts(1), UInt16) Then
                            mPort = CType(netParts(1), UInt16)
                        End If
                        portNode.Nodes.Add("Net status: Disconnected")
                        netParts = Split(com.protocolSettings, ":")
                        If netParts.Length > 1 Then
                            portNode.Nodes.Add("Protocol: " & netParts(0))
                        Else
                            portNode.Nodes.Add("Protocol: Unknown")
                        End If
                        If netParts.Length > 2 Then
                            portNode.Nodes.Add("Maximum client connections: " & netParts(2))
                        Else
                            portNode.Nodes.Add("Maximum client connections: 0")
                        End If
                        portNode.Nodes.Add("Active connections: 0")
                    End If
                Case "client"
                    portNode.Tag = "Client"
                    netParts = Split(com.netSettings, vbCrLf)
                    ' The count shown is the number of CRLF lines, including any without a colon.
                    ' Only lines with a colon after the first character get an endpoint child, so
                    ' "a:1" and "b:2" on two lines give "Connected to 0 from 2" and two children.
                    node = portNode.Nodes.Add("Connected to 0 from " & netParts.Length)
                    Dim i As Integer
                    Dim ipParts() As String
                    For i = 0 To netParts.Length - 1
                        If netParts(i).IndexOf(":") > 0 Then
                            ipParts = Split(netParts(i), ":")
                            If ipParts.Length > 0 Then
                                ' Index 1 is present because IndexOf found a colon in this line.
                                node.Nodes.Add(ipParts(0) & ":" & ipParts(1) & " - Disconnected")
                                If mPort < CType(ipParts(1), UInt16) Then
                                    mPort = CType(ipParts(1), UInt16)
                                End If
                            End If
                        End If
                    Next
                    netParts = Split(com.protocolSettings, ":")
                    If netParts.Length > 1 Then
                        portNode.Nodes.Add("Protocol: " & netParts(0))
                    Else
                        portNode.Nodes.Add("Protocol: Unknown")
                    End If
                Case "udp"
                    portNode.Tag = "UDP"
                    netParts = Split(com.netSettings, ":")
                    If netParts.Length > 1 Then
                        portNode.Nodes.Add("Server address: " & netParts(0) & ":" & netParts(1))
                        If mPort < CType(netParts(1), UInt16) Then
                            mPort = CType(netParts(1), UInt16)
                        End If
                        ' The listening port is the optional third field and reads Unknown without
                        ' it, so the UDP branch has these two lines in the same positions on both
                        ' paths.
                        portNode.Nodes.Add("Listening port: " & If(netParts.Length > 2, netParts(2), "Unknown"))
                    Else
                        portNode.Nodes.Add("Server address: Unknown")
                        portNode.Nodes.Add("Listening port: Unknown")
                    End If
                    ' UDP branches are shown as connected from the start, while server and client
                    ' branches start out disconnected.
                    portNode.Nodes.Add("Net status: Connected")
                    netParts = Split(com.protocolSettings, ":")
                    If netParts.Length > 1 Then
                        portNode.Nodes.Add("Protocol: " & netParts(0))
                    Else
                        portNode.Nodes.Add("Protocol: Unknown")
                    End If
            End Select
            ' Encryption is reported on when the DLL field before the colon is non-empty, and
            ' authorization when anything follows the colon; with no colon both read Disabled.
            netParts = Split(com.securitySettings, ":")
            If netParts.Length > 1 Then
                If netParts(0).Length > 0 Then
                    portNode.Nodes.Add("Encryption: Enabled")
                Else
                    portNode.Nodes.Add("Encryption: Disabled")
                End If
                If netParts(1).Length > 0 Then
                    portNode.Nodes.Add("Authorization: Enabled")
                Else
                    portNode.Nodes.Add("Authrization: Disabled")
                End If
            Else
                portNode.Nodes.Add("Encryption: Disabled")
                portNode.Nodes.Add("Authorization: Disabled")
            End If
            ' Traffic counters start at zero, and ModifyTvNode does not rewrite these two lines.
            portNode.Nodes.Add("Sent: 0 Bytes")
            portNode.Nodes.Add("Received: 0 Bytes")
        Else
            ' A portSettings value without any colon adds nothing to the tree and only reports the
            ' registry key in a message box.
            MessageBox.Show(My.Resources.String29 & com.regMainKey & " error ocurrs.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Rewrites an existing branch in place; rootNode here is the port's own node as built by
    ''' AddTvNode, not its parent. Children are reached by fixed indexes, so the branch must already
    ''' have the layout AddTvNode gives the same connection type. A branch built for another type,
    ''' or a shorter one, can put an index outside the collection.
    ''' </summary>
    Private Sub ModifyTvNode(ByVal rootNode As TreeNode, ByVal Com As vCom)
        Dim comPort As String
        If InStr(Com.portSettings, ":") > 0 Then
            Dim lastNetNodeIndex As Short = 0
            comPort = Split(Com.portSettings, ":")(1)
            rootNode.Text = Com.regMainKey
            ' The branch Tag takes connType as stored, whereas AddTvNode writes a fixed
            ' capitalised name.
            rootNode.Tag = Com.connType
            rootNode.Nodes(0).Tag = comPort
            ' As in AddTvNode, an empty port name becomes 0 and is reported as created; the Tag is
            ' rewritten to 0 so it matches the label.
            If comPort.Length = 0 Then
                comPort = "0"
                rootNode.Nodes(0).Tag = comPort
                rootNode.Nodes(0).Text = "Local " & comPort & " [" & Replace(Com.portSettings, ":" & comPort, "", 1) & "]"
                rootNode.Nodes(0).Nodes(0).Text = "Port status: Created"
            Else
                rootNode.Nodes(0).Text = "Local " & comPort & " [" & Replace(Com.portSettings, ":" & comPort, "", 1) & "]"
                If isComIn(comPort, comsInSys) Then
                    rootNode.Nodes(0).Nodes(0).Text = "Port status: Created"
                Else
                    rootNode.Nodes(0).Nodes(0).Text = "Port status: Not Created"
                End If
            End If
            Select Case Com.connType.ToLower()
                Case "server"
                    Dim netParts() As String
                    netParts = Split(Com.netSettings, ":")
                    If netParts.Length > 1 Then
                        rootNode.Nodes(1).Text = "Local TCP Port: " & netParts(1)
                    End If
                    ' Server layout is index 1 local TCP port, 2 net status, 3 protocol, 4 maximum
                    ' clients and 5 active connections, with the security lines from 6.
                    netParts = Split(Com.protocolSettings, ":")
                    If netParts.Length > 0 Then
                        rootNode.Nodes(3).Text = "Protocol: " & netParts(0)
                    Else
                        rootNode.Nodes(3).Text = "Protocol: Unknown"
                    End If
                    If netParts.Length > 1 Then
                        ' The net status follows the open flag of protocolSettings: "1" shows
                        ' Disconnected and any other value shows Listening.
                        rootNode.Nodes(2).Text = "Net status: " & IIf(netParts(1) = "1", "Disconnected", "Listening")
                    End If
                    If netParts.Length > 2 Then
                        rootNode.Nodes(4).Text = "Maximum client connections: " & netParts(2)
                    Else
                        rootNode.Nodes(4).Text = "Maximum client connections: 0"
                    End If
                    rootNode.Nodes(5).Text = "Active connections: 0"
                    lastNetNodeIndex = 5
                Case "client"
                    Dim netParts() As String
                    netParts = Split(Com.netSettings, vbCrLf)
                    rootNode.Nodes(1).Text = "Connected to 0 from " & netParts.Length
                    ' The endpoint children are cleared and rebuilt, so removed or reordered
                    ' remotes leave no stale entries.
                    rootNode.Nodes(1).Nodes.Clear()
                    Dim i As Integer
                    Dim ipParts() As String
                    For i = 0 To netParts.Length - 1
                        If netParts(i).IndexOf(":") > 0 Then
                            ipParts = Split(netParts(i), ":")
                            If ipParts.Length > 0 Then
                                rootNode.Nodes(1).Nodes.Add(ipParts(0) & ":" & ipParts(1) & " - Disconnected")
                            End If
                        End If
                    Next
                    netParts = Split(Com.protocolSettings, ":")
                    If netParts.Length > 1 Then
                        rootNode.Nodes(2).Text = "Protocol: " & netParts(0)
                    Else
                        rootNode.Nodes(2).Text = "Protocol: Unknown"
                    End If
                    ' lastNetNodeIndex marks the last type-specific child. The security lines go
                    ' to the two positions after it: 3 and 4 for client, 5 and 6 for UDP, and 6
                    ' and 7 for server.
                    lastNetNodeIndex = 2
                Case "udp"
                    Dim netParts() As String
                    netParts = Split(Com.netSettings, ":")
                    If netParts.Length > 1 Then
                        rootNode.Nodes(1).Text = "Server address: " & netParts(0) & ":" & netParts(1)
                    Else
                        rootNode.Nodes(1).Text = "Server address: Unknown"
                    End If
                    ' netParts still holds the network split here, so the listening port is the
                    ' third netSettings field when present.
                    rootNode.Nodes(2).Text = "Listening port: " & If(netParts.Length > 2, netParts(2), "Unknown")
                    rootNode.Nodes(3).Text = "Net status: Connected"
                    netParts = Split(Com.protocolSettings, ":")
                    If netParts.Length > 1 Then
                        rootNode.Nodes(4).Text = "Protocol: " & netParts(0)
                    Else
                        rootNode.Nodes(4).Text = "Protocol: Unknown"
                    End If
                    lastNetNodeIndex = 4
            End Select
            Dim netParts2() As String
            netParts2 = Split(Com.securitySettings, ":")
            ' Each path advances lastNetNodeIndex twice in total, so encryption and authorization
            ' land on the two children after the type-specific ones whether or not a colon is
            ' present.
            If netParts2.Length > 1 Then
                lastNetNodeIndex += 1
                If netParts2(0).Length > 0 Then
                    rootNode.Nodes(lastNetNodeIndex).Text = "Encryption: Enabled"
                Else
                    rootNode.Nodes(lastNetNodeIndex).Text = "Encryption: Disabled"
                End If
                If netParts2(1).Length > 0 Then
                    lastNetNodeIndex += 1
                    rootNode.Nodes(lastNetNodeIndex).Text = "Authorization: Enabled"
                Else
                    lastNetNodeIndex += 1
                    rootNode.Nodes(lastNetNodeIndex).Text = "Authrization: Disabled"
                End If
            Else
                lastNetNodeIndex += 1
                rootNode.Nodes(lastNetNodeIndex).Text = "Encryption: Disabled"
                lastNetNodeIndex += 1
                rootNode.Nodes(lastNetNodeIndex).Text = "Authorization: Disabled"
            End If
        Else
            MessageBox.Show(My.Resources.String29 & Com.regMainKey & " error ocurrs.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Appends one line of the form "date and time : msg" to rtbLog; the timestamp uses the current
    ''' culture's default format.
    ''' </summary>
    Private Sub WriteLog(ByVal msg As String)
        rtbLog.AppendText(Now.ToString & " : " & msg & vbCrLf)
    End Sub
    ''' <summary>
    ''' The local port box is editable only while its checkbox is ticked.
    ''' </summary>
    Private Sub chkLocalPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocalPort.CheckedChanged
        If chkLocalPort.Checked = True Then
            txtLocalPort.Enabled = True
        Else
            txtLocalPort.Enabled = False
        End If
    End Sub
    Private Sub chkLocalPort2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocalPort2.CheckedChanged
        If chkLocalPort2.Checked = True Then
            txtLocalPort2.Enabled = True
        Else
            txtLocalPort2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Disabling the checkbox also disables its text box, but re-enabling the checkbox does not
    ''' re-enable the box; that happens only on the next CheckedChanged.
    ''' </summary>
    Private Sub chkLocalPort_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLocalPort.EnabledChanged
        If chkLocalPort.Enabled = False Then
            txtLocalPort.Enabled = False
        End If
    End Sub
    Private Sub chkLocalPort2_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLocalPort2.EnabledChanged
        If chkLocalPort2.Enabled = False Then
            txtLocalPort2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The no-activity timeout uses the same pairing: the numeric input follows the checkbox state,
    ''' and the EnabledChanged handlers below force it off when the checkbox is disabled.
    ''' </summary>
    Private Sub chkNoAct_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoAct.CheckedChanged
        If chkNoAct.Checked Then
            numNoAct.Enabled = True
        Else
            numNoAct.Enabled = False
        End If
    End Sub
    Private Sub chkNoAct2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoAct2.CheckedChanged
        If chkNoAct2.Checked Then
            numNoAct2.Enabled = True
        Else
            numNoAct2.Enabled = False
        End If
    End Sub

    Private Sub chkNoAct_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoAct.EnabledChanged
        If chkNoAct.Enabled = False Then
            numNoAct.Enabled = False
        End If
    End Sub
    Private Sub chkNoAct2_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoAct2.EnabledChanged
        If chkNoAct2.Enabled = False Then
            numNoAct2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' isCreate is set before the thread starts so searchThread can tell the create page's request
    ''' from the edit page's. At least one of the five checkboxes must be ticked.
    ''' </summary>
    Private Sub ButtonRescan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRescan.Click
        isCreate = True
        If Not CheckBoxWF62.Checked And Not CheckBoxWF60.Checked And Not CheckBoxET62.Checked And Not CheckBoxET60.Checked And Not CheckBoxWWA.Checked Then
            MessageBox.Show(My.Resources.String31, My.Resources.String32, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim sThread As Threading.Thread = _
            New Threading.Thread(AddressOf searchThread)
            ' The thread is started before ShowDialog because ShowDialog blocks this handler until
            ' waitForm is closed, keeping the user out of the main form during the search.
            sThread.Start()
            waitForm.ShowDialog()
        End If
    End Sub

    Private Sub ButtonEditRescan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditRescan.Click
        ' This is the edit page's rescan; it differs only in clearing isCreate and reading the
        ' Edit checkboxes.
        isCreate = False
        If Not CheckBoxEditWF62.Checked And Not CheckBoxEditWF60.Checked And Not CheckBoxEditET62.Checked And Not CheckBoxEditET60.Checked And Not CheckBoxEditWWA.Checked Then
            MessageBox.Show(My.Resources.String31, My.Resources.String32, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim sThread As Threading.Thread = _
            New Threading.Thread(AddressOf searchThread)
            sThread.Start()
            waitForm.ShowDialog()
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub gbEdConnType_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEdConnType.Enter

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so one
    ''' switch between Manual and Auto calls changeDisable twice.
    ''' </summary>
    Private Sub radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles createIpRadioManual.CheckedChanged, createIpRadioAuto.CheckedChanged, editIpRadioManual.CheckedChanged, editIpRadioAuto.CheckedChanged
        changeDisable()
    End Sub
End Class
