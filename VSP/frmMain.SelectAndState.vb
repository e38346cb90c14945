' Fills the port edit controls from the stored record of the selected tree entry, refreshes the
' status lines of expanded port entries on each timer tick, and switches to the edit tab on
' request. Selection works out the port name from the node level, loads its record with GetRegVal,
' keeps it in loadedCom, and then branches on its connection type to a server, client or UDP
' object whose settings are copied into the controls ending in 2. The timer sends one STATE
' command per expanded entry and spreads the '#'-separated reply over child nodes at fixed
' positions. Both handlers depend on the tree keeping each entry's children in the order indexed
' here.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection change. Nodes at levels 1 to 3 all resolve to the same port entry,
    ''' so the controls get the record of whichever port the clicked line belongs to. A node deeper
    ''' than level 3 enables the controls but leaves curCom empty, so nothing is loaded and the
    ''' controls keep their previous values.
    ''' </summary>
    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        Dim node_lvl As Int16 = tv.SelectedNode.Level
        Dim curCom As String = ""

        ' Level 0 is the root. Selecting it disables updating, the edit tab and the edit and
        ' delete buttons, and because curCom stays empty no record is loaded.
        If node_lvl > 0 Then

            Select Case node_lvl
                Case 1

                    ' At level 1 the node text itself is the port name. Levels 2 and 3 climb one
                    ' or two parents to reach it, and Trim drops padding around the text before
                    ' the lookup.
                    curCom = tv.SelectedNode.Text.Trim()

                Case 2

                    curCom = tv.SelectedNode.Parent.Text.Trim()

                Case 3

                    curCom = tv.SelectedNode.Parent.Parent.Text.Trim()

            End Select

            txtUpdate.Enabled = True
            btnUpdate.Enabled = True

            tabEdit.Enabled = True
            tbtnEdit.Enabled = True
            tbtnDelete.Enabled = True

        Else

            txtUpdate.Enabled = False
            btnUpdate.Enabled = False

            tabEdit.Enabled = False
            tbtnEdit.Enabled = False
            tbtnDelete.Enabled = False

        End If

        If curCom.Length > 0 Then

            ' GetRegVal returns the stored record for this name, and its connType picks the branch
            ' below, compared in lower case. A type other than server, client or udp leaves every
            ' control as it was, although loadedCom still changes.
            Dim vCur As vCom = GetRegVal(curCom)

            ' loadedCom keeps the loaded record, and the client branch reads macAdrs_s from it.
            loadedCom = vCur

            Select Case vCur.connType.ToLower

                Case "server"

                    rbServer2.Checked = True
                    txtUpdate.Text = curCom

                    Dim COM As clsServerCom = GetServerCOM(vCur)

                    cboCom2.SelectedItem = COM.Name

                    ' A virtual port shows the fixed line settings 9600, 8, None, No parity and 1
                    ' instead of stored ones, and only then can baud emulation be toggled. A
                    ' physical port shows its stored BaudRate, DataBits, FlowControl, Parity and
                    ' StopBits and disables that checkbox.
                    If COM.isVirtual Then

                        chkVsp2.Checked = True

                        chkBaudEmulation2.Enabled = True

                        cboBaud2.SelectedItem = "9600"
                        cboDataBit2.SelectedItem = "8"
                        cboFlow2.SelectedItem = "None"
                        cboParity2.SelectedItem = "No parity"
                        cboStopBit2.SelectedItem = "1"

                    Else

                        chkVsp2.Checked = False

                        chkBaudEmulation2.Enabled = False

                        cboBaud2.SelectedItem = COM.BaudRate
                        cboDataBit2.SelectedItem = COM.DataBits
                        cboFlow2.SelectedItem = COM.FlowControl
                        cboParity2.SelectedItem = COM.Parity
                        cboStopBit2.SelectedItem = COM.StopBits

                    End If

                    If COM.isBaudEmulation Then

                        chkBaudEmulation2.Checked = True

                    Else

                        chkBaudEmulation2.Checked = False

                    End If

                    txtRemoteIp2.Text = COM.RemoteHost
                    txtRemotePort2.Text = COM.TcpPort

                    chkConn2.Checked = COM.isOpen
                    chkNagle2.Checked = COM.isDisableNagle
                    txtMaxConn2.Text = COM.MaxConnections

                    ' The separate local-port option is disabled for server entries; only the UDP
                    ' branch switches it back on.
                    chkLocalPort2.Enabled = False

                    ' Not ... <= 0 is true for any positive interval. The stored value is in
                    ' milliseconds and the box shows seconds, so 30000 shows as 30. For zero or
                    ' negative values only the checkbox is cleared, and numNoAct2 keeps its
                    ' earlier value.
                    If Not COM.NoActivityInterval <= 0 Then

                        chkNoAct2.Checked = True

                        numNoAct2.Value = COM.NoActivityInterval / 1000

                    Else

                        chkNoAct2.Checked = False

                    End If

                    ' In raw mode the third row of signal-line choices (DSR, CTS, CD) is fixed at
                    ' index 1 whatever is stored. Only Telnet shows the stored DSR2, CTS2 and CD2
                    ' choices.
                    If COM.Protocol.ToLower = "raw" Then

                        rbRaw2.Checked = True

                        cboDsr22.SelectedIndex = 1
                        cboCts22.SelectedIndex = 1
                        cboCd22.SelectedIndex = 1

                    Else

                        rbTelnet2.Checked = True

                        rbTelnet2.Visible = True
                        rbRaw2.Visible = True

                        cboDsr22.SelectedIndex = COM.DSR2
                        cboCts22.SelectedIndex = COM.CTS2
                        cboCd22.SelectedIndex = COM.CD2

                    End If

                    cboRead2.SelectedIndex = COM.PortReadRightIndex
                    cboWrite2.SelectedIndex = COM.PortWriteRightIndex

                    chkKa2.Checked = COM.isKeepAlive
                    ' Keep-alive times are stored in milliseconds and shown in seconds, so a
                    ' KaInterval of 7000 shows as 7.
                    numKa2.Value = COM.KaInterval / 1000
                    numRep2.Value = COM.KaReInterval / 1000

                    cboDsr02.SelectedIndex = COM.DSR0
                    cboCts02.SelectedIndex = COM.CTS0
                    cboCd02.SelectedIndex = COM.CD0

                    cboDsr12.SelectedIndex = COM.DSR1
                    cboCts12.SelectedIndex = COM.CTS1
                    cboCd12.SelectedIndex = COM.CD1

                    ' Server entries carry no proxy settings here. The proxy controls are
                    ' therefore reset to blank and off, so nothing from an earlier client
                    ' selection stays on screen.
                    chkProxy2.Checked = False
                    cboProxyType2.SelectedIndex = 0
                    txtProxyAddr2.Text = ""
                    txtProxyPort2.Text = ""
                    chkEnProxyAu2.Checked = False
                    txtProxyUser2.Text = ""
                    txtProxyPwd2.Text = ""
                    chkProxyRedirect2.Checked = False

                    ' Encryption counts as on whenever a CryptDLL name is stored; the name itself
                    ' is not shown.
                    If COM.CryptDLL.Length > 0 Then

                        chkEnEnc2.Checked = True


                    Else

                        chkEnEnc2.Checked = False


                    End If

                    ' Password protection likewise follows a non-empty AuthDLL. The stored AuthPwd
                    ' goes through xorCipher with 255 before it is put in the text box. With no
                    ' AuthDLL the box is cleared.
                    If COM.AuthDLL.Length > 0 Then

                        chkReqPwd2.Checked = True
                        txtReqPwd2.Text = xorCipher(COM.AuthPwd, 255)


                    Else

                        chkReqPwd2.Checked = False
                        txtReqPwd2.Text = ""

                    End If

                Case "client"

                    rbClient2.Checked = True
                    txtUpdate.Text = curCom

                    ' Unlike the server branch, the remote address, port, Nagle, keep-alive and
                    ' no-activity controls are filled from RemoteList entries rather than from
                    ' single fields.
                    Dim COM As clsClientCom = GetClientCOM(vCur)

                    cboCom2.SelectedItem = COM.Name

                    If COM.isVirtual Then

                        chkVsp2.Checked = True


                        chkBaudEmulation2.Enabled = True


                        cboBaud2.SelectedItem = "9600"
                        cboDataBit2.SelectedItem = "8"
                        cboFlow2.SelectedItem = "None"
                        cboParity2.SelectedItem = "No parity"
                        cboStopBit2.SelectedItem = "1"

                    Else

                        chkVsp2.Checked = False


                        chkBaudEmulation2.Enabled = False


                        cboBaud2.SelectedItem = COM.BaudRate
                        cboDataBit2.SelectedItem = COM.DataBits
                        cboFlow2.SelectedItem = COM.FlowControl
                        cboParity2.SelectedItem = COM.Parity
                        cboStopBit2.SelectedItem = COM.StopBits

                    End If

                    If COM.isBaudEmulation Then

                        chkBaudEmulation2.Checked = True

                    Else

                        chkBaudEmulation2.Checked = False

                    End If

                    ' The list is rebuilt on each selection so that rows from a previously
                    ' selected port don't remain.
                    lvIpList2.Items.Clear()

                    Dim arrSourceIpList() As String = {}

                    Dim useMacList As Integer = 0

                    ' macAdrs_s holds one CRLF-separated line per remote entry, matched to
                    ' RemoteList by index. useMacList = 0 marks that no such data exists.
                    If (loadedCom.macAdrs_s Is Nothing OrElse loadedCom.macAdrs_s.Trim = "") Then

                        useMacList = 0

                    Else

                        arrSourceIpList = Split(loadedCom.macAdrs_s, vbCrLf)
                        useMacList = 1

                    End If

                    ' Each RemoteList entry is a colon-separated string. Field 0 is the address
                    ' and field 1 the port, and they become the first two list columns. An empty
                    ' entry adds no row and is also skipped for the address boxes.
                    For l = 0 To COM.RemoteList.Length - 1

                        Dim rIpList As String = COM.RemoteList(l)

                        If rIpList.Length > 0 Then

                            Dim rIpListItem() As String = Split(rIpList, ":")

                            If rIpListItem.Length > 0 Then

                                Dim lstItem As ListViewItem = New ListViewItem(rIpListItem(0))
                                Dim subItem As ListViewItem.ListViewSubItem = New ListViewItem.ListViewSubItem

                                subItem.Text = rIpListItem(1)

                                lstItem.SubItems.Add(subItem)

                                If arrSourceIpList Is Nothing Then useMacList = 0

                                ' useMacList is never set back to 1 inside the loop. From the first
                                ' entry without a matching source line onward, every row gets the
                                ' "-" placeholder.
                                If Not (arrSourceIpList.Length > 0) Or arrSourceIpList.Length <= l Then

                                    useMacList = 0

                                End If

                                ' The third and fourth columns hold the MAC and name from the
                                ' matching macAdrs_s line, or "-" and a blank when that data isn't
                                ' used.
                                If useMacList = 0 Then

                                    lstItem.SubItems.Add("-")
                                    lstItem.SubItems.Add("")

                                Else

                                    ' The source line is comma-separated. Value 2 fills the MAC
                                    ' column and value 3 the name column. A line "a,b,M,N" gives M
                                    ' and N; a line with only three values gives M and a blank
                                    ' name; fewer values leave both blank.
                                    Dim Ips As String() = Split(arrSourceIpList(l), ",")

                                    Dim macColumn As String = ""

                                    Dim nameColumn As String = ""

                                    If Ips.Length >= 3 Then

                                        macColumn = Ips(2)

                                        If Ips.Length >= 4 Then

                                            nameColumn = Ips(3)

                                        End If

                                    End If

                                    lstItem.SubItems.Add(macColumn)
                                    lstItem.SubItems.Add(nameColumn)

                                End If

                                lvIpList2.Items.Add(lstItem)


                                ' Only the first remote entry drives the Nagle, keep-alive and
                                ' no-activity controls; later entries contribute only their row
                                ' and, for the last one, the address. Field 2 is inverted: "1"
                                ' clears chkNagle2, and any other value checks it.
                                If l = 0 Then

                                    If rIpListItem(2) = "1" Then


                                        chkNagle2.Checked = False

                                    Else

                                        chkNagle2.Checked = True

                                    End If


                                    ' Keep-alive fields are read only when the entry has more than
                                    ' three fields. Field 3 = "1" takes the intervals from fields
                                    ' 4 and 5 in milliseconds, so 5000 and 2000 show as 5 and 2.
                                    ' Otherwise the boxes reset to 7 and 1 seconds.
                                    If rIpListItem.Length > 3 Then

                                        If rIpListItem(3) = "1" Then

                                            chkKa2.Checked = True
                                            numKa2.Value = CInt(rIpListItem(4)) / 1000
                                            numRep2.Value = CInt(rIpListItem(5)) / 1000

                                        Else

                                            chkKa2.Checked = False
                                            numKa2.Value = 7
                                            numRep2.Value = 1

                                        End If

                                    End If


                                    ' Field 6 is the no-activity time in milliseconds and is
                                    ' applied only when positive. When it is zero or absent,
                                    ' chkNoAct2 keeps the state it had before this selection.
                                    If rIpListItem.Length > 6 Then


                                        If rIpListItem(6) > 0 Then

                                            chkNoAct2.Checked = True
                                            numNoAct2.Value = CUShort(rIpListItem(6)) / 1000

                                        End If

                                    End If

                                End If

                            End If

                            ' Only the entry at the last index fills the address and port boxes.
                            ' If that entry is empty, the boxes keep their earlier text.
                            If l = (COM.RemoteList.Length - 1) Then

                                txtRemoteIp2.Text = rIpListItem(0)
                                txtRemotePort2.Text = rIpListItem(1)

                            End If


                        End If


                    Next

                    chkConn2.Checked = COM.isOpen

                    ' The reconnection interval is shown as stored, with no millisecond
                    ' conversion.
                    txtRecon2.Text = COM.ReconnectionInterval


                    If COM.Protocol.ToLower = "raw" Then

                        rbRaw2.Checked = True

                        cboDsr22.SelectedIndex = 1
                        cboCts22.SelectedIndex = 1
                        cboCd22.SelectedIndex = 1

                    Else

                        rbTelnet2.Checked = True

                        rbTelnet2.Visible = True
                        rbRaw2.Visible = True

                        cboDsr22.SelectedIndex = COM.DSR2
                        cboCts22.SelectedIndex = COM.CTS2
                        cboCd22.SelectedIndex = COM.CD2


                    End If

                    cboRead2.SelectedIndex = COM.PortReadRightIndex
                    cboWrite2.SelectedIndex = COM.PortWriteRightIndex

                    cboDsr02.SelectedIndex = COM.DSR0
                    cboCts02.SelectedIndex = COM.CTS0
                    cboCd02.SelectedIndex = COM.CD0

                    cboDsr12.SelectedIndex = COM.DSR1
                    cboCts12.SelectedIndex = COM.CTS1
                    cboCd12.SelectedIndex = COM.CD1

                    ' Only client entries show real proxy settings. The proxy password goes
                    ' through xorCipher with 255, like the authentication password. An empty
                    ' password leaves the box blank without calling xorCipher.
                    chkProxy2.Checked = COM.isProxy

                    cboProxyType2.SelectedItem = COM.ProxyType

                    txtProxyAddr2.Text = COM.ProxyServer
                    txtProxyPort2.Text = COM.ProxyPort

                    chkEnProxyAu2.Checked = COM.isEnableProxyAuthorization
                    txtProxyUser2.Text = COM.ProxyUser

                    If (COM.ProxyPassword.Length > 0) Then
                        txtProxyPwd2.Text = xorCipher(COM.ProxyPassword, 255)
                    Else
                        txtProxyPwd2.Text = ""
                    End If

                    chkProxyRedirect2.Checked = COM.isRedirect


                    If COM.CryptDLL.Length > 0 Then

                        chkEnEnc2.Checked = True


                    Else

                        chkEnEnc2.Checked = False


                    End If

                    If COM.AuthDLL.Length > 0 Then

                        chkReqPwd2.Checked = True
                        txtReqPwd2.Text = xorCipher(COM.AuthPwd, 255)


                    Else

                        chkReqPwd2.Checked = False
                        txtReqPwd2.Text = ""

                    End If


                Case "udp"


                    rbUdp2.Checked = True
                    txtUpdate.Text = curCom

                    ' UDP entries use RemotePort rather than TcpPort and add a local port. They
                    ' have no connect-on-start, Telnet, proxy, encryption or password options, so
                    ' the matching controls are disabled or cleared below.
                    Dim COM As clsUdpCom = GetUdpCOM(vCur)

                    cboCom2.SelectedItem = COM.Name

                    ' Virtual ports show the same fixed line settings as in the other branches.
                    ' This branch does not change whether chkBaudEmulation2 is enabled.
                    If COM.isVirtual Then

                        chkVsp2.Checked = True


                        cboBaud2.SelectedItem = "9600"
                        cboDataBit2.SelectedItem = "8"
                        cboFlow2.SelectedItem = "None"
                        cboParity2.SelectedItem = "No parity"
                        cboStopBit2.SelectedItem = "1"

                    Else

                        chkVsp2.Checked = False

                        cboBaud2.SelectedItem = COM.BaudRate
                        cboDataBit2.SelectedItem = COM.DataBits
                        cboFlow2.SelectedItem = COM.FlowControl
                        cboParity2.SelectedItem = COM.Parity
                        cboStopBit2.SelectedItem = COM.StopBits

                    End If

                    If COM.isBaudEmulation Then

                        chkBaudEmulation2.Checked = True

                    Else

                        chkBaudEmulation2.Checked = False

                    End If

                    txtRemoteIp2.Text = COM.RemoteHost
                    txtRemotePort2.Text = COM.RemotePort


                    ' The local-port option applies only to UDP. The server branch disables it, so
                    ' it is switched back on here.
                    If chkLocalPort2.Enabled = False Then

                        chkLocalPort2.Enabled = True

                    End If

                    txtLocalPort2.Text = COM.LocalPort

                    ' The checkbox is checked when the local port differs from the remote one.
                    If COM.LocalPort <> COM.RemotePort Then

                        chkLocalPort2.Checked = True

                    Else

                        chkLocalPort2.Checked = False

                    End If

                    ' Connect-on-start doesn't apply to UDP entries, so the checkbox is forced off
                    ' and locked.
                    chkConn2.Enabled = False

                    chkConn2.Checked = False

                    ' PauseType is used directly as the combo index, and Pause is shown as text.
                    cboUdpCon2.SelectedIndex = COM.PauseType
                    txtUdpCon2.Text = COM.Pause


                    ' UDP always uses raw mode; the Telnet option is disabled rather than hidden.
                    rbRaw2.Checked = True

                    rbTelnet2.Enabled = False

                    ' AccessRight packs both rights: bit 0 selects index 1 for read, and bit 1
                    ' selects index 1 for write. For example, 2 gives read 0 and write 1, while 3
                    ' gives 1 and 1. A value outside 0 to 3 leaves both combos unchanged.
                    Select Case COM.AccessRight

                        Case 0
                            cboRead2.SelectedIndex = 0
                            cboWrite2.SelectedIndex = 0
                        Case 1
                            cboRead2.SelectedIndex = 1
                            cboWrite2.SelectedIndex = 0
                        Case 2
                            cboRead2.SelectedIndex = 0
                            cboWrite2.SelectedIndex = 1
                        Case 3
                            cboRead2.SelectedIndex = 1
                            cboWrite2.SelectedIndex = 1

                    End Select

                    cboDsr02.SelectedIndex = COM.DSR0
                    cboCts02.SelectedIndex = COM.CTS0
                    cboCd02.SelectedIndex = COM.CD0

                    cboDsr12.SelectedIndex = COM.DSR1
                    cboCts12.SelectedIndex = COM.CTS1
                    cboCd12.SelectedIndex = COM.CD1

                    ' Proxy, encryption and password controls are cleared so that values from a
                    ' previously shown client or server entry don't remain.
                    chkProxy2.Checked = False
                    cboProxyType2.SelectedIndex = 0
                    txtProxyAddr2.Text = ""
                    txtProxyPort2.Text = ""
                    chkEnProxyAu2.Checked = False
                    txtProxyUser2.Text = ""
                    txtProxyPwd2.Text = ""
                    chkProxyRedirect2.Checked = False

                    chkEnEnc2.Checked = False
                    chkReqPwd2.Checked = False
                    txtReqPwd2.Text = ""


            End Select

        End If


    End Sub

    ''' <summary>
    ''' Polls each top-level port entry under rNode. Nothing is sent while rNode is collapsed or for
    ''' entries that aren't expanded, so only ports whose details are visible cost a request. Each
    ''' request is a synchronous SendCommand followed by a 10 ms sleep on the UI thread, so a tick
    ''' with N expanded entries blocks for at least N × 10 ms.
    ''' </summary>
    Private Sub tmrState_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrState.Tick
        If rNode.Nodes.Count > 0 Then

            Dim COMc As Int16 = rNode.Nodes.Count
            Dim COMi As Integer = 0

            Dim vspNode As TreeNode
            Dim portName As String = ""
            Dim reply As String = ""

            For COMi = 0 To COMc - 1

                vspNode = rNode.Nodes(COMi)

                If rNode.IsExpanded Then

                    If vspNode.IsExpanded Then

                        ' The port name comes from the Tag of the entry's first child. That
                        ' child's own first child is the line that shows port status. The entry's
                        ' own Tag gives its type, compared in upper case.
                        portName = vspNode.Nodes(0).Tag

                        Dim vspStatusNode As TreeNode = vspNode.Nodes(0).Nodes(0)

                        Select Case vspNode.Tag.ToString.ToUpper

                            Case "SERVER"
                                ' The command is "STATE", the port name and the type in brackets,
                                ' ending in "!". For server entries the replies ERROR! and ERROR2!
                                ' skip to the next entry, and an empty reply updates nothing.
                                reply = SendCommand("STATE " & portName & " " & "[Server]" & "!")


                                Threading.Thread.Sleep(10)

                                If reply.Length > 0 Then

                                    If reply = "ERROR!" Or reply = "ERROR2!" Then Continue For

                                    ' The reply has the form status:body. Only the text between
                                    ' the first and second colon becomes body. By how they are
                                    ' used below, its '#'-separated fields are: 0, the text shown
                                    ' after "Opened -"; 1, bytes sent; 2, bytes received; 3, net
                                    ' state; 4, connection count; 5, a '|'-separated connection
                                    ' list.
                                    Dim status As String = Split(reply, ":")(0)
                                    Dim body As String = Split(reply, ":")(1)

                                    ' The created or not-created state comes from the status part.
                                    ' A non-empty field 0 is written afterwards and replaces it
                                    ' with "Opened - " plus that text. Each write is guarded by a
                                    ' comparison, so unchanged lines aren't reassigned on every
                                    ' tick.
                                    Select Case status

                                        Case "OK 0"

                                            If vspStatusNode.Text <> "Port status: Not created" Then

                                                vspStatusNode.Text = "Port status: Not created"

                                            End If

                                        Case "OK 1"

                                            If vspStatusNode.Text <> "Port status: Created" Then

                                                vspStatusNode.Text = "Port status: Created"

                                            End If

                                    End Select

                                    Dim fields() As String = Split(body, "#")

                                    If (fields(0).Trim.Length > 0) Then

                                        If vspStatusNode.Text <> "Port status: Opened - " & fields(0) Then
                                            vspStatusNode.Text = "Port status: Opened - " & fields(0)

                                        End If


                                    End If

                                    ' Server entries keep net status at child 2, connections at
                                    ' child 5 and the byte counters at children 8 and 9. These
                                    ' positions must match the entry's node layout.
                                    Dim socketStatusNode As TreeNode = vspNode.Nodes(2)
                                    Dim ConnectionsNode As TreeNode = vspNode.Nodes(5)
                                    Dim PktSentNode As TreeNode = vspNode.Nodes(8)
                                    Dim PktReceivedNode As TreeNode = vspNode.Nodes(9)

                                    If PktSentNode.Text <> "Sent: " & fields(1) & " Bytes" Then PktSentNode.Text = "Sent: " & fields(1) & " Bytes"
                                    If PktReceivedNode.Text <> "Received: " & fields(2) & " Bytes" Then PktReceivedNode.Text = "Received: " & fields(2) & " Bytes"

                                    ' Net state "0" reads as Full when connections are active and
                                    ' as Disconnected when there are none. "2" reads as Listening.
                                    ' Other values leave the line as it was.
                                    Select Case fields(3)

                                        Case "0"

                                            If CShort(fields(4)) > 0 Then

                                                If socketStatusNode.Text <> "Net status: Full" Then socketStatusNode.Text = "Net status: Full"

                                            Else


                                                If socketStatusNode.Text <> "Net status: Disconnected" Then socketStatusNode.Text = "Net status: Disconnected"


                                            End If

                                        Case "2"

                                            If socketStatusNode.Text <> "Net status: Listening" Then socketStatusNode.Text = "Net status: Listening"

                                    End Select


                                    If ConnectionsNode.Text <> "Active connections: " & fields(4) Then ConnectionsNode.Text = "Active connections: " & fields(4)

                                    ' The child nodes under the connections line are kept in step
                                    ' with field 5. With 2 children and a count of 5, three nodes
                                    ' are added and then all five are renamed to list entries 0 to
                                    ' 4. With more children than the count, the surplus is removed
                                    ' from the end, and the rest keep their text until a tick
                                    ' where the counts match. A count of 0 clears them all.
                                    Dim connCount As Int16 = fields(4)

                                    If connCount > 0 Then


                                        If (connCount > ConnectionsNode.Nodes.Count) Then

                                            For i1 As Int16 = 0 To connCount - ConnectionsNode.Nodes.Count - 1

                                                ConnectionsNode.Nodes.Add(Split(fields(5), "|")(i1) & " - Connected")

                                            Next

                                            For i2 As Int16 = 0 To connCount - 1

                                                If ConnectionsNode.Nodes(i2).Text <> Split(fields(5), "|")(i2) & " - Connected" Then
                                                    ConnectionsNode.Nodes(i2).Text = Split(fields(5), "|")(i2) & " - Connected"
                                                End If


                                            Next

                                        ElseIf connCount < ConnectionsNode.Nodes.Count Then
                                            For i1 As Int16 = ConnectionsNode.Nodes.Count - 1 To connCount Step -1

                                                ConnectionsNode.Nodes(i1).Remove()

                                            Next

                                        Else

                                            For i2 As Int16 = 0 To connCount - 1

                                                If ConnectionsNode.Nodes(i2).Text <> Split(fields(5), "|")(i2) & " - Connected" Then
                                                    ConnectionsNode.Nodes(i2).Text = Split(fields(5), "|")(i2) & " - Connected"
                                                End If


                                            Next

                                        End If

                                    Else

                                        ConnectionsNode.Nodes.Clear()

                                    End If
                                End If

                            Case "CLIENT"
                                ' Client and UDP replies are used only when they start with "OK".
                                ' Anything else, including an empty reply, leaves the lines
                                ' unchanged.
                                reply = SendCommand("STATE " & portName & " " & "[Client]" & "!")

                                Threading.Thread.Sleep(10)

                                If reply.StartsWith("OK") Then

                                    Dim status As String = Split(reply, ":")(0)
                                    ' Here body is everything after the first colon, minus the
                                    ' last two characters of the reply. For a 20-character reply
                                    ' with its colon at index 4, Substring(5, 13) takes characters
                                    ' 5 to 17. Keeping the later colons matters because each
                                    ' socket entry in field 3 is itself split on ':'.
                                    Dim body As String = reply.Substring(reply.IndexOf(":") + 1, reply.Length - reply.IndexOf(":") - 1 - 1 - 1)

                                    Dim st() As String = Split(body, "#")

                                    Select Case status

                                        Case "OK 0"

                                            If vspStatusNode.Text <> "Port status: Not created" Then

                                                vspStatusNode.Text = "Port status: Not created"

                                            End If

                                        Case "OK 1"

                                            If vspStatusNode.Text <> "Port status: Created" Then

                                                vspStatusNode.Text = "Port status: Created"

                                            End If

                                    End Select

                                    If (st(0).Length > 0) Then

                                        If vspStatusNode.Text <> "Port status: Opened - " & st(0) Then
                                            vspStatusNode.Text = "Port status: Opened - " & st(0)

                                        End If


                                    End If


                                    ' Client entries keep the socket list at child 1 and the byte
                                    ' counters at children 5 and 6.
                                    Dim socketsNode As TreeNode = vspNode.Nodes(1)

                                    Dim connectedSockets As Int16 = 0

                                    ' Field 3 lists one socket per '|'-separated entry, each as
                                    ' host:port:flag, where flag "1" means connected. The child
                                    ' count is matched to the list first. Texts are filled and
                                    ' connected sockets counted only when the counts are already
                                    ' equal. So on a tick where the list grows, the new children
                                    ' stay blank and the header reports 0 connected until the next
                                    ' tick.
                                    Dim arrSockets() As String = Split(st(3), "|")

                                    If socketsNode.Nodes.Count > arrSockets.Length Then

                                        For i As Int16 = socketsNode.Nodes.Count - 1 To arrSockets.Length Step -1

                                            socketsNode.Nodes(i).Remove()

                                        Next

                                    ElseIf socketsNode.Nodes.Count < arrSockets.Length Then
                                        For i As Int16 = socketsNode.Nodes.Count To arrSockets.Length - 1

                                            socketsNode.Nodes.Add("")

                                        Next


                                    Else

                                        For i As Int16 = 0 To socketsNode.Nodes.Count - 1
                                            Dim st1() As String = Split(arrSockets(i), ":")
                                            ' An empty entry keeps its node but neither renames it
                                            ' nor counts it.
                                            If arrSockets(i).Length > 0 Then

                                                If st1(2) = "1" Then
                                                    connectedSockets += 1
                                                    If socketsNode.Nodes(i).Text <> st1(0) & ":" & st1(1) & " - Connected" Then
                                                        socketsNode.Nodes(i).Text = st1(0) & ":" & st1(1) & " - Connected"
                                                    End If
                                                Else

                                                    If socketsNode.Nodes(i).Text <> st1(0) & ":" & st1(1) & " - Disconnected" Then
                                                        socketsNode.Nodes(i).Text = st1(0) & ":" & st1(1) & " - Disconnected"
                                                    End If


                                                End If

                                            End If

                                        Next

                                    End If


                                    ' The header reads, for example, "Connected to 2 from 3" when
                                    ' two of three socket entries have flag 1.
                                    If socketsNode.Text <> "Connected to " & connectedSockets.ToString & " from " & socketsNode.Nodes.Count Then
                                        socketsNode.Text = "Connected to " & connectedSockets.ToString & " from " & socketsNode.Nodes.Count

                                    End If

                                    If vspNode.Nodes(5).Text <> "Sent: " & st(1) & " Bytes" Then
                                        vspNode.Nodes(5).Text = "Sent: " & st(1) & " Bytes"

                                    End If

                                    If vspNode.Nodes(6).Text <> "Received: " & st(2) & " Bytes" Then
                                        vspNode.Nodes(6).Text = "Received: " & st(2) & " Bytes"

                                    End If


                                End If


                            Case "UDP"
                                reply = SendCommand("STATE " & portName & " " & "[UDP]" & "!")
                                Threading.Thread.Sleep(10)

                                If reply.StartsWith("OK") Then

                                    Dim status As String = Split(reply, ":")(0)
                                    ' As for servers, body is only the text between the first two
                                    ' colons.
                                    Dim body As String = Split(reply, ":")(1)

                                    Dim st() As String = Split(body, "#")

                                    Select Case status

                                        Case "OK 0"


                                            If vspStatusNode.Text <> "Port status: Not created" Then

                                                vspStatusNode.Text = "Port status: Not created"

                                            End If
                                        Case "OK 1"


                                            If vspStatusNode.Text <> "Port status: Created" Then

                                                vspStatusNode.Text = "Port status: Created"

                                            End If

                                    End Select

                                    If (st(0).Length > 0) Then

                                        If vspStatusNode.Text <> "Port status: Opened - " & st(0) Then
                                            vspStatusNode.Text = "Port status: Opened - " & st(0)

                                        End If

                                    End If


                                    ' UDP entries keep net status at child 3 and the byte counters
                                    ' at children 7 and 8. Field 3 is the last field and still
                                    ' carries the reply's closing '!', hence the comparison with
                                    ' "1!". That value shows Connected; anything else shows
                                    ' Disconnected.
                                    If st(3) = "1!" Then

                                        If vspNode.Nodes(3).Text <> "Net status: Connected" Then
                                            vspNode.Nodes(3).Text = "Net status: Connected"

                                        End If

                                    Else

                                        If vspNode.Nodes(3).Text <> "Net status: Disconnected" Then
                                            vspNode.Nodes(3).Text = "Net status: Disconnected"

                                        End If


                                    End If


                                    If vspNode.Nodes(7).Text <> "Sent: " & st(1) & " Bytes" Then
                                        vspNode.Nodes(7).Text = "Sent: " & st(1) & " Bytes"

                                    End If

                                    If vspNode.Nodes(8).Text <> "Received: " & st(2) & " Bytes" Then
                                        vspNode.Nodes(8).Text = "Received: " & st(2) & " Bytes"

                                    End If

                                End If

                        End Select

                    End If

                End If


            Next

        End If


    End Sub

    ''' <summary>
    ''' Handles both the toolbar button and the context-menu item. It switches to the second tab
    ''' page only for a non-root selection, the same condition under which tv_AfterSelect enables
    ''' the edit tab. With nothing selected it does nothing.
    ''' </summary>
    Private Sub tbtnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnEdit.Click, cmEdit.Click

        If tv.SelectedNode Is Nothing Then Exit Sub

        If tv.SelectedNode.Level > 0 Then
            tabMain.SelectedTab = tabMain.TabPages(1)
        End If

    End Sub

End Class
