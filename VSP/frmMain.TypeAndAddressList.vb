' Drives the connection-type and remote-address parts of the main form. Each handler serves two
' mirrored sets of controls, the unsuffixed ones for creating a port and the ones ending in 2 for
' editing one, and tells them apart by the sender's Name. Choosing server, client or UDP
' reconfigures panels, option checkboxes and the read/write choices, while the COM combo keeps the
' generated port name in step. Remote addresses live in a ListView whose rows hold IP, port, MAC
' and device name; rows can be added one at a time, deleted, saved as ip:port lines and loaded
' back. The Add, Create/Update and Delete buttons are switched on and off from the list's row
' count and selection, and switching a client to telnet can ask for confirmation when addresses
' are already listed.
Imports System.Net.Sockets
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reconfigures the create or edit side for the newly chosen mode. One handler covers all six
    ''' radio buttons and branches on the sender's Name.
    ''' </summary>
    Private Sub rbServer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbServer.CheckedChanged, rbClient.CheckedChanged, rbUdp.CheckedChanged _
        , rbServer2.CheckedChanged, rbClient2.CheckedChanged, rbUdp2.CheckedChanged
        Dim obj As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged fires both for the button being cleared and for the one being set. Only
        ' the newly checked button is handled, so each switch runs exactly one branch.
        If obj.Checked = True Then

            Select Case obj.Name
                Case "rbServer"
                    lblServerInfo.Visible = True
                    lblUdpInfo.Visible = False
                    ' The port name is the COM text plus the mode, so "COM3" gives "COM3
                    ' [Server]". cboCom_SelectedIndexChanged rebuilds it the same way when the COM
                    ' port changes.
                    txtCreate.Text = cboCom.Text & " [Server]"

                    ' Server mode gets no remote IP, while the port stays editable. btnAdd is
                    ' hidden, so no address list is built in this mode.
                    txtRemoteIP.Enabled = False
                    txtRemotePort.Enabled = True
                    btnAdd.Visible = False
                    ' chkConn's caption is picked from chkVsp as it stands at the moment of
                    ' switching. This branch does not update it again if chkVsp changes
                    ' afterwards.
                    If chkVsp.Checked = True Then
                        chkConn.Text = "Start listening only when local virtual port is open"
                    Else
                        chkConn.Text = "Open local real port only when at least 1 incoming connection is active"
                    End If
                    pnServer.Visible = True
                    pnClient.Visible = False
                    pnUdp.Visible = False

                    chkConn.Enabled = True
                    chkConn.Checked = True

                    chkNagle.Enabled = True
                    chkNagle.Checked = False
                    rbTelnet.Enabled = True
                    pnKa.Visible = True

                    chkLocalPort.Enabled = False

                    chkNoAct.Enabled = True

                    ' Both combos are refilled on every switch because UDP uses a different
                    ' two-item list. Index 2 selects "All".
                    cboRead.Items.Clear()
                    cboRead.Items.Add("None")
                    cboRead.Items.Add("Only first")
                    cboRead.Items.Add("All")
                    cboRead.SelectedIndex = 2

                    cboWrite.Items.Clear()
                    cboWrite.Items.Add("None")
                    cboWrite.Items.Add("Only first")
                    cboWrite.Items.Add("All")
                    cboWrite.SelectedIndex = 2

                Case "rbClient"
                    lblServerInfo.Visible = False
                    lblUdpInfo.Visible = False
                    txtCreate.Text = cboCom.Text & " [Client]"

                    txtRemoteIP.Enabled = True
                    txtRemotePort.Enabled = True
                    ' Of the three create modes, only client mode shows btnAdd, so only clients
                    ' collect remote addresses in lvIpList.
                    btnAdd.Visible = True
                    If chkVsp.Checked = True Then
                        chkConn.Text = "Connect to remote end only when local virtual port is open"
                    Else
                        chkConn.Text = "Open local real port only when connection is established"
                    End If

                    pnServer.Visible = False
                    pnClient.Visible = True
                    pnUdp.Visible = False

                    chkConn.Enabled = True
                    chkConn.Checked = True


                    ' Unlike server mode, client mode leaves the Nagle checkbox's checked state as
                    ' it was and only enables it.
                    chkNagle.Enabled = True

                    rbTelnet.Enabled = True
                    pnKa.Visible = True

                    chkLocalPort.Enabled = False

                    chkNoAct.Enabled = True

                    cboRead.Items.Clear()
                    cboRead.Items.Add("None")
                    cboRead.Items.Add("Only first")
                    cboRead.Items.Add("All")
                    cboRead.SelectedIndex = 2

                    cboWrite.Items.Clear()
                    cboWrite.Items.Add("None")
                    cboWrite.Items.Add("Only first")
                    cboWrite.Items.Add("All")
                    cboWrite.SelectedIndex = 2

                Case "rbUdp"
                    lblUdpInfo.Visible = True
                    lblServerInfo.Visible = False
                    txtCreate.Text = cboCom.Text & " [UDP]"

                    txtRemoteIP.Enabled = True
                    txtRemotePort.Enabled = True
                    btnAdd.Visible = False

                    pnServer.Visible = False
                    pnClient.Visible = False
                    pnUdp.Visible = True

                    ' UDP turns off the connection, Nagle, telnet and keep-alive options. Checking
                    ' rbRaw raises rbRaw_CheckedChanged, which shows the raw panel and enables
                    ' txtMaxConn.
                    chkConn.Enabled = False
                    chkConn.Checked = True
                    chkNagle.Enabled = False
                    chkNagle.Checked = False
                    rbTelnet.Enabled = False
                    rbRaw.Checked = True
                    pnKa.Visible = False

                    ' In the create branches, the local-port checkbox is enabled only in UDP mode.
                    chkLocalPort.Enabled = True

                    chkNoAct.Enabled = False

                    cboRead.Items.Clear()
                    cboRead.Items.Add("Disable")
                    cboRead.Items.Add("Enable")
                    ' Index 1 selects "Enable". The indexes mean different things from the TCP
                    ' lists, so any code that reads SelectedIndex must know which mode is active.
                    cboRead.SelectedIndex = 1


                    cboWrite.Items.Clear()
                    cboWrite.Items.Add("Disable")
                    cboWrite.Items.Add("Enable")
                    cboWrite.SelectedIndex = 1

                ' This is the edit-side counterpart of the server branch. Unlike create-side
                ' server mode, it checks chkNagle2, and it also disables the remote IP label.
                Case "rbServer2"
                    lblUdpInfo2.Visible = False
                    lblRemoteIp2.Enabled = False
                    txtRemoteIp2.Enabled = False
                    txtRemotePort2.Enabled = True
                    btnAdd2.Visible = False

                    If chkVsp2.Checked = True Then
                        chkConn2.Text = "Start listening only when local virtual port is open"
                    Else
                        chkConn2.Text = "Open local real port only when at least 1 incoming connection is active"
                    End If

                    pnServer2.Visible = True
                    pnClient2.Visible = False
                    pnUdp2.Visible = False

                    chkConn2.Enabled = True
                    chkConn2.Checked = True

                    chkNagle2.Enabled = True
                    chkNagle2.Checked = True
                    rbTelnet2.Enabled = True
                    pnKa2.Visible = True

                    chkLocalPort2.Enabled = False

                    chkNoAct2.Enabled = True

                    cboRead2.Items.Clear()
                    cboRead2.Items.Add("None")
                    cboRead2.Items.Add("Only first")
                    cboRead2.Items.Add("All")
                    cboRead2.SelectedIndex = 2

                    cboWrite2.Items.Clear()
                    cboWrite2.Items.Add("None")
                    cboWrite2.Items.Add("Only first")
                    cboWrite2.Items.Add("All")
                    cboWrite2.SelectedIndex = 2

                ' The edit-side client branch re-enables the remote IP label and field that the
                ' server branch turned off, and shows btnAdd2 for building lvIpList2.
                Case "rbClient2"
                    lblUdpInfo2.Visible = False
                    lblRemoteIp2.Enabled = True
                    txtRemoteIp2.Enabled = True
                    txtRemotePort2.Enabled = True
                    btnAdd2.Visible = True

                    If chkVsp2.Checked = True Then
                        chkConn2.Text = "Connect to remote end only when local virtual port is open"
                    Else
                        chkConn2.Text = "Open local real port only when connection is established"
                    End If

                    pnServer2.Visible = False
                    pnClient2.Visible = True
                    pnUdp2.Visible = False

                    chkConn2.Enabled = True
                    chkConn2.Checked = True


                    chkNagle2.Enabled = True

                    rbTelnet2.Enabled = True
                    pnKa2.Visible = True
                    chkLocalPort2.Enabled = False

                    chkNoAct2.Enabled = True

                    cboRead2.Items.Clear()
                    cboRead2.Items.Add("None")
                    cboRead2.Items.Add("Only first")
                    cboRead2.Items.Add("All")
                    cboRead2.SelectedIndex = 2

                    cboWrite2.Items.Clear()
                    cboWrite2.Items.Add("None")
                    cboWrite2.Items.Add("Only first")
                    cboWrite2.Items.Add("All")
                    cboWrite2.SelectedIndex = 2

                Case "rbUdp2"
                    lblUdpInfo2.Visible = True
                    lblRemoteIp2.Enabled = True
                    txtRemoteIp2.Enabled = True
                    txtRemotePort2.Enabled = True
                    btnAdd2.Visible = False

                    pnServer2.Visible = False
                    pnClient2.Visible = False
                    pnUdp2.Visible = True

                    chkConn2.Enabled = False
                    ' Unlike the create-side UDP branch, which checks chkConn, this edit-side
                    ' branch clears chkConn2.
                    chkConn2.Checked = False
                    chkNagle2.Enabled = False
                    chkNagle2.Checked = False
                    rbTelnet2.Enabled = False
                    rbRaw2.Checked = True
                    pnKa2.Visible = False
                    chkLocalPort2.Enabled = True

                    chkNoAct2.Enabled = False
                    ' Only the edit-side UDP branch disables the encryption and password controls.
                    ' No other branch in this handler re-enables them.
                    chkEnEnc2.Enabled = False
                    chkReqPwd2.Enabled = False
                    txtReqPwd2.Enabled = False

                    cboRead2.Items.Clear()
                    cboRead2.Items.Add("Disable")
                    cboRead2.Items.Add("Enable")
                    cboRead2.SelectedIndex = 1

                    cboWrite2.Items.Clear()
                    cboWrite2.Items.Add("Disable")
                    cboWrite2.Items.Add("Enable")
                    cboWrite2.SelectedIndex = 1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the port name in step with the selected COM port and mode. It also sets whether the
    ''' virtual-port checkbox can be used, based on isComIn for the COM text against comsInSys.
    ''' </summary>
    Private Sub cboCom_SelectedIndexChanged(ByVal sender As Object, e As EventArgs) Handles cboCom.SelectedIndexChanged, cboCom2.SelectedIndexChanged
        Dim obj As ComboBox = CType(sender, ComboBox)
        If obj.Name = "cboCom" Then
            If rbServer.Checked Then
                txtCreate.Text = cboCom.Text & " [Server]"
            ElseIf rbClient.Checked Then
                txtCreate.Text = cboCom.Text & " [Client]"
            ElseIf rbUdp.Checked Then
                txtCreate.Text = cboCom.Text & " [UDP]"
            End If

            If isComIn(cboCom.Text, comsInSys) = True Then
                chkVsp.Enabled = True
                chkVsp.Checked = True
            Else
                chkVsp.Enabled = False
                chkVsp.Checked = True
            End If
            ' On the create side chkVsp always ends up checked, whatever isComIn returns; only its
            ' Enabled state depends on the result.
            chkVsp.Checked = True
        ElseIf obj.Name = "cboCom2" Then
            If rbServer2.Checked Then
                txtUpdate.Text = cboCom2.Text & " [Server]"
            ElseIf rbClient2.Checked Then
                txtUpdate.Text = cboCom2.Text & " [Client]"
            ElseIf rbUdp2.Checked Then
                txtUpdate.Text = cboCom2.Text & " [UDP]"
            End If

            ' On the edit side only Enabled changes, so the checked state already loaded into
            ' chkVsp2 is kept.
            If isComIn(cboCom2.Text, comsInSys) = True Then
                chkVsp2.Enabled = True
            Else
                chkVsp2.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets through only these keys: main-row digits (48–57), keypad digits (96–105), Backspace
    ''' (8), Delete (46), Left (37) and Right (39). Every other key is suppressed. Pasted text never
    ''' passes through KeyDown, so btnAdd_Click still checks the port.
    ''' </summary>
    Private Sub txtRemotePort_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRemotePort.KeyDown, txtRemotePort2.KeyDown
        If (e.KeyValue >= 48 And e.KeyValue <= 57) Or (e.KeyValue >= 96 And e.KeyValue <= 105) Or e.KeyValue = 8 Or e.KeyValue = 46 Or e.KeyValue = 39 Or e.KeyValue = 37 Then
        Else
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRemoteIp2.TextChanged, txtRemoteIP.TextChanged, txtRemotePort2.TextChanged, txtRemotePort.TextChanged
        ' Any edit to an IP or port field on either side calls changeDisable.
        changeDisable()
    End Sub

    ''' <summary>
    ''' Validates the port, builds a four-column row (IP, port, MAC, device name) and appends it
    ''' unless the same IP and port are already listed. btnAdd fills lvIpList from ComboIp or
    ''' txtRemoteIP; btnAdd2 fills lvIpList2 from ComboEditIp or txtRemoteIp2.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click, btnAdd2.Click
        Dim obj As Button = CType(sender, Button)
        If obj.Name = "btnAdd" Then
            ' Ports must be between 1 and 65535. Port 0 is rejected along with anything above the
            ' 16-bit range and text that is not a number.
            If Not IsNumeric(txtRemotePort.Text) OrElse CDbl(txtRemotePort.Text) > 65535 OrElse CDbl(txtRemotePort.Text) < 1 Then
                MessageBox.Show(My.Resources.String6, My.Resources.String7, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim remoteIp As String
                Dim addressItem As ListViewItem
                ' In auto mode the IP is the combo text before the first " (". If that marker is
                ' missing, IndexOf returns -1 and Substring throws ArgumentOutOfRangeException.
                If createIpRadioAuto.Checked Then
                    Dim len As Integer = ComboIp.Text.IndexOf(" (")
                    remoteIp = ComboIp.Text.Substring(0, len)
                    addressItem = New ListViewItem(remoteIp)
                Else
                    remoteIp = txtRemoteIP.Text.Trim()
                    addressItem = New ListViewItem(txtRemoteIP.Text.Trim())
                End If

                ' Column 1 holds the port as typed. The duplicate check below compares it as text,
                ' so "0502" and "502" count as different ports.
                Dim portSubItem As New ListViewItem.ListViewSubItem
                portSubItem.Text = txtRemotePort.Text
                addressItem.SubItems.Add(portSubItem)

                If createIpRadioAuto.Checked Then
                    Dim length1 As Integer = ComboIp.Text.IndexOf("(") + 1
                    Dim length2 As Integer = ComboIp.Text.IndexOf(")")
                    Dim macAdrs = ComboIp.Text.Substring(length1, length2 - length1)
                    addressItem.SubItems.Add(macAdrs)

                    length1 = ComboIp.Text.IndexOf("[") + 1
                    length2 = ComboIp.Text.IndexOf("]")
                    Dim name1 As String
                    ' The bracketed part is used only when both brackets are present and in order;
                    ' otherwise name1 is empty.
                    If (length1 > 0 And length2 > 0 And length1 < length2) Then
                        name1 = "(" + ComboIp.Text.Substring(length1, length2 - length1) + ")" '[loai+ ten+ updated]
                    Else
                        name1 = ""
                    End If

                    Dim name2 As String
                    length1 = ComboIp.Text.IndexOf(" --")
                    If length1 > 0 Then
                        ' Adding 3 skips the " --" marker itself, so name2 is everything after it
                        ' to the end of the text.
                        length1 = length1 + 3
                        name2 = ComboIp.Text.Substring(length1)
                    Else
                        name2 = ""
                    End If
                    Dim devName As String = name1.Trim + name2.Trim
                    addressItem.SubItems.Add(devName)
                Else

                    ' A manual entry has no combo text to parse, so the MAC is looked up with
                    ' Ping_and_GetMacAdrs. A positive return counts as success and shows
                    ' name_MacAdrs; any other return shows "-".
                    Dim device As New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 0, 0, 0)
                    device.ip = remoteIp
                    Dim ret As Integer = Ping_and_GetMacAdrs(device)
                    If ret > 0 Then
                        addressItem.SubItems.Add(device.name_MacAdrs)
                    Else
                        addressItem.SubItems.Add("-")
                    End If
                    ' Manual rows get an empty device name, so every row still has four columns.
                    addressItem.SubItems.Add("")
                End If

                ' A duplicate means both the IP text and the port text match, so the same IP on
                ' another port is accepted. On a match nothing is added, although the MAC lookup
                ' above has already run.
                Dim ind As Integer
                For ind = 0 To lvIpList.Items.Count - 1
                    If lvIpList.Items(ind).Text = addressItem.Text And lvIpList.Items(ind).SubItems.Item(1).Text = portSubItem.Text Then
                        MessageBox.Show(My.Resources.String8, My.Resources.String7, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Next
                lvIpList.Items.Add(addressItem)
                ' The new row is selected and Create is enabled right away, so the added address
                ' can be used at once.
                addressItem.Selected = True
                btnCreate.Enabled = True
                ' With CheckBoxWWA unchecked the list is kept to one address: Add is turned off
                ' after the first entry.
                If Not CheckBoxWWA.Checked Then
                    btnAdd.Enabled = False
                End If
            End If
        ElseIf obj.Name = "btnAdd2" Then
            ' Same rule as the create side: the text must be numeric and between 1 and 65535.
            If Not IsNumeric(txtRemotePort2.Text) OrElse CDbl(txtRemotePort2.Text) > 65535 OrElse CDbl(txtRemotePort2.Text) < 1 Then
                MessageBox.Show(My.Resources.String6, My.Resources.String7, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim remoteIp As String
                Dim addressItem As ListViewItem
                If editIpRadioAuto.Checked Then
                    Dim len As Integer = ComboEditIp.Text.IndexOf(" (")
                    remoteIp = ComboEditIp.Text.Substring(0, len)
                    addressItem = New ListViewItem(remoteIp)
                Else
                    remoteIp = txtRemoteIp2.Text.Trim()
                    addressItem = New ListViewItem(txtRemoteIp2.Text.Trim())
                End If

                Dim portSubItem As New ListViewItem.ListViewSubItem
                portSubItem.Text = txtRemotePort2.Text
                addressItem.SubItems.Add(portSubItem)

                If editIpRadioAuto.Checked Then
                    Dim length1 As Integer = ComboEditIp.Text.IndexOf("(") + 1
                    Dim length2 As Integer = ComboEditIp.Text.IndexOf(")")
                    Dim macAdrs = ComboEditIp.Text.Substring(length1, length2 - length1)
                    addressItem.SubItems.Add(macAdrs)

                    length1 = ComboEditIp.Text.IndexOf("[") + 1
                    length2 = ComboEditIp.Text.IndexOf("]")
                    Dim name1 As String
                    If (length1 > 0 And length2 > 0 And length1 < length2) Then
                        name1 = "(" + ComboEditIp.Text.Substring(length1, length2 - length1) + ")" '[loai+ ten+ updated]
                    Else
                        name1 = ""
                    End If

                    Dim name2 As String
                    length1 = ComboEditIp.Text.IndexOf(" --")
                    If length1 > 0 Then
                        length1 = length1 + 3
                        name2 = ComboEditIp.Text.Substring(length1)
                    Else
                        name2 = ""
                    End If
                    Dim devName As String = name1.Trim + name2.Trim
                    addressItem.SubItems.Add(devName)
                Else
                    Dim device As New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 0, 0, 0)
                    device.ip = remoteIp
                    Dim ret As Integer = Ping_and_GetMacAdrs(device)
                    ' Both outcomes add an empty device-name column, matching the create side's
                    ' four-column layout.
                    If ret > 0 Then
                        addressItem.SubItems.Add(device.name_MacAdrs)
                        addressItem.SubItems.Add("")
                    Else
                        addressItem.SubItems.Add("-")
                        addressItem.SubItems.Add("")
                    End If


                End If

                Dim ind As Integer
                For ind = 0 To lvIpList2.Items.Count - 1
                    If lvIpList2.Items(ind).Text = addressItem.Text And lvIpList2.Items(ind).SubItems.Item(1).Text = portSubItem.Text Then
                        MessageBox.Show(My.Resources.String8, My.Resources.String7, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Next
                lvIpList2.Items.Add(addressItem)
                addressItem.Selected = True
                btnUpdate.Enabled = True
                ' CheckBoxEditWWA plays the same single-address role on the edit side that
                ' CheckBoxWWA plays on the create side.
                If Not CheckBoxEditWWA.Checked Then
                    btnAdd2.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the Delete, Create/Update and Add buttons from the selection state of whichever list
    ''' raised the event.
    ''' </summary>
    Private Sub lvIpList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvIpList.SelectedIndexChanged, lvIpList2.SelectedIndexChanged
        Dim obj As ListView = CType(sender, ListView)
        If obj.Name = "lvIpList" Then
            If lvIpList.SelectedItems.Count > 0 Then
                btnDelOne.Enabled = True
                btnCreate.Enabled = True
                If Not CheckBoxWWA.Checked Then
                    btnAdd.Enabled = False
                End If
            Else
                btnDelOne.Enabled = False
                btnCreate.Enabled = False

                ' With CheckBoxWWA unchecked, Add comes back only once the list is empty. For
                ' example, with one unselected row Add stays off, and after that row is deleted it
                ' turns on again.
                If Not CheckBoxWWA.Checked Then
                    If lvIpList.Items.Count > 0 Then
                        btnAdd.Enabled = False
                    Else
                        btnAdd.Enabled = True
                    End If
                End If
            End If
        ElseIf obj.Name = "lvIpList2" Then
            If lvIpList2.SelectedItems.Count > 0 Then
                btnDelOne2.Enabled = True
                btnUpdate.Enabled = True
                If Not CheckBoxEditWWA.Checked Then
                    btnAdd2.Enabled = False
                End If
            Else
                btnDelOne2.Enabled = False
                btnUpdate.Enabled = False
                If Not CheckBoxEditWWA.Checked Then
                    If lvIpList2.Items.Count > 0 Then
                        btnAdd2.Enabled = False
                    Else
                        btnAdd2.Enabled = True
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes only the first selected row. Add is re-enabled whenever no selection remains
    ''' afterwards, regardless of CheckBoxWWA and of how many rows are left.
    ''' </summary>
    Private Sub btnDelOne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelOne.Click, btnDelOne2.Click
        Dim obj As Button = CType(sender, Button)
        If obj.Name = "btnDelOne" Then
            If lvIpList.SelectedItems.Count > 0 Then
                Dim selectedItem = lvIpList.SelectedItems.Item(0)
                lvIpList.Items.Remove(selectedItem)
                If lvIpList.SelectedItems.Count < 1 Then btnAdd.Enabled = True
            End If
        ElseIf obj.Name = "btnDelOne2" Then
            If lvIpList2.SelectedItems.Count > 0 Then
                Dim selectedItem = lvIpList2.SelectedItems.Item(0)
                lvIpList2.Items.Remove(selectedItem)
                If lvIpList2.SelectedItems.Count < 1 Then btnAdd2.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' An empty list cannot feed Create/Update, so that button is turned off and Add is turned back
    ''' on. If the list is already empty, nothing changes.
    ''' </summary>
    Private Sub btnDelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelAll.Click, btnDelAll2.Click
        Dim obj As Button = CType(sender, Button)
        If obj.Name = "btnDelAll" Then
            If lvIpList.Items.Count > 0 Then
                lvIpList.Items.Clear()
                btnCreate.Enabled = False
                btnAdd.Enabled = True
            End If
        ElseIf obj.Name = "btnDelAll2" Then
            If lvIpList2.Items.Count > 0 Then
                lvIpList2.Items.Clear()
                btnUpdate.Enabled = False
                btnAdd2.Enabled = True

            End If
        End If
    End Sub
    Private Sub btnSaveList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveList.Click, btnSaveList2.Click
        Dim obj As Button = CType(sender, Button)
        ' This new ListView is only a placeholder. It is replaced by the list that matches the
        ' button's Name.
        Dim lvUsing As New ListView()
        If obj.Name = "btnSaveList" Then
            lvUsing = lvIpList
        ElseIf obj.Name = "btnSaveList2" Then
            lvUsing = lvIpList2
        End If

        If lvUsing.Items.Count > 0 Then
            ' FileName is reset first, so a cancelled dialog leaves it empty and the Length test
            ' skips writing. The ShowDialog result itself is not checked.
            sFd.FileName = ""
            sFd.ShowDialog()
            Dim saveFilename As String = sFd.FileName
            If saveFilename.Length > 0 Then
                Dim textF As String = ""
                Dim index As Integer
                Dim itemI As ListViewItem
                For index = 0 To lvUsing.Items.Count - 1
                    itemI = lvUsing.Items(index)
                    textF = textF & itemI.SubItems.Item(0).Text & ":" & itemI.SubItems.Item(1).Text & vbCrLf
                Next
                ' WriteAllText replaces any existing file with the same name.
                File.WriteAllText(saveFilename, textF)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the contents of the matching list with the ip:port lines of a chosen text file.
    ''' </summary>
    Private Sub btnLoadList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadList.Click, btnLoadList2.Click
        Dim obj As Button = CType(sender, Button)

        oFd.FileName = ""
        oFd.ShowDialog()
        Dim saveFilename As String = oFd.FileName
        ' Rows are cleared only after a file has been chosen, so cancelling the dialog leaves the
        ' current list untouched.
        If saveFilename.Length > 0 Then
            If obj.Name = "btnLoadList" Then
                lvIpList.Items.Clear()
            ElseIf obj.Name = "btnLoadList2" Then
                lvIpList2.Items.Clear()
            End If

            Dim lines As String() = File.ReadAllLines(saveFilename)
            Dim ind As Integer
            Dim spiStr As String()
            For ind = 0 To lines.Length - 1
                If lines(ind).IndexOf(":") > 0 Then
                    spiStr = lines(ind).Split(":"c)

                    If obj.Name = "btnLoadList" Then
                        ' Loaded create-side rows get only the IP and port columns.
                        lvIpList.Items.Add(spiStr(0)).SubItems.Add(spiStr(1))
                    ElseIf obj.Name = "btnLoadList2" Then
                        ' Loaded edit-side rows are padded with "-" for the MAC and an empty name,
                        ' giving the same four columns btnAdd_Click produces.
                        Dim newItem As ListViewItem = lvIpList2.Items.Add(spiStr(0))
                        newItem.SubItems.Add(spiStr(1))
                        newItem.SubItems.Add("-")
                        newItem.SubItems.Add("")
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Chooses the unit label for the UDP value box. Indexes 0 and 1 show "msec", 2 shows "chars"
    ''' and 3 hides the label; any other index, such as -1, leaves the label as it is.
    ''' </summary>
    Private Sub cboUdpCon_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUdpCon.SelectedIndexChanged, cboUdpCon2.SelectedIndexChanged
        Dim obj As ComboBox = CType(sender, ComboBox)
        Select Case obj.SelectedIndex
            Case 0 To 1
                If obj.Name = "cboUdpCon" Then
                    lblConUnit.Visible = True
                    lblConUnit.Text = "msec"
                ElseIf obj.Name = "cboUdpCon2" Then
                    lblConUnit2.Visible = True
                    lblConUnit2.Text = "msec"
                End If

            Case 2
                If obj.Name = "cboUdpCon" Then
                    lblConUnit.Visible = True
                    lblConUnit.Text = "chars"
                ElseIf obj.Name = "cboUdpCon2" Then
                    lblConUnit2.Visible = True
                    lblConUnit2.Text = "chars"
                End If
            Case 3
                If obj.Name = "cboUdpCon" Then
                    lblConUnit.Visible = False
                ElseIf obj.Name = "cboUdpCon2" Then
                    lblConUnit2.Visible = False
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Switches between the raw and telnet panels. For a client that already has addresses, the
    ''' switch to telnet asks for confirmation and can be undone.
    ''' </summary>
    Private Sub rbRaw_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbRaw.CheckedChanged, rbRaw2.CheckedChanged
        Dim obj As RadioButton = CType(sender, RadioButton)
        ' In the checked branch, raw mode shows the raw panel and makes the max-connections field
        ' editable again.
        If obj.Checked = True Then
            If obj.Name = "rbRaw" Then
                pnRaw.Visible = True
                pnTelnet.Visible = False
                txtMaxConn.Enabled = True
            ElseIf obj.Name = "rbRaw2" Then
                pnRaw2.Visible = True
                pnTelnet2.Visible = False
                txtMaxConn2.Enabled = True
            End If
        Else
            ' The unchecked branch means rbRaw is being cleared, which here means telnet has been
            ' chosen.
            If obj.Name = "rbRaw" Then
                If rbClient.Checked = True Then
                    ' The create side asks only when a client lists more than one address, while
                    ' the edit side asks when it lists any. The prompt comes from String10 and
                    ' String11.
                    If lvIpList.Items.Count > 1 Then
                        Dim result As DialogResult = MessageBox.Show(My.Resources.String10, My.Resources.String11, MessageBoxButtons.YesNo)
                        If result = DialogResult.No Then
                            ' Answering No puts raw back. Setting rbRaw.Checked re-raises this
                            ' handler through the checked branch, which also re-enables
                            ' txtMaxConn.
                            rbTelnet.Checked = False
                            rbRaw.Checked = True
                            pnRaw.Visible = True
                            pnTelnet.Visible = False
                            chkEnEnc.Enabled = True
                            chkReqPwd.Enabled = True
                            txtReqPwd.Enabled = True


                        Else
                            pnRaw.Visible = False
                            pnTelnet.Visible = True
                        End If
                    Else
                        pnRaw.Visible = False
                        pnTelnet.Visible = True
                    End If
                Else
                    pnRaw.Visible = False
                    pnTelnet.Visible = True

                    ' Outside client mode, telnet fixes max connections at 1 and locks the field.
                    ' Going back to raw unlocks the field but keeps the value 1.
                    txtMaxConn.Text = 1
                    txtMaxConn.Enabled = False
                End If
            ElseIf obj.Name = "rbRaw2" Then
                If rbClient2.Checked = True Then
                    ' Edit-side counterpart: it prompts as soon as lvIpList2 has one or more
                    ' addresses.
                    If lvIpList2.Items.Count > 0 Then
                        Dim result As DialogResult = MessageBox.Show(My.Resources.String10, My.Resources.String11, MessageBoxButtons.YesNo)
                        If result = DialogResult.No Then
                            rbTelnet2.Checked = False
                            rbRaw2.Checked = True
                            pnRaw2.Visible = True
                            pnTelnet2.Visible = False
                        Else
                            pnRaw2.Visible = False
                            pnTelnet2.Visible = True
                        End If
                    Else
                        pnRaw2.Visible = False
                        pnTelnet2.Visible = True
                    End If
                Else
                    pnRaw2.Visible = False
                    pnTelnet2.Visible = True

                    txtMaxConn2.Text = 1
                    txtMaxConn2.Enabled = False
                End If
            End If
        End If
    End Sub


End Class
