Imports Microsoft.Win32
Imports R = VSP.My.Resources.Resources

''' <summary>
''' Create, select, update, delete, delete all and live state, through the SEC service stand-in,
''' and the settings and tree layout that these jobs share.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub CreateSendsTheConnectionAndKeepsItOnlyOnce()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Dim client As TreeNode = Create(main, "COM3", "127.0.0.14", "127.0.0.15")
                 Assert.Equal("COM3 [Client]", client.Text)
                 Assert.Equal({"Local COM3 [Virtual]", "Connected to 0 from 2", "Protocol: RAW", "Encryption: Disabled", "Authorization: Disabled", "Sent: 0 Bytes", "Received: 0 Bytes"}, Texts(client.Nodes))
                 Assert.Equal("CLIENT", Stored("COM3 [Client]").GetValue("ConnectionType"))
                 Assert.Equal({"127.0.0.14:5000:1:0:7000:1000:0", "127.0.0.15:5000:1:0:7000:1000:0"}, Stored("COM3 [Client]").GetValue("NetSettings"))
                 Assert.Empty(main.lvIpList.Items)
                 Create(main, "COM3", "127.0.0.14")
                 Assert.Equal({R.String12 & "COM3" & R.String13}, Messages)
                 Assert.Equal({"COM3 [Client]"}, Texts(main.tv.Nodes(0).Nodes))
             End Sub)
    End Sub

    <Fact>
    Public Sub RefusedOrUnansweredCreateTakesTheNodeBack()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Create(main, "COM3", "127.0.0.14")
                 Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ELTIMA Software\SEC\Config\COM3 [Client]")
                 Create(main, "COM3", "127.0.0.14")
                 StopService()
                 Create(main, "COM4", "127.0.0.14")
                 Assert.Equal({R.String14, R.String16 & vbCrLf & "ERROR2!"}, Messages)
                 Assert.Equal({"COM3 [Client]"}, Texts(main.tv.Nodes(0).Nodes))
                 Assert.Null(Stored("COM4 [Client]"))
             End Sub)
    End Sub

    <Fact>
    Public Sub CreateTakesTheTypedAddressOnceTheListIsEmptied()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 AddTyped(main, "127.0.0.14", "5000")
                 ChooseFile(IO.Path.GetTempFileName())
                 Raise(main, "btnLoadList_Click", main.btnLoadList)
                 Assert.True(OwnEnabled(main.btnCreate))
                 main.chkNoAct.Checked = True
                 main.numNoAct.Value = 20
                 main.cboCom.SelectedItem = "COM3"
                 Raise(main, "btnCreate_Click", main.btnCreate)
                 Assert.Equal({"127.0.0.14:5000:1:0:7000:1000:20000"}, Stored("COM3 [Client]").GetValue("NetSettings"))
                 Assert.Equal({"127.0.0.14:5000 - Disconnected"}, Texts(Node(main, "COM3 [Client]").Nodes(1).Nodes))
                 Assert.True(main.tmrState.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub StoredConnectionsWithoutTheirLastFieldsLoadAndFillTheEditTab()
        OnUi(Sub()
                 Install()
                 Store("COM5 [Server]", "SERVER", ":6000:0:1:7000:1000:30000", "Virtual:COM5", "TELNET:1", "crypt.dll:auth.dll", "0:0:0")
                 Store("COM6 [Client]", "CLIENT", {"127.0.0.14:5000:1:0:7000:1000:0"}, "Virtual:COM6", "RAW:1", "crypt.dll:auth.dll", "0:0:0")
                 Store("COM7 [UDP]", "UDP", "127.0.0.16:8094", "Virtual:COM7", "RAW:100", "NONE", "0:0:0")
                 StartService()
                 Dim main As VSP.frmMain = Open()
                 Assert.Equal({"Protocol: TELNET", "Maximum client connections: 0"}, Texts(Node(main, "COM5 [Server]").Nodes).Skip(3).Take(2))
                 Assert.Equal({"Server address: 127.0.0.16:8094", "Listening port: Unknown"}, Texts(Node(main, "COM7 [UDP]").Nodes).Skip(1).Take(2))
                 For Each name As String In {"COM5 [Server]", "COM6 [Client]"}
                     main.tv.SelectedNode = Node(main, name)
                     Assert.Equal({True, False, True, True}, {main.chkVsp2.Checked, main.chkBaudEmulation2.Checked, main.chkEnEnc2.Checked, main.chkReqPwd2.Checked})
                     Assert.Equal({"", "COM" & name.Substring(3, 1)}, {main.txtReqPwd2.Text, main.cboCom2.Text})
                 Next
                 main.tv.SelectedNode = Node(main, "COM7 [UDP]")
                 Assert.Equal({"COM7", "127.0.0.16", "8094", "100"}, {main.cboCom2.Text, main.txtRemoteIp2.Text, main.txtRemotePort2.Text, main.txtUdpCon2.Text})
                 Assert.Equal({True, False}, {main.chkVsp2.Checked, main.chkBaudEmulation2.Checked})
             End Sub)
    End Sub

    <Fact>
    Public Sub SelectingAStoredConnectionFillsTheEditTab()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started(withSamples:=True)
                 Assert.Equal(3, main.tv.Nodes(0).Nodes.Count)
                 main.tv.SelectedNode = Node(main, "COM5 [Server]")
                 Assert.True(main.rbServer2.Checked)
                 Assert.Equal({"COM5", "19200", "Even", "7", "2", "Hardware", "6000", "1"}, {main.cboCom2.Text, main.cboBaud2.Text, main.cboParity2.Text, main.cboDataBit2.Text, main.cboStopBit2.Text, main.cboFlow2.Text, main.txtRemotePort2.Text, main.txtMaxConn2.Text})
                 Assert.Equal({False, True, True, True, True, True, True, False}, {main.chkVsp2.Checked, main.chkBaudEmulation2.Checked, main.chkNagle2.Checked, main.chkKa2.Checked, main.chkNoAct2.Checked, main.rbTelnet2.Checked, main.chkEnEnc2.Checked, main.chkReqPwd2.Checked})
                 Assert.Equal({7D, 1D, 30D}, {main.numKa2.Value, main.numRep2.Value, main.numNoAct2.Value})
                 main.tv.SelectedNode = Node(main, "COM6 [Client]")
                 Assert.True(main.rbClient2.Checked)
                 Assert.Equal({"127.0.0.14|5000|-|", "127.0.0.15|5001|-|"}, Rows(main.lvIpList2))
                 Assert.Equal({"127.0.0.15", "10"}, {main.txtRemoteIp2.Text, main.txtRecon2.Text})
                 Assert.Equal({True, False, True}, {main.chkVsp2.Checked, main.chkNagle2.Checked, main.rbRaw2.Checked})
                 main.tv.SelectedNode = Node(main, "COM7 [UDP]")
                 Assert.True(main.rbUdp2.Checked)
                 Assert.Equal({"127.0.0.16", "8094", "9000", "100"}, {main.txtRemoteIp2.Text, main.txtRemotePort2.Text, main.txtLocalPort2.Text, main.txtUdpCon2.Text})
                 Assert.Equal({2, 1, 0}, {main.cboUdpCon2.SelectedIndex, main.cboRead2.SelectedIndex, main.cboWrite2.SelectedIndex})
                 Assert.Equal({True, True}, {main.chkLocalPort2.Checked, main.chkBaudEmulation2.Checked})
                 main.tv.SelectedNode = main.tv.Nodes(0)
                 Assert.False(OwnEnabled(main.tabEdit))
                 Assert.False(OwnEnabled(main.btnUpdate))
             End Sub)
    End Sub

    <Fact>
    Public Sub UpdateRenamesTheConnectionInTreeAndRegistry()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Dim client As TreeNode = Create(main, "COM3", "127.0.0.14")
                 main.tv.SelectedNode = client
                 main.cboCom2.SelectedItem = "COM4"
                 Raise(main, "btnCreate_Click", main.btnUpdate)
                 Assert.Equal("COM4 [Client]", client.Text)
                 Assert.Equal("Local COM4 [Virtual:0]", client.Nodes(0).Text)
                 Assert.Null(Stored("COM3 [Client]"))
                 Assert.Equal("Virtual:COM4:0", Stored("COM4 [Client]").GetValue("PortSettings"))
                 main.tv.SelectedNode = main.tv.Nodes(0)
                 main.tv.SelectedNode = client
                 Assert.Equal({"127.0.0.14|5000|00:0A:3C:00:00:14|"}, Rows(main.lvIpList2))
                 StopService()
                 Raise(main, "btnCreate_Click", main.btnUpdate)
                 Assert.Equal({R.String19 & vbCrLf & "ERROR2!"}, Messages)
                 StartService()
                 Answer(DialogResult.Yes)
                 Raise(main, "tbtnDeleteAll_Click", main.tbtnDeleteAll)
                 Assert.Empty(main.tv.Nodes(0).Nodes)
                 Assert.Null(Stored("COM4 [Client]"))
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRefusesAnOpenedPortAndRemovesAnotherAfterAsking()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Dim client As TreeNode = Create(main, "COM3", "127.0.0.14")
                 main.tv.SelectedNode = client.Nodes(2)
                 client.Nodes(0).Nodes(0).Text = "Port status: Opened - terminal"
                 Raise(main, "tbtnDelete_Click", main.tbtnDelete)
                 client.Nodes(0).Nodes(0).Text = "Port status: Created"
                 Answer(DialogResult.Yes)
                 Raise(main, "tbtnDelete_Click", main.cmDelete)
                 Assert.Equal({"COM3 [Client]" & R.String20, R.String22 & "COM3 [Client]" & R.String23}, Messages)
                 Assert.Empty(main.tv.Nodes(0).Nodes)
                 Assert.Null(Stored("COM3 [Client]"))
             End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAllSkipsAnOpenedPort()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Create(main, "COM3", "127.0.0.14").Nodes(0).Nodes(0).Text = "Port status: Opened - terminal"
                 Create(main, "COM4", "127.0.0.14")
                 Answer(DialogResult.Yes)
                 Raise(main, "tbtnDeleteAll_Click", main.tbtnDeleteAll)
                 Assert.Equal({R.String26, "COM3 [Client]" & R.String27}, Messages)
                 Assert.Equal({"COM3 [Client]"}, Texts(main.tv.Nodes(0).Nodes))
                 Assert.NotNull(Stored("COM3 [Client]"))
                 Assert.Null(Stored("COM4 [Client]"))
             End Sub)
    End Sub

    <Fact>
    Public Sub StateTickShowsWhatTheServiceReports()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started(withSamples:=True)
                 main.tmrState.Stop()
                 main.tv.ExpandAll()
                 Dim client As TreeNode = Node(main, "COM6 [Client]")
                 client.Nodes(0).Nodes(0).Text = "Port status: Not created"
                 client.Nodes(5).Text = "Sent: 9 Bytes"
                 Raise(main, "tmrState_Tick", main.tmrState)
                 Assert.Equal("Port status: Created", client.Nodes(0).Nodes(0).Text)
                 Assert.Equal("Sent: 0 Bytes", client.Nodes(5).Text)
                 Assert.Equal({"127.0.0.14:5000 - Disconnected", "127.0.0.15:5001 - Disconnected"}, Texts(client.Nodes(1).Nodes))
                 StopService()
                 IO.File.WriteAllText(PipePath, "")
                 Raise(main, "tmrState_Tick", main.tmrState)
                 Assert.Equal("Port status: Created", client.Nodes(0).Nodes(0).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TreeRowsSitWhereStateAndUpdateAddressThem()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started(withSamples:=True)
                 main.tmrState.Stop()
                 main.tv.ExpandAll()
                 Raise(main, "tmrState_Tick", main.tmrState)
                 Dim server As TreeNode = Node(main, "COM5 [Server]"), client As TreeNode = Node(main, "COM6 [Client]"), udp As TreeNode = Node(main, "COM7 [UDP]")
                 Assert.Equal({"Local COM5 [Real:19200,E,7,2,P:1]", "Local TCP Port: 6000", "Net status: Disconnected", "Protocol: TELNET", "Maximum client connections: 1", "Active connections: 0", "Encryption: Enabled", "Authrization: Disabled", "Sent: 0 Bytes", "Received: 0 Bytes"}, Texts(server.Nodes))
                 Assert.Equal({"Local COM6 [Virtual:0]", "Connected to 0 from 2", "Protocol: RAW", "Encryption: Disabled", "Authorization: Disabled", "Sent: 0 Bytes", "Received: 0 Bytes"}, Texts(client.Nodes))
                 Assert.Equal({"Local COM7 [Virtual:1]", "Server address: 127.0.0.16:8094", "Listening port: 9000", "Net status: Disconnected", "Protocol: RAW", "Encryption: Disabled", "Authorization: Disabled", "Sent: 0 Bytes", "Received: 0 Bytes"}, Texts(udp.Nodes))
                 For Each connection As TreeNode In {server, client, udp}
                     main.tv.SelectedNode = connection
                     main.chkEnEnc2.Checked = True
                     main.chkReqPwd2.Checked = False
                     Raise(main, "btnCreate_Click", main.btnUpdate)
                 Next
                 Assert.Empty(Messages)
                 Assert.Equal({"Encryption: Enabled", "Authrization: Disabled", "Sent: 0 Bytes"}, Texts(server.Nodes).Skip(6).Take(3))
                 Assert.Equal({"Encryption: Enabled", "Authrization: Disabled", "Sent: 0 Bytes"}, Texts(client.Nodes).Skip(3).Take(3))
                 Assert.Equal({"Encryption: Enabled", "Authrization: Disabled", "Sent: 0 Bytes"}, Texts(udp.Nodes).Skip(5).Take(3))
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsWrittenByCreateAndUpdateComeBackInTheEditTab()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started(withSamples:=True)
                 AddTyped(main, "127.0.0.14", "5000")
                 main.cboCom.SelectedItem = "COM3"
                 main.chkVsp.Checked = False
                 main.cboBaud.SelectedItem = "19200"
                 main.cboParity.SelectedItem = "Odd"
                 main.cboDataBit.SelectedItem = "7"
                 main.cboStopBit.SelectedItem = "2"
                 main.cboFlow.SelectedItem = "Xon/Xoff"
                 main.chkProxy.Checked = True
                 main.cboProxyType.SelectedItem = "SOCKS5"
                 main.txtProxyAddr.Text = "127.0.0.1"
                 main.txtProxyPort.Text = "1080"
                 main.chkProxyRedirect.Checked = True
                 main.txtProxyUser.Text = "user"
                 main.txtProxyPwd.Text = "secret"
                 main.chkKa.Checked = True
                 main.numKa.Value = 9
                 main.numRep.Value = 2
                 main.chkNoAct.Checked = True
                 main.numNoAct.Value = 20
                 main.txtRecon.Text = "15"
                 main.rbTelnet.Checked = True
                 Raise(main, "btnCreate_Click", main.btnCreate)
                 Assert.StartsWith("TELNET:1:15:1:0:", Stored("COM3 [Client]").GetValue("ProtocolSetttings"))
                 Answer(DialogResult.Yes)
                 main.tv.SelectedNode = Node(main, "COM3 [Client]")
                 Assert.Equal({R.String10}, Messages)
                 Messages.Clear()
                 Assert.Equal({"19200", "Odd", "7", "2", "Xon/Xoff", "SOCKS5", "127.0.0.1", "1080", "user", "secret", "15"}, {main.cboBaud2.Text, main.cboParity2.Text, main.cboDataBit2.Text, main.cboStopBit2.Text, main.cboFlow2.Text, main.cboProxyType2.Text, main.txtProxyAddr2.Text, main.txtProxyPort2.Text, main.txtProxyUser2.Text, main.txtProxyPwd2.Text, main.txtRecon2.Text})
                 Assert.Equal({False, True, True, True, True, True}, {main.chkVsp2.Checked, main.chkProxy2.Checked, main.chkProxyRedirect2.Checked, main.chkKa2.Checked, main.chkNoAct2.Checked, main.rbTelnet2.Checked})
                 Assert.Equal({9D, 2D, 20D}, {main.numKa2.Value, main.numRep2.Value, main.numNoAct2.Value})

                 main.tv.SelectedNode = Node(main, "COM5 [Server]")
                 main.rbRaw2.Checked = True
                 main.cboRead2.SelectedIndex = 1
                 main.chkReqPwd2.Checked = True
                 main.txtReqPwd2.Text = "pass"
                 main.txtRemotePort2.Text = "6001"
                 Raise(main, "btnCreate_Click", main.btnUpdate)
                 main.tv.SelectedNode = main.tv.Nodes(0)
                 main.tv.SelectedNode = Node(main, "COM5 [Server]")
                 Assert.Equal({"Hardware", "pass", "6001"}, {main.cboFlow2.Text, main.txtReqPwd2.Text, main.txtRemotePort2.Text})
                 Assert.Equal({True, True, True}, {main.rbRaw2.Checked, main.chkEnEnc2.Checked, main.chkReqPwd2.Checked})
                 Assert.Equal(1, main.cboRead2.SelectedIndex)

                 main.tv.SelectedNode = Node(main, "COM7 [UDP]")
                 main.txtLocalPort2.Text = "7001"
                 main.cboRead2.SelectedIndex = 0
                 main.cboWrite2.SelectedIndex = 1
                 Raise(main, "btnCreate_Click", main.btnUpdate)
                 main.tv.SelectedNode = main.tv.Nodes(0)
                 main.tv.SelectedNode = Node(main, "COM7 [UDP]")
                 Assert.Equal({True, True}, {main.chkLocalPort2.Checked, main.chkVsp2.Checked})
                 Assert.Equal("7001", main.txtLocalPort2.Text)
                 Assert.Equal({0, 1}, {main.cboRead2.SelectedIndex, main.cboWrite2.SelectedIndex})
                 Assert.Empty(Messages)
             End Sub)
    End Sub

End Class
