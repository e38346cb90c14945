' Handles toolbar and context-menu actions on a tree of ports and keeps each port's settings in
' the local-machine registry. A delete sends a "REMOVE portTag [typeTag]!" request through
' SendCommand over a named pipe. Only after an "OK!" reply does it drop the tree node and call
' RemoveRegMainKey for the key of the same name. SetReg, GetRegSubKeys and GetRegVal write, list
' and read the per-port keys under one Config key, and GetServerCOM turns a vCom from GetRegVal
' into a clsServerCom by splitting its colon-separated strings. tv is the tree, rNode the parent
' of the port nodes, and tmrState is paused around pipe traffic in the single-delete path.
Imports System.Text
Imports Microsoft.Win32
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Base Handler"

    ''' <summary>
    ''' Deletes one port after confirmation. The selection may be the port node or a node one or two
    ''' levels below it; no selection or the level-0 root does nothing.
    ''' </summary>
    Private Sub tbtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnDelete.Click, cmDelete.Click
        ' Below, this ends up as the level-1 port node whatever depth was selected.
        Dim portNode As New TreeNode
        If tv.SelectedNode Is Nothing Then
            Exit Sub
        End If
        Dim level As Int16 = tv.SelectedNode.Level
        If level <= 0 Then
            Exit Sub
        End If
        Select Case level
            Case 1
                portNode = tv.SelectedNode
            Case 2
                portNode = tv.SelectedNode.Parent
            Case 3
                portNode = tv.SelectedNode.Parent.Parent
        End Select


        ''checking if the vTTY port Opened or closed
        If portNode.Nodes(0).Nodes(0).Text.IndexOf("Opened") >= 0 Then
            ' The first child of the port's first child carries a status text, and a port whose
            ' status contains "Opened" is refused and left untouched.
            MessageBox.Show(Me, portNode.Text & My.Resources.String20, _
                            My.Resources.String21, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The port node's tag and its first child's tag together form "portTag [typeTag]". That
        ' string is both the REMOVE argument and the registry key name, so both must keep this
        ' exact format.
        Dim typeTag As String = portNode.Tag
        Dim portTag As String = portNode.Nodes(0).Tag

        ' For example, portTag "P1" and typeTag "T1" give the key "P1 [T1]" and the request
        ' "REMOVE P1 [T1]!".
        Dim keyName As String = portTag & " [" & typeTag & "]"

        Dim sReq As String = "REMOVE " & portTag & " [" & typeTag & "]!"

        Dim dgResult As DialogResult = MessageBox.Show(My.Resources.String22 & portNode.Text & My.Resources.String23, _
                            Me.Text, _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Information)
        If dgResult = Windows.Forms.DialogResult.Yes Then
            ' The state timer is held while the pipe request runs. The Start at the end runs on
            ' every path past this point, including a "No" answer and a failed removal.
            tmrState.Stop()
            Dim res As String = SendCommand(sReq)
            ' Only the exact reply "OK!" counts as success. Anything else, including "ERROR2!"
            ' when the pipe can't be opened, leaves both the node and the registry key in place.
            If res = "OK!" Then
                portNode.Remove()
                RemoveRegMainKey(keyName)
                WriteLog("Remove " & keyName & " successfully.")
            Else
                WriteLog("Remove " & keyName & " error occcurs. Please try it again.")
                MessageBox.Show(My.Resources.String24 & keyName & My.Resources.String25, _
                                Me.Text, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        tmrState.Start()
    End Sub

    ''' <summary>
    ''' Tries to remove every port under rNode after one confirmation, skipping opened ports and
    ''' reporting each failure separately.
    ''' </summary>
    Private Sub tbtnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnDeleteAll.Click, cmDelAll.Click
        Dim dgResult As DialogResult


        dgResult = MessageBox.Show(Me, My.Resources.String26, _
                        Me.Text, _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Information)

        If dgResult <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim typeTag, portTag, keyName, sReq, requestResult As String
        Dim i, len As Int16
        Dim tempNode As TreeNode

        ' The count is taken once, before the loop, because successful removals shrink rNode.Nodes
        ' while the loop runs.
        len = rNode.Nodes.Count

        typeTag = ""
        portTag = ""
        keyName = ""
        sReq = ""

        ' pos is the index of the next node to examine. It moves forward only when a node is kept,
        ' because removing a node shifts the later ones down. Example: with three ports where the
        ' first is opened, pos goes 0→1, the second is removed at index 1, and the third then sits
        ' at index 1.
        Dim pos As Int16 = 0
        For i = 0 To len - 1

            tempNode = rNode.Nodes(pos)

            If tempNode.Nodes(0).Nodes(0).Text.IndexOf("Opened") >= 0 Then
                MessageBox.Show(Me, tempNode.Text & My.Resources.String27, _
                            My.Resources.String28, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                pos = pos + 1
                Continue For
            End If

            typeTag = tempNode.Tag
            portTag = tempNode.Nodes(0).Tag
            keyName = portTag & " [" & typeTag & "]"
            sReq = "REMOVE " & portTag & " [" & typeTag & "]!"
            requestResult = SendCommand(sReq)
            If requestResult = "OK!" Then
                rNode.Nodes.Remove(tempNode)
                RemoveRegMainKey(keyName)
                WriteLog("Remove " & keyName & " successfully.")
            Else
                pos = pos + 1
                WriteLog("Remove " & keyName & " error occcurs. Please try it again.")
                MessageBox.Show(Me, My.Resources.String24 & keyName & My.Resources.String25, _
                            Me.Text, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Next

        ' The timer is stopped only when no ports remain. Unlike the single delete, it keeps
        ' running during these requests.
        If rNode.Nodes.Count = 0 Then
            tmrState.Stop()
        End If

    End Sub

    Private Sub tbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnHelp.Click
        MessageBox.Show(Me, "Please go to PriteVo's homepage(www.pritevo.example) to get its help documents!", _
                        Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' End stops the process at once, without the form's normal closing events.
    ''' </summary>
    Private Sub tbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnExit.Click
        End
    End Sub

    ''' <summary>
    ''' Edit and Delete are enabled only for nodes below the root. With no selection, both keep
    ''' whatever state they had last time.
    ''' </summary>
    Private Sub cMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cMenu.Opening
        If tv.SelectedNode IsNot Nothing Then
            If tv.SelectedNode.Level > 0 Then
                cmEdit.Enabled = True
                cmDelete.Enabled = True
            Else
                cmEdit.Enabled = False
                cmDelete.Enabled = False
            End If
        End If
    End Sub

    Private Sub cmExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmExpand.Click
        If rNode.Nodes.Count > 0 Then
            tv.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' Collapses only the port nodes themselves, so rNode stays expanded and the ports remain
    ''' visible.
    ''' </summary>
    Private Sub cmCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmCollapse.Click
        Dim i As Integer
        For i = 0 To rNode.Nodes.Count - 1
            rNode.Nodes(i).Collapse()
        Next

    End Sub

#End Region

#Region "Custom Functions"
    ''' <summary>
    ''' Each byte of the UTF-16 form of str is XORed with the same key, so both bytes of every
    ''' character change. Calling it again with the same key restores the original text, because XOR
    ''' undoes itself.
    ''' </summary>
    Private Function xorCipher(ByVal str As String, ByVal iKey As Byte) As String
        'XOR (Exclusive Or) Algorithm provides basic text encrypting and decrypting.
        Dim strBytes() As Byte = Encoding.Unicode.GetBytes(str)
        Dim i As Integer, nLen As Integer = strBytes.Length

        Dim cbResult(nLen - 1) As Byte
        For i = 0 To nLen - 1
            cbResult(i) = strBytes(i) Xor iKey
        Next i

        Return New String(Encoding.Unicode.GetChars(cbResult))
    End Function

    ''' <summary>
    ''' send request, and receive it's response
    ''' </summary>
    ''' <param name="sCommand">COMMAND or REQUEST to be sent to service</param>
    ''' <returns>response get from service</returns>
    Private Function SendCommand(ByVal sCommand As String) As String
        Dim requestResult As String = ""
        ' The command goes out as ASCII, so characters outside that range do not reach the service
        ' as typed.
        Dim cBytesToSend() As Byte = System.Text.Encoding.ASCII.GetBytes(sCommand)

        Dim szPipeName As String = "\\.\pipe\SEC_PIPE"
        Dim pipeHandle As Long
        Dim cBytesToRead(511) As Byte

        pipeHandle = 0
        Dim myPs As SECURITY_ATTRIBUTES

        ' Connects to the local pipe. A result of -1 means the pipe could not be opened.
        pipeHandle = CreateFile(szPipeName, _
            &H10000000, _
            2, _
            myPs, 3, _
            0, 0)

        If pipeHandle <> -1 Then
            ' ownsHandle is False, so closing the FileStream leaves the raw handle open.
            ' CloseHandle below is what releases it.
            Dim phiSafeHandle As New Microsoft.Win32.SafeHandles.SafeFileHandle(New IntPtr(pipeHandle), False)
            Dim pipeStream As New FileStream(phiSafeHandle, FileAccess.ReadWrite)
            'write to the pipe. 
            pipeStream.Write(cBytesToSend, 0, cBytesToSend.Length)
            'Read from the pipe. 
            pipeStream.Read(cBytesToRead, 0, cBytesToRead.Length)
            'Get the actual length 
            Dim t As Int16 = 0
            ' A single read fills at most 512 bytes, and the reply is taken to end at the first
            ' zero byte. Example: "OK!" followed by zeros gives t = 3.
            For iCount As Int16 = 0 To cBytesToRead.Length - 1
                If cBytesToRead(iCount) = 0 Then
                    Exit For
                End If
                t = t + 1
            Next iCount

            ' With t = 3 the array shrinks to three bytes and decodes to "OK!". A reply starting
            ' with a zero byte gives t = 0, an empty array and an empty string.
            ReDim Preserve cBytesToRead(t - 1)
            requestResult = System.Text.Encoding.ASCII.GetString(cBytesToRead).Trim()
            'Close the FileStream 
            pipeStream.Close()
            CloseHandle(pipeHandle)
        Else
            ' A fixed marker for "pipe not opened". Callers only compare the reply with "OK!", so
            ' this counts as a failure.
            requestResult = "ERROR2!"
        End If
        Return requestResult
    End Function

    ''' <summary>
    ''' Writes one port's settings as values of Config\mainKey. CreateSubKey opens the key if it
    ''' already exists, so existing values are overwritten.
    ''' </summary>
    Private Sub SetReg(ByVal mainKey As String, ByVal connectionType As String, ByVal netSettings As String, _
                       ByVal portsettings As String, ByVal protocolSettings As String, ByVal proxySettings As String, _
                       ByVal securitySettings As String, ByVal signLines As String, ByVal macAdrs_s As String)

        Dim rKey1 As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim rKey2 As RegistryKey = rKey1.CreateSubKey("ELTIMA Software\SEC\Config\" & mainKey)
        rKey2.SetValue("ConnectionType", connectionType, RegistryValueKind.String)
        If connectionType.ToLower() = "client" Then
            ' For client ports, NetSettings and MacName_s are stored as multi-strings, one entry
            ' per CRLF-separated line. GetRegVal joins them back the same way.
            rKey2.SetValue("NetSettings", Split(netSettings, vbCrLf), RegistryValueKind.MultiString)
            rKey2.SetValue("MacName_s", Split(macAdrs_s, vbCrLf), RegistryValueKind.MultiString)
        Else
            rKey2.SetValue("NetSettings", netSettings, RegistryValueKind.String)
            rKey2.SetValue("MacName_s", macAdrs_s, RegistryValueKind.String)
        End If

        rKey2.SetValue("PortSettings", portsettings, RegistryValueKind.String)
        ' The value name "ProtocolSetttings" must stay spelled exactly as GetRegVal reads it, or
        ' the setting is lost on reload.
        rKey2.SetValue("ProtocolSetttings", protocolSettings, RegistryValueKind.String)
        rKey2.SetValue("ProxySettings", proxySettings, RegistryValueKind.String)
        rKey2.SetValue("SecuritySettings", securitySettings, RegistryValueKind.String)
        rKey2.SetValue("SignLines", signLines, RegistryValueKind.String)

        rKey2.Close()
        rKey1.Close()
    End Sub

    ''' <summary>
    ''' Deletes one port's key under Config, doing nothing when no subkey matches.
    ''' </summary>
    Private Sub RemoveRegMainKey(ByVal keyName As String)
        Dim found As Boolean
        Dim rKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim RegSubKeys As String()

        Dim rKey_child As RegistryKey = rKey.OpenSubKey("ELTIMA Software\SEC\Config", True)
        RegSubKeys = rKey_child.GetSubKeyNames
        found = False
        Dim i As Int16
        For i = 0 To RegSubKeys.Length - 1
            ' The names are compared case-insensitively, so "p1 [t1]" matches a stored "P1 [T1]".
            If RegSubKeys(i).ToLower = keyName.ToLower Then
                found = True
                Exit For
            Else
                found = False
            End If
        Next i
        If found Then
            rKey_child.DeleteSubKey(keyName)
        End If
        rKey_child.Close()
        rKey.Close()

    End Sub

    ''' <summary>
    ''' Returns the names of all port keys, or Nothing when the Config key does not exist yet. In
    ''' that case the key is created, so the next call returns an empty array instead.
    ''' </summary>
    Private Function GetRegSubKeys() As String()
        Dim rKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ELTIMA Software\SEC\Config", False)
        Dim RegSubKeys As String()

        If rKey IsNot Nothing Then
            RegSubKeys = rKey.GetSubKeyNames()
            rKey.Close()
        Else
            RegSubKeys = Nothing
            rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            rKey.CreateSubKey("ELTIMA Software\SEC\Config").Close()
            rKey.Close()
        End If
        Return RegSubKeys
    End Function

    ''' <summary>
    ''' Reads one port's key back into a vCom. If the key is missing, the returned vCom has none of
    ''' its fields assigned here.
    ''' </summary>
    Private Function GetRegVal(ByVal sKey As String) As vCom
        Dim retvCom As vCom


        Dim rKey As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\ELTIMA Software\SEC\Config\" & sKey, False)
        If rKey IsNot Nothing Then
            retvCom.connType = rKey.GetValue("ConnectionType")
            If retvCom.connType.ToLower() = "client" Then
                Dim temparr As String()
                Dim str As String
                Dim i, k As Int16

                ' For client ports, NetSettings is a multi-string. Non-empty entries are joined
                ' with CRLF, and Trim drops the trailing CRLF: {"a", "", "b"} becomes "a" CRLF
                ' "b".
                temparr = rKey.GetValue("NetSettings")
                str = ""
                For i = 0 To temparr.Length - 1
                    If temparr(i).Length > 0 Then
                        str = str & temparr(i) & vbCrLf
                    End If
                Next
                retvCom.netSettings = str.Trim()

                ' MacName_s may be absent or empty, and both cases give an empty string.
                temparr = rKey.GetValue("MacName_s")
                str = ""
                If temparr Is Nothing Then
                    retvCom.macAdrs_s = str.Trim()
                Else
                    If temparr.Length > 0 Then

                        For k = 0 To temparr.Length - 1
                            If temparr(k).Length > 0 Then
                                str = str & temparr(k) & vbCrLf
                            End If
                        Next
                        retvCom.macAdrs_s = str.Trim()
                    Else
                        retvCom.macAdrs_s = str.Trim()
                    End If
                End If
            Else
                ' For non-client ports, NetSettings is read as a plain string and macAdrs_s is not
                ' assigned.
                retvCom.netSettings = rKey.GetValue("NetSettings")
            End If

            retvCom.portSettings = rKey.GetValue("PortSettings")
            retvCom.protocolSettings = rKey.GetValue("ProtocolSetttings")
            retvCom.proxySettings = rKey.GetValue("ProxySettings")
            retvCom.securitySettings = rKey.GetValue("SecuritySettings")
            retvCom.signLines = rKey.GetValue("SignLines")
            rKey.Close()

        End If

        Return retvCom

    End Function

    ''' <summary>
    ''' Expands a vCom's colon-separated strings into a clsServerCom. Each field is set only when
    ''' its position exists, and ConnectionType is always "Server" whatever cPort.connType holds.
    ''' </summary>
    Private Function GetServerCOM(ByVal cPort As vCom) As clsServerCom
        Dim MyRecord As New clsServerCom
        Dim ptrList() As String


        MyRecord.ConnectionType = "Server"

        Dim netSettings As String = cPort.netSettings
        Dim portSettings As String = cPort.portSettings
        Dim protocolSettings As String = cPort.protocolSettings
        Dim securitySettings As String = cPort.securitySettings
        Dim signLines As String = cPort.signLines

        ''NetSettings:RemoteHost:TCPPort:DisableNagle:KeepAlive:Interval1:Interval2:NoActivityInterval
        ptrList = Split(netSettings, ":")
        ' At least host and port must be present, or no network field is set. Note that
        ' isDisableNagle becomes 0 when its field is "1" and 1 for any other value.
        If ptrList.Length > 1 Then
            MyRecord.RemoteHost = ptrList(0)
            MyRecord.TcpPort = ptrList(1)
            If ptrList.Length > 2 Then
                MyRecord.isDisableNagle = IIf(ptrList(2) = "1", 0, 1)
            End If
            If ptrList.Length > 3 Then
                MyRecord.isKeepAlive = IIf(ptrList(3) = "1", True, False)
            End If
            If ptrList.Length > 4 Then
                MyRecord.KaInterval = ptrList(4)
            End If
            If ptrList.Length > 5 Then
                MyRecord.KaReInterval = ptrList(5)
            End If
            If ptrList.Length > 6 Then
                MyRecord.NoActivityInterval = ptrList(6)
            End If
        End If


        'PortSettings:'(ptrList(0)=real/virtual)'PortName:BaudRate, Parity, ByteSize, StopBits, FlowControl:BaudEmulation
        ptrList = Split(portSettings, ":")
        ' Example: "real:COM1:9600,N,8,1,P:1" gives a non-virtual port named COM1 at 9600 baud,
        ' "No parity", 8 data bits, 1 stop bit, "Hardware" flow control and baud emulation on.
        If ptrList.Length > 1 Then

            If ptrList(0).ToLower = "real" Then
                MyRecord.isVirtual = False
                If ptrList.Length > 1 Then MyRecord.Name = ptrList(1)
                If ptrList.Length > 2 Then
                    Dim arrBaud() As String = Split(ptrList(2), ",")
                    If arrBaud.Length > 0 Then
                        MyRecord.BaudRate = arrBaud(0)
                        If arrBaud.Length > 1 Then
                            ' An unknown parity letter leaves Parity unset, whereas flow control
                            ' falls back to "None" when its letter is missing or unknown.
                            Select Case arrBaud(1)
                                Case "N" : MyRecord.Parity = "No parity"
                                Case "O" : MyRecord.Parity = "Odd"
                                Case "E" : MyRecord.Parity = "Even"
                                Case "M" : MyRecord.Parity = "Mark"
                                Case "S" : MyRecord.Parity = "Space"
                            End Select
                        End If
                        If arrBaud.Length > 2 Then MyRecord.DataBits = arrBaud(2)
                        If arrBaud.Length > 3 Then MyRecord.StopBits = arrBaud(3)
                        If arrBaud.Length > 4 Then
                            Select Case arrBaud(4)
                                Case "X" : MyRecord.FlowControl = "Xon/Xoff"
                                Case "P" : MyRecord.FlowControl = "Hardware"
                                Case Else : MyRecord.FlowControl = "None"
                            End Select
                        Else
                            MyRecord.FlowControl = "None"
                        End If
                    End If
                End If
                If ptrList.Length > 3 Then MyRecord.isBaudEmulation = IIf(ptrList(3) = "0", False, True)
            ElseIf ptrList(0).ToLower = "virtual" Then
                MyRecord.isVirtual = True
                If ptrList.Length > 1 Then MyRecord.Name = ptrList(1)
                If ptrList.Length > 2 Then MyRecord.isBaudEmulation = IIf(ptrList(2) = "0", False, True)
            End If
        End If

        ''ProtocolSettings:Protocol:IsOpen:MaxConnections:PortInRightIndex:PortOutRightIndex:TelnetNotify:TelnetPingInterval:
        ''DSR:Interval2:CTS:Interval2:CD:Interval2

        ptrList = Split(protocolSettings, ":")
        ' Needs at least a protocol and an open flag. The protocol name is kept as written but
        ' compared case-insensitively below.
        If ptrList.Length > 1 Then
            MyRecord.Protocol = ptrList(0)

            If ptrList.Length > 1 Then MyRecord.isOpen = IIf(ptrList(1) = "1", True, False)

            If ptrList.Length > 2 Then MyRecord.MaxConnections = ptrList(2)

            ' Fields 3 and 4 depend on the protocol. For raw they are the read and write right
            ' indexes; for telnet they are the notify flag and ping interval, followed by the
            ' DSR2, CTS2 and CD2 values.
            If MyRecord.Protocol.ToLower = "raw" Then
                If ptrList.Length > 3 Then MyRecord.PortReadRightIndex = ptrList(3)

                If ptrList.Length > 4 Then MyRecord.PortWriteRightIndex = ptrList(4)
            ElseIf MyRecord.Protocol.ToLower = "telnet" Then
                If ptrList.Length > 3 Then MyRecord.TelnetNotify = IIf(ptrList(3) = "1", True, False)

                If ptrList.Length > 4 Then MyRecord.TelnetPingInterval = ptrList(4)

                If ptrList.Length > 5 Then MyRecord.DSR2 = ptrList(5)

                If ptrList.Length > 6 Then MyRecord.CTS2 = ptrList(6)

                If ptrList.Length > 7 Then MyRecord.CD2 = ptrList(7)

            End If

        End If


        'Securitysettings: Dll library(CRYPTO&AUTH):password
        If securitySettings.Length > 0 Then
            ptrList = Split(securitySettings, ":")

            ' The format is "crypt:auth^password"; a second field without "^" leaves the password
            ' empty.
            If ptrList.Length > 1 Then
                MyRecord.CryptDLL = ptrList(0)
                If ptrList(1).Length > 0 Then
                    ' Example: "c.dll:a.dll^pw" gives CryptDLL "c.dll", AuthDLL "a.dll" and
                    ' AuthPwd "pw".
                    MyRecord.AuthDLL = Split(ptrList(1), "^")(0)
                    If InStr(ptrList(1), "^") > 0 Then MyRecord.AuthPwd = Split(ptrList(1), "^")(1)
                Else
                    MyRecord.AuthPwd = ""
                    MyRecord.AuthDLL = ""
                End If
            End If
        Else
            MyRecord.CryptDLL = ""
        End If

        ptrList = Split(signLines, ":")
        ' All six sign-line values are taken only when at least six fields exist, for example
        ' "1:0:1:0:1:0". Shorter strings set none of them.
        If ptrList.Length > 5 Then
            MyRecord.DSR0 = ptrList(0)
            MyRecord.CTS0 = ptrList(1)
            MyRecord.CD0 = ptrList(2)

            MyRecord.DSR1 = ptrList(3)
            MyRecord.CTS1 = ptrList(4)
            MyRecord.CD1 = ptrList(5)

        End If

        Return MyRecord

    End Function

#End Region

End Class
