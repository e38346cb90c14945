' Builds a connection definition from the form's create or edit controls, sends it as one ADD or
' MODIFY text command through SendCommand, and only on an "OK!" reply stores it with SetReg and
' keeps the tree change. One handler serves both buttons and branches on the clicked button's
' name. Each settings group is packed into colon-separated fields, and the groups are joined with
' "#" and ended with "!". The status timer tmrState is stopped while a command is built and sent,
' and started again afterwards. New connections are always of CLIENT type, while an edit can
' switch a connection to SERVER, CLIENT or UDP.
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "btnCreate/btnUpdate Click"

    ''' <summary>
    ''' Both buttons route here. The sender is treated as a Button, and its Name picks the create or
    ''' update branch. All settings strings start empty because most of them are built by appending.
    ''' </summary>
    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click, btnUpdate.Click
        Dim BtnClicked As Button

        '--Post var
        Dim regMainKey As String = "", connType As String = "", netSettings As String = "", portSettings As String = "", protocolSettings As String = ""
        Dim proxySettings As String = "", securitySettings As String = "", signLines As String = "", joinedNetSettings As String = ""
        Dim nodeText As String = ""

        Dim bg_parent As TreeNode, bg_portnode As TreeNode, bg_netsub As TreeNode, nodeResp As String
        'Post var
        Dim bgmacadrs As String = ""


        BtnClicked = sender

        Select Case BtnClicked.Name
            Case Is = "btnCreate"
                '---Try to create connection in VSPManager---
                If isComExist(cboCom.Text) = True Then
                    ' The port is rejected before the timer is stopped or any node is added, so an
                    ' early exit leaves nothing to undo.
                    MessageBox.Show(My.Resources.String12 & cboCom.Text & My.Resources.String13, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                ' The create branch starts the timer again at its end, so ticks cannot run while
                ' the node is half built and the reply is pending.
                tmrState.Stop()

                ' The node goes into the tree before the command is sent, and both failure paths
                ' remove it. Its children are added in this order: 0 port, 1 connection list, 2
                ' protocol, 3 encryption, 4 authorization, 5 sent, 6 received. The client edit
                ' path rewrites children 3 and 4 by index.
                bg_parent = rNode.Nodes.Add(txtCreate.Text.Trim)
                regMainKey = txtCreate.Text.Trim
                If chkVsp.Checked = False Then
                    ' Substring(0, 1) keeps only the first letter of the parity text and throws on
                    ' an empty selection.
                    bg_portnode = bg_parent.Nodes.Add("Local " & cboCom.Text & " [Real: " & cboBaud.Text & "," & cboParity.Text.Substring(0, 1) & "," & cboDataBit.Text & "," & cboStopBit.Text)

                    portSettings = "Real:" & cboCom.Text & ":" & cboBaud.Text & "," & cboParity.Text.Substring(0, 1) & "," & cboDataBit.Text & "," & cboStopBit.Text
                    ' A flow index of 1 adds X and 2 adds P. Index 0 only closes the bracket. For
                    ' example, COM3 at 9600, parity None, 8 data bits, 1 stop bit and flow index 1
                    ' gives "Real:COM3:9600,N,8,1,X:0" and the node text "Local COM3 [Real:
                    ' 9600,N,8,1,X]".
                    If cboFlow.SelectedIndex > 0 Then
                        If cboFlow.SelectedIndex = 1 Then
                            bg_portnode.Text += ",X]"
                            portSettings += ",X"
                        ElseIf cboFlow.SelectedIndex = 2 Then
                            bg_portnode.Text += ",P]"
                            portSettings += ",P"
                        End If
                    Else
                        bg_portnode.Text += "]"
                    End If
                    ' The last field is the baud emulation flag. A virtual port carries only this
                    ' flag after its name.
                    portSettings += ":" & IIf(chkBaudEmulation.Checked = True, "1", "0")
                Else
                    bg_portnode = bg_parent.Nodes.Add("Local " & cboCom.Text & " [Virtual]")
                    portSettings = "Virtual:" & cboCom.Text & ":" & IIf(chkBaudEmulation.Checked = True, "1", "0")
                End If
                ' The Tag keeps the bare port name, apart from the display text.
                bg_portnode.Tag = cboCom.Text
                ' The update branch later reads the port back from the first child's text, taking
                ' its second space-separated word.
                bg_portnode.Nodes.Add("Port status: Created")

                connType = "CLIENT"
                nodeText = "Client"
                ' The Tag on the main node records its connection type. The child layout above
                ' depends on that type.
                bg_parent.Tag = "Client"    'Mark the type of main node
                netSettings = ""
                bgmacadrs = ""

                '--Validate session
                ' Each list row becomes one line of seven colon-separated fields: address, port,
                ' Nagle (inverted), keep-alive, keep-alive time, repeat time, no-activity time.
                ' Times are seconds converted to milliseconds, so 5 becomes 5000.
                If lvIpList.Items.Count > 0 Then
                    ' The summary node counts every list row as a target. Each target gets its own
                    ' child, which starts as Disconnected.
                    bg_netsub = bg_parent.Nodes.Add("Connected to 0 from " & lvIpList.Items.Count)
                    Dim ii As Integer
                    For ii = 0 To lvIpList.Items.Count - 1
                        bg_netsub.Nodes.Add(lvIpList.Items.Item(ii).SubItems(0).Text & ":" & lvIpList.Items.Item(ii).SubItems(1).Text & " - Disconnected")

                        If chkNoAct.Checked = True Then
                            netSettings += lvIpList.Items.Item(ii).SubItems(0).Text & ":" & lvIpList.Items.Item(ii).SubItems(1).Text & ":" & IIf(chkNagle.Checked = True, "0", "1") & ":" & IIf(chkKa.Checked = True, "1", "0") & ":" & numKa.Value * 1000 & ":" & numRep.Value * 1000 & ":" & numNoAct.Value * 1000 & vbCrLf
                        Else
                            netSettings += lvIpList.Items.Item(ii).SubItems(0).Text & ":" & lvIpList.Items.Item(ii).SubItems(1).Text & ":" & IIf(chkNagle.Checked = True, "0", "1") & ":" & IIf(chkKa.Checked = True, "1", "0") & ":" & numKa.Value * 1000 & ":" & numRep.Value * 1000 & ":" & "0" & vbCrLf
                        End If

                        ' Each row of bgmacadrs is the four list columns, comma-separated, one row
                        ' per line. It is passed only to SetReg and never enters the command.
                        bgmacadrs += lvIpList.Items.Item(ii).SubItems(0).Text & "," & lvIpList.Items.Item(ii).SubItems(1).Text & "," & lvIpList.Items.Item(ii).SubItems(2).Text & "," & lvIpList.Items.Item(ii).SubItems(3).Text
                        bgmacadrs += vbCrLf
                    Next
                Else
                    ' With an empty list, the single address and port from the text boxes become
                    ' the only target, so the count is 1.
                    bg_netsub = bg_parent.Nodes.Add("Connected to 0 from 1")
                    bg_netsub.Nodes.Add(txtRemoteIP.Text.Trim & ":" & txtRemotePort.Text & " - Disconnected")
                    ' The fields are the same as in a list row, but there is no trailing line
                    ' break. The no-activity field is 0 when its box is unchecked.
                    netSettings = txtRemoteIP.Text.Trim & ":" & txtRemotePort.Text & ":" & IIf(chkNagle.Checked = True, "0", "1") & ":" & IIf(chkKa.Checked = True, "1", "0") & ":" & numKa.Value * 1000 & ":" & numRep.Value * 1000 & IIf(chkNoAct.Checked = True, ":" & numNoAct.Value * 1000, ":0")

                    ' The blank third and fourth fields pad this row to the same four columns a
                    ' list row has.
                    bgmacadrs += txtRemoteIP.Text.Trim + "," + txtRemotePort.Text.Trim + ", , "
                    bgmacadrs += vbCrLf
                End If

                ' Trim drops the final line break, so the joined form has no trailing separator.
                ' For example, rows "A" and "B" become "A" CRLF "B", which joins to "A|B".
                netSettings = netSettings.Trim
                joinedNetSettings = netSettings.Replace(vbCrLf, "|")

                ' The trailing line break of the last row is removed here as well.
                bgmacadrs = bgmacadrs.Trim


                bg_parent.Nodes.Add("Protocol: " & IIf(rbRaw.Checked = True, "RAW", "TELNET")) '---Choose protocol 
                If rbRaw.Checked = True Then
                    ' The RAW fields are the auto-connect flag, the reconnect text, and the read
                    ' and write combo indexes.
                    protocolSettings = "RAW:" & IIf(chkConn.Checked = True, "1", "0") & ":" & txtRecon.Text & ":" & cboRead.SelectedIndex.ToString & ":" & cboWrite.SelectedIndex.ToString
                Else
                    ' The TELNET fields are the auto-connect flag, the reconnect text, the notify
                    ' flag, the send interval in milliseconds (or 0), and the DSR, CTS and CD
                    ' combo indexes.
                    protocolSettings = "TELNET:" & IIf(chkConn.Checked = True, "1", "0") & ":" & txtRecon.Text & ":" & IIf(chkNotify.Checked = True, "1", "0") & ":" & IIf(chkSend.Checked = True, numSend.Value * 1000, "0") & ":" & cboDsr2.SelectedIndex.ToString & ":" & cboCts2.SelectedIndex.ToString & ":" & cboCd2.SelectedIndex.ToString
                End If
                ' An unchecked proxy box still sends the address, port, redirect flag, user and
                ' password. Only the type becomes "NONE". An empty port becomes "0", a fixed "1"
                ' field comes before the password, and an empty password stays empty rather than
                ' being passed to xorCipher.
                If chkProxy.Checked = False Then
                    proxySettings = "NONE:" & txtProxyAddr.Text.Trim & ":" & IIf(txtProxyPort.Text.Trim.Length > 0, txtProxyPort.Text.Trim, "0") & ":" & IIf(chkProxyRedirect.Checked = True, "1", "0") & ":" & txtProxyUser.Text.Trim & ":" & "1:" & IIf(txtProxyPwd.Text.Trim.Length > 0, xorCipher(txtProxyPwd.Text, &HFF), "") '---Choose proxy 
                Else
                    ' With the proxy enabled, the combo text replaces "NONE" as the first field,
                    ' and the rest of the layout is the same.
                    proxySettings = cboProxyType.Text & ":" & txtProxyAddr.Text.Trim & ":" & IIf(txtProxyPort.Text.Trim.Length > 0, txtProxyPort.Text.Trim, "0") & ":" & IIf(chkProxyRedirect.Checked = True, "1", "0") & ":" & txtProxyUser.Text.Trim & ":" & "1:" & IIf(txtProxyPwd.Text.Trim.Length > 0, xorCipher(txtProxyPwd.Text, &HFF), "") '---Choose proxy 
                End If
                bg_parent.Nodes.Add("Encryption: " & IIf(chkEnEnc.Checked = True, "Enabled", "Disabled"))
                bg_parent.Nodes.Add("Authorization: " & IIf(chkReqPwd.Checked = True, "Enabled", "Disabled"))

                bg_parent.Nodes.Add("Sent: 0 Bytes")
                bg_parent.Nodes.Add("Received: 0 Bytes")

                ' There are two fields: "crypt.dll" when encryption is on, and "auth.dll^"
                ' followed by the ciphered password when authorization is on. If both are off, the
                ' result is a lone ":", which the next check replaces with "NONE".
                securitySettings = IIf(chkEnEnc.Checked = True, "crypt.dll", "") & ":" & IIf(chkReqPwd.Checked = True, "auth.dll^" + xorCipher(txtReqPwd.Text, &HFF), "")
                If securitySettings.Trim = ":" Then
                    securitySettings = "NONE"
                End If

                ' These are six combo indexes in two DSR, CTS, CD groups.
                signLines = cboDsr0.SelectedIndex.ToString & ":" & cboCts0.SelectedIndex.ToString & ":" & cboCd0.SelectedIndex.ToString & ":" & cboDsr1.SelectedIndex.ToString & ":" & cboCts1.SelectedIndex.ToString & ":" & cboCd1.SelectedIndex.ToString

                ' The connection identity sent to the service is the port name plus the type, for
                ' example "COM3 [Client]". The update branch rebuilds the same form to name the
                ' entry it modifies.
                nodeText = cboCom.Text & " [" & nodeText & "]"

                Dim bgRegText As String = ""

                ' When the client option is selected, list rows are sent joined with "|".
                ' Otherwise netSettings goes in as built, with any line breaks kept. SetReg always
                ' receives the line-broken form.
                If rbClient.Checked = True Then
                    bgRegText = "ADD " & nodeText & "#" & connType & "#" & portSettings & "#" & protocolSettings & "#" & joinedNetSettings & "#" & proxySettings & "#" & securitySettings & "#" & signLines & "!"
                Else
                    bgRegText = "ADD " & nodeText & "#" & connType & "#" & portSettings & "#" & protocolSettings & "#" & netSettings & "#" & proxySettings & "#" & securitySettings & "#" & signLines & "!"
                End If

                ' The reply is compared with the exact strings "OK!" and "ERROR!". Any other text
                ' is shown to the user as it is.
                nodeResp = SendCommand(bgRegText)

                ' The registry is written only after the service accepts the definition, so a
                ' refused connection is never stored.
                If (nodeResp = "OK!") Then

                    '--Set registry
                    SetReg(regMainKey, connType, netSettings, portSettings, protocolSettings, proxySettings, securitySettings, signLines, bgmacadrs)

                    tv.SelectedNode = bg_parent
                    WriteLog("Add " & regMainKey & " successfully.")
                ElseIf nodeResp = "ERROR!" Then
                    ' The node added before sending is removed, so the tree shows only accepted
                    ' connections.
                    bg_parent.Remove()
                    WriteLog("Cannot add the defined connection: " & regMainKey & ".")
                    MessageBox.Show(My.Resources.String14, My.Resources.String15, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' An unexpected reply is handled like a refusal. The node is removed, and the
                    ' reply text is appended to the message.
                    bg_parent.Remove()
                    MessageBox.Show(My.Resources.String16 & vbCrLf & nodeResp, My.Resources.String15, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' This runs whatever the reply was. A list-based create clears the list and
                ' disables Create until Add enables it again.
                If lvIpList.Items.Count > 0 Then
                    lvIpList.Items.Clear()
                    btnCreate.Enabled = False
                    btnAdd.Enabled = True
                End If

                ' This point is reached on every create path that passed the port check.
                tmrState.Start()

            Case Is = "btnUpdate"
                '---Try to update connection in VSPManager---

                tmrState.Stop()
                ' The button stays disabled until the reply comes back on the path that sends a
                ' command.
                btnUpdate.Enabled = False

                ' regMainKey is the registry key name given to SetReg. The service identity is
                ' built separately from the port names.
                regMainKey = txtUpdate.Text.Trim
                ' Level 1 is a connection node, and levels 2 and 3 are its child and grandchild.
                ' Each is walked up to the connection node. A level 0 root selection skips
                ' everything below, so nothing is sent.
                Dim selectedLevel As Int16 = tv.SelectedNode.Level
                Dim update_parent As TreeNode = New TreeNode
                Dim regMainKey_s As String = ""

                Dim updateNode As String = ""

                If selectedLevel > 0 Then
                    'Modified since version 1.3, we can support modify all level of nodes
                    Select Case selectedLevel
                        Case Is = 1
                            update_parent = tv.SelectedNode
                        Case Is = 2
                            update_parent = tv.SelectedNode.Parent
                        Case Is = 3
                            update_parent = tv.SelectedNode.Parent.Parent
                    End Select

                    ' For a first child such as "Local COM3 [Virtual]", the second word gives
                    ' "COM3", which is the port the connection had before this edit.
                    regMainKey_s = Split(update_parent.Nodes.Item(0).Text, " ")(1).Trim

                    If chkVsp2.Checked = True Then
                        portSettings = "Virtual:" & cboCom2.Text & ":" & IIf(chkBaudEmulation2.Checked = True, "1", "0")
                    Else
                        ' Unlike create, the flow field is always present. Index 2 gives "P", and
                        ' any other index gives the first letter of the flow text.
                        portSettings = "Real:" & cboCom2.Text & ":" & cboBaud2.Text & "," & cboParity2.Text.Substring(0, 1) & "," & cboDataBit2.Text & "," & cboStopBit2.Text & "," & IIf(cboFlow2.SelectedIndex = 2, "P", cboFlow2.Text.Substring(0, 1))
                        portSettings += ":" & IIf(chkBaudEmulation2.Checked = True, "1", "0")
                    End If

                    If rbServer2.Checked = True Then

                        ' For a server, the encryption and authorization lines are children 6 and
                        ' 7.
                        update_parent.Nodes.Item(6).Text = "Encryption: " & IIf(chkEnEnc2.Checked = True, "Enabled", "Disabled")
                        update_parent.Nodes.Item(7).Text = "Authorization: " & IIf(chkReqPwd2.Checked = True, "Enabled", "Disabled")

                        connType = "SERVER"
                        nodeText = "Server"
                        updateNode = regMainKey_s & " [Server]"
                        ' The server network field has an empty address, so it starts with ":". It
                        ' then carries the listening port and the same socket options as a client
                        ' row.
                        netSettings = ":" & txtRemotePort2.Text & ":" & IIf(chkNagle2.Checked = True, "0", "1") & ":" & IIf(chkKa2.Checked = True, "1", "0") & ":" & numKa2.Value * 1000 & ":" & numRep2.Value * 1000 & IIf(chkNoAct2.Checked = True, ":" & numNoAct2.Value * 1000, ":0")

                        If rbRaw2.Checked = True Then
                            ' A server's RAW entry puts the max-connections text where a client
                            ' puts the reconnect text.
                            protocolSettings = "RAW:" & IIf(chkConn2.Checked = True, "1", "0") & ":" & txtMaxConn2.Text & ":" & cboRead2.SelectedIndex.ToString & ":" & cboWrite2.SelectedIndex.ToString
                        Else '---Telnet---
                            ' In the edit path, the third TELNET field is fixed at "1" instead of
                            ' coming from a text box.
                            protocolSettings = "TELNET:" & IIf(chkConn2.Checked = True, "1", "0") & ":" & "1" & ":" & IIf(chkNotify2.Checked = True, "1", "0") & ":" & IIf(chkSend2.Checked = True, numSend2.Value * 1000, "0") & ":" & cboDsr22.SelectedIndex.ToString & ":" & cboCts22.SelectedIndex.ToString & ":" & cboCd22.SelectedIndex.ToString
                        End If
                        ' A server always sends the proxy disabled, with empty address and user
                        ' fields.
                        proxySettings = "NONE::0:0::1"

                    ElseIf rbClient2.Checked = True Then

                        connType = "CLIENT"
                        nodeText = "Client"
                        updateNode = regMainKey_s & " [Client]"

                        ' The client fields are rebuilt from scratch, so rows from an earlier edit
                        ' cannot carry over.
                        netSettings = ""

                        bgmacadrs = ""
                        ' These are the same row formats as on create, taken from the edit tab's
                        ' list. The no-activity time is chosen inline.
                        If lvIpList2.Items.Count > 0 Then
                            Dim ii As Integer
                            For ii = 0 To lvIpList2.Items.Count - 1

                                netSettings += lvIpList2.Items.Item(ii).SubItems(0).Text & ":" & lvIpList2.Items.Item(ii).SubItems(1).Text & ":" & IIf(chkNagle2.Checked = True, "0", "1") & ":" & IIf(chkKa2.Checked = True, "1", "0") & ":" & numKa2.Value * 1000 & ":" & numRep2.Value * 1000 & IIf(chkNoAct2.Checked = True, ":" & numNoAct2.Value * 1000, ":0") & vbCrLf

                                bgmacadrs += lvIpList2.Items.Item(ii).SubItems(0).Text & "," & lvIpList2.Items.Item(ii).SubItems(1).Text & "," & lvIpList2.Items.Item(ii).SubItems(2).Text & "," & lvIpList2.Items.Item(ii).SubItems(3).Text
                                bgmacadrs += vbCrLf
                            Next
                        Else

                            netSettings = txtRemoteIp2.Text.Trim & ":" & txtRemotePort2.Text & ":" & IIf(chkNagle2.Checked = True, "0", "1") & ":" & IIf(chkKa2.Checked = True, "1", "0") & ":" & numKa2.Value * 1000 & ":" & numRep2.Value * 1000 & IIf(chkNoAct2.Checked = True, ":" & numNoAct2.Value * 1000, ":0")
                            ' Single-target rows are padded to four columns, as on create.
                            bgmacadrs = txtRemoteIp2.Text.Trim + "," + txtRemotePort2.Text.Trim + ", , "

                            bgmacadrs += vbCrLf
                        End If

                        ' Trimming removes the last row's line break before the "|" join, as on
                        ' create.
                        netSettings = netSettings.Trim
                        bgmacadrs = bgmacadrs.Trim
                        joinedNetSettings = netSettings.Replace(vbCrLf, "|")

                        If rbRaw2.Checked = True Then
                            '---Choose protocol 
                            protocolSettings = "RAW:" & IIf(chkConn2.Checked = True, "1", "0") & ":" & txtRecon2.Text & ":" & cboRead2.SelectedIndex.ToString & ":" & cboWrite2.SelectedIndex.ToString
                        Else 
                            '---TELNET---
                            protocolSettings = "TELNET:" & IIf(chkConn2.Checked = True, "1", "0") & ":" & "1" & ":" & IIf(chkNotify2.Checked = True, "1", "0") & ":" & IIf(chkSend2.Checked = True, numSend2.Value * 1000, "0") & ":" & cboDsr22.SelectedIndex.ToString & ":" & cboCts22.SelectedIndex.ToString & ":" & cboCd22.SelectedIndex.ToString
                        End If


                        ' The proxy password is trimmed before ciphering here, whereas the create
                        ' path ciphers it untrimmed.
                        If chkProxy2.Checked = False Then
                            '---Choose proxy 
                            proxySettings = "NONE:" & txtProxyAddr2.Text.Trim & ":" & IIf(txtProxyPort2.Text.Trim.Length > 0, txtProxyPort2.Text.Trim, "0") & ":" & IIf(chkProxyRedirect2.Checked = True, "1", "0") & ":" & txtProxyUser2.Text.Trim & ":" & "1:" & IIf(txtProxyPwd2.Text.Trim.Length > 0, xorCipher(txtProxyPwd2.Text.Trim, &HFF), "")
                        Else
                            proxySettings = cboProxyType2.Text & ":" & txtProxyAddr2.Text.Trim & ":" & IIf(txtProxyPort2.Text.Trim.Length > 0, txtProxyPort2.Text.Trim, "0") & ":" & IIf(chkProxyRedirect2.Checked = True, "1", "0") & ":" & txtProxyUser2.Text.Trim & ":" & "1:" & IIf(txtProxyPwd2.Text.Trim.Length > 0, xorCipher(txtProxyPwd2.Text.Trim, &HFF), "")
                        End If

                        ' Children 3 and 4 match the order the create branch gives a client node.
                        update_parent.Nodes.Item(3).Text = "Encryption: " & IIf(chkEnEnc2.Checked = True, "Enabled", "Disabled")
                        update_parent.Nodes.Item(4).Text = "Authorization: " & IIf(chkReqPwd2.Checked = True, "Enabled", "Disabled")

                    ElseIf rbUdp2.Checked = True Then

                        connType = "UDP"
                        nodeText = "UDP"
                        updateNode = regMainKey_s & " [UDP]"
                        ' The UDP fields are address, remote port and listening port. The
                        ' listening port falls back to the remote port when the local port box is
                        ' unchecked.
                        netSettings = txtRemoteIp2.Text.Trim & ":" & txtRemotePort2.Text & ":" & IIf(chkLocalPort2.Checked = True, txtLocalPort2.Text, txtRemotePort2.Text)

                        Dim udpTalk As String = ""
                        ' This packs read and write into one digit, read in bit 0 and write in
                        ' bit 1, as the edit tab reads it back. Read 1 with write 0 gives "1",
                        ' and both nonzero gives "3".
                        If cboRead2.SelectedIndex = 0 Then
                            If cboWrite2.SelectedIndex = 0 Then
                                udpTalk = "0"
                            Else
                                udpTalk = "2"
                            End If
                        Else
                            If cboWrite2.SelectedIndex = 0 Then
                                udpTalk = "1"
                            Else
                                udpTalk = "3"
                            End If
                        End If

                        ' The UDP protocol fields are the connect text, the packed read/write
                        ' digit, and the UDP combo index.
                        protocolSettings = "RAW:" & txtUdpCon2.Text & ":" & udpTalk & ":" & cboUdpCon2.SelectedIndex
                        proxySettings = "NONE::0:0::1"

                        ' For UDP, children 1 and 2 show the server address and the listening
                        ' port.
                        update_parent.Nodes.Item(1).Text = "Server address: " & txtRemoteIp2.Text & ":" & txtRemotePort2.Text
                        update_parent.Nodes.Item(2).Text = "Listening port: " & IIf(chkLocalPort2.Checked = True, txtLocalPort2.Text, txtRemotePort2.Text)

                    End If

                    ' This is the same security and signal-line packing as on create, taken from
                    ' the edit controls.
                    securitySettings = IIf(chkEnEnc2.Checked = True, "crypt.dll", "") & ":" & IIf(chkReqPwd2.Checked = True, "auth.dll^" + xorCipher(txtReqPwd2.Text, &HFF), "")

                    signLines = cboDsr02.SelectedIndex.ToString & ":" & cboCts02.SelectedIndex.ToString & ":" & cboCd02.SelectedIndex.ToString & ":" & cboDsr12.SelectedIndex.ToString & ":" & cboCts12.SelectedIndex.ToString & ":" & cboCd12.SelectedIndex.ToString

                    If securitySettings.Trim = ":" Then
                        securitySettings = "NONE"
                    End If

                    ' The new identity uses the port chosen on the edit tab, which may differ from
                    ' the one read from the first child.
                    nodeText = cboCom2.Text & " [" & nodeText & "]"

                    Dim bgRegUpdateText As String = ""

                    If rbClient2.Checked = True Then
                        ' MODIFY carries the old identity, then the new identity, then the same
                        ' seven fields as ADD.
                        bgRegUpdateText = "MODIFY " & updateNode & "#" & nodeText & "#" & connType & "#" & portSettings & "#" & protocolSettings & "#" & joinedNetSettings & "#" & proxySettings & "#" & securitySettings & "#" & signLines & "!"
                    Else
                        bgRegUpdateText = "MODIFY " & updateNode & "#" & nodeText & "#" & connType & "#" & portSettings & "#" & protocolSettings & "#" & netSettings & "#" & proxySettings & "#" & securitySettings & "#" & signLines & "!"
                    End If

                    ' The tree children renamed above have already changed by the time the reply
                    ' arrives.
                    nodeResp = SendCommand(bgRegUpdateText)

                    ' The button is enabled again whatever the reply was.
                    btnUpdate.Enabled = True
                    If (nodeResp = "OK!") Then
                        ' The case-insensitive comparison finds a changed port. For example, "COM3
                        ' [Client]" against "COM4 [Client]" calls RemoveRegMainKey with the old
                        ' identity.
                        If updateNode.ToUpper <> nodeText.ToUpper Then
                            '--Del reg by nodeText
                            RemoveRegMainKey(updateNode)
                        End If

                        '--Tv modify
                        Dim v As New vCom
                        ' The new settings are handed to ModifyTvNode in one vCom object, together
                        ' with the key taken from the edit box.
                        v.regMainKey = txtUpdate.Text.Trim
                        v.connType = connType
                        v.netSettings = netSettings
                        v.portSettings = portSettings
                        v.protocolSettings = protocolSettings
                        v.proxySettings = proxySettings
                        v.securitySettings = securitySettings
                        v.signLines = signLines
                        v.macAdrs_s = bgmacadrs

                        ' The node is refreshed only after the service has accepted the change.
                        ModifyTvNode(update_parent, v)

                        '--Set reg
                        SetReg(regMainKey, connType, netSettings, portSettings, protocolSettings, proxySettings, securitySettings, signLines, bgmacadrs)
                        ' The log uses the registry key name, not the port identity.
                        WriteLog("Update " & regMainKey & " over.")

                    ElseIf nodeResp = "ERROR!" Then
                        ' A refused modification writes nothing to the registry and calls neither
                        ' RemoveRegMainKey nor ModifyTvNode.
                        WriteLog("Modify the defined connection: " & regMainKey & " error occurs.")
                        MessageBox.Show(My.Resources.String17, My.Resources.String18, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        '--Cannot get expected response
                        MessageBox.Show(My.Resources.String19 & vbCrLf & nodeResp, My.Resources.String18, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    
                End If

                ' The timer restarts here even when a level 0 selection sent nothing.
                tmrState.Start()

        End Select

    End Sub

#End Region

End Class
