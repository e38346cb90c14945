Imports System.ComponentModel
Imports R = VSP.My.Resources.Resources

''' <summary>
''' Toolbar and context menu, option panels.
''' </summary>
Public Class PanelTests

    <Fact>
    Public Sub EditSwitchesTabsOnlyForAConnectionAndTheMenuFollowsTheSelection()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started(withSamples:=True)
                 main.tv.SelectedNode = main.tv.Nodes(0)
                 Raise(main, "tbtnEdit_Click", main.tbtnEdit)
                 Raise(main, "cMenu_Opening", main.cMenu, New CancelEventArgs())
                 Assert.Equal(0, main.tabMain.SelectedIndex)
                 Assert.Equal({False, False, False, False}, {OwnEnabled(main.cmEdit), OwnEnabled(main.cmDelete), OwnEnabled(main.tbtnEdit), OwnEnabled(main.tbtnDelete)})
                 main.tv.SelectedNode = Node(main, "COM6 [Client]").Nodes(1).Nodes(0)
                 Raise(main, "cMenu_Opening", main.cMenu, New CancelEventArgs())
                 Raise(main, "tbtnEdit_Click", main.cmEdit)
                 Assert.Equal(1, main.tabMain.SelectedIndex)
                 Assert.Equal({True, True, True, True}, {OwnEnabled(main.cmEdit), OwnEnabled(main.cmDelete), OwnEnabled(main.tbtnEdit), OwnEnabled(main.tbtnDelete)})
                 Raise(main, "cmCollapse_Click", main.cmCollapse)
                 Assert.DoesNotContain(True, main.tv.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.IsExpanded))
                 Raise(main, "cmExpand_Click", main.cmExpand)
                 Assert.True(Node(main, "COM6 [Client]").Nodes(1).IsExpanded)
                 Raise(main, "tbtnHelp_Click", main.tbtnHelp)
                 Assert.StartsWith("Please go to PriteVo's homepage", Messages.Single())
             End Sub)
    End Sub

    <Fact>
    Public Sub ConnectionTypeAndOptionBoxesSetThePanels()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 main.tabCreate.SelectedIndex = 1
                 Assert.False(OwnEnabled(main.txtCreate))
                 Assert.Equal({True, False, False}, {main.pnClient.Visible, main.pnServer.Visible, main.pnUdp.Visible})
                 main.rbServer.Checked = True
                 Assert.Equal({False, True, False}, {main.pnClient.Visible, main.pnServer.Visible, main.pnUdp.Visible})
                 Assert.Equal("COM1 [Server]", main.txtCreate.Text)
                 Assert.Equal("Start listening only when local virtual port is open", main.chkConn.Text)
                 main.rbUdp.Checked = True
                 Assert.Equal({False, False, True}, {main.pnClient.Visible, main.pnServer.Visible, main.pnUdp.Visible})
                 Assert.Equal({False, True}, {OwnEnabled(main.rbTelnet), OwnEnabled(main.chkLocalPort)})
                 Assert.Equal({"Disable", "Enable"}, main.cboRead.Items.Cast(Of String)())
                 main.cboCom.SelectedItem = "COM2"
                 Assert.Equal("COM2 [UDP]", main.txtCreate.Text)
                 main.cboUdpCon.SelectedIndex = 2
                 Assert.Equal("chars", main.lblConUnit.Text)
                 main.cboUdpCon.SelectedIndex = 3
                 Assert.False(main.lblConUnit.Visible)
                 main.chkVsp.Checked = False
                 Assert.Equal({True, False}, {OwnEnabled(main.cboBaud), OwnEnabled(main.chkBaudEmulation)})
                 main.chkLocalPort.Checked = True
                 main.chkKa.Checked = True
                 main.chkSend.Checked = True
                 main.chkNoAct.Checked = True
                 Assert.Equal({True, True, True, True}, {OwnEnabled(main.txtLocalPort), OwnEnabled(main.numKa), OwnEnabled(main.numSend), OwnEnabled(main.numNoAct)})
                 Dim letter As New KeyEventArgs(Keys.A), digit As New KeyEventArgs(Keys.D5)
                 Raise(main, "txtRemotePort_KeyDown", main.txtRemotePort, letter)
                 Raise(main, "txtRemotePort_KeyDown", main.txtRemotePort, digit)
                 Assert.Equal({True, False}, {letter.SuppressKeyPress, digit.SuppressKeyPress})
                 main.createIpRadioManual.Checked = True
                 main.txtRemoteIP.Text = ""
                 Assert.False(OwnEnabled(main.btnAdd))
                 main.txtRemoteIP.Text = "127.0.0.14"
                 Assert.True(OwnEnabled(main.btnAdd))
                 main.tabCreate.SelectedIndex = 0
                 main.rbClient.Checked = True
                 Assert.True(main.btnAdd.Visible)
             End Sub)
    End Sub

    <Fact>
    Public Sub TelnetShowsItsPanelAfterConfirmingForSeveralClientAddresses()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 AddTyped(main, "127.0.0.14", "5000")
                 AddTyped(main, "127.0.0.15", "5000")
                 main.tabCreate.SelectedIndex = 1
                 Answer(DialogResult.No)
                 main.rbTelnet.Checked = True
                 Assert.Equal({True, True, False}, {main.rbRaw.Checked, main.pnRaw.Visible, main.pnTelnet.Visible})
                 Answer(DialogResult.Yes)
                 main.rbTelnet.Checked = True
                 Assert.Equal({R.String10, R.String10}, Messages)
                 Assert.Equal({False, True}, {main.pnRaw.Visible, main.pnTelnet.Visible})
                 main.tabMain.SelectedIndex = 1
                 main.tabEdit.SelectedIndex = 1
                 main.rbClient2.Checked = True
                 main.rbRaw2.Checked = True
                 main.rbTelnet2.Checked = True
                 Assert.Equal(2, Messages.Count)
                 Assert.Equal({False, True}, {main.pnRaw2.Visible, main.pnTelnet2.Visible})
             End Sub)
    End Sub

    <Fact>
    Public Sub ProxyTypeEnablesProxyAuthenticationOnBothTabs()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Assert.False(OwnEnabled(main.chkEnProxyAu))
                 main.cboProxyType.SelectedIndex = 1
                 main.chkProxy.Checked = True
                 Assert.Equal({True, True}, {OwnEnabled(main.chkEnProxyAu), OwnEnabled(main.chkProxyRedirect)})
                 main.cboProxyType.SelectedIndex = 0
                 Assert.False(OwnEnabled(main.chkEnProxyAu))
                 main.rbClient2.Checked = True
                 main.cboProxyType2.SelectedIndex = 2
                 main.chkProxy2.Checked = True
                 Assert.Equal({True, True}, {OwnEnabled(main.chkEnProxyAu2), OwnEnabled(main.chkProxyRedirect2)})
             End Sub)
    End Sub

End Class
