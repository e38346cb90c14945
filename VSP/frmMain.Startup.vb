' Startup logic for the main form. On load it checks a vendor registry key. On a first run it
' installs the driver, runs the registration and rename tools in order, and adds a logon Run
' entry. It then probes a named pipe to see whether the serial service is running and offers a
' reinstall if not. Next it sets UI defaults, lists the system COM ports and rebuilds the tree
' from the virtual ports stored as registry subkeys. The public helpers at the end let other code
' fill and select the IP combo of whichever tab isCreate points at.
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "SYRATIX Code"

    'get list of COM ports
    Private Sub ListComs()
        ' With no serial ports this becomes ReDim (-1), which leaves an empty array rather than
        ' Nothing.
        ReDim comsInSys(My.Computer.Ports.SerialPortNames.Count - 1)


        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            comsInSys(i) = My.Computer.Ports.SerialPortNames(i)
        Next
    End Sub

    ''' <summary>
    ''' Case-insensitive linear search that returns False for an empty array; for example, "com3"
    ''' matches "COM3".
    ''' </summary>
    Private Function isComIn(ByVal sCom As String, ByVal comArray As String()) As Boolean
        For i As Integer = 0 To comArray.Length - 1
            If sCom.ToLower = comArray(i).ToLower Then Return True
        Next

        Return False
    End Function

    'Check if comm port exists in VSP list
    Private Function isComExist(ByVal sCom As String) As Boolean
        Dim keys As String() = GetRegSubKeys()

        For i As Integer = 0 To keys.Length - 1
            ' Both are upper-cased and the name must end at the space before the type, so "COM1"
            ' matches "COM1 [Client]" but not "COM10 [Client]".
            If keys(i).ToUpper.StartsWith(sCom.ToUpper & " ") Then Return True
        Next

        Return False
    End Function

#End Region

    ''' <summary>
    ''' Without install.bat the app shows an error and terminates with End. Otherwise it blocks the
    ''' UI thread until the batch file exits.
    ''' </summary>
    Private Sub InstallVspDriver()
        Dim filepath As String

        filepath = Application.StartupPath & "\install.bat"
        If System.IO.File.Exists(filepath) = True Then
        Else
            MessageBox.Show(My.Resources.String3, My.Resources.String4, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        Dim Process1 As New Process
        Process1.StartInfo.FileName = Application.StartupPath & "\install.bat"
        Process1.Start()

        Process1.WaitForExit()

        Do

        Loop Until Process1.HasExited
        Process1.Close()
    End Sub

    ''' <summary>
    ''' Unlike InstallVspDriver, a missing executable is skipped silently. The tool runs hidden with
    ''' fixed registration arguments, and the call blocks until it exits.
    ''' </summary>
    Private Sub RegSec()
        Dim filepath As String

        filepath = Application.StartupPath & "\sec_service.exe"
        If System.IO.File.Exists(filepath) = True Then
        Else
            Return
        End If

        Dim Process1 As New Process
        Process1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Process1.StartInfo.FileName = filepath
        Process1.StartInfo.Arguments = "REG PRITEVO LICENSE-KEY-PLACEHOLDER"
        Process1.Start()

        Process1.WaitForExit()
        Do
        Loop Until Process1.HasExited
        Process1.Close()
    End Sub

    ''' <summary>
    ''' Follows the same missing-file and blocking rules as RegSec, passing /c plus a display name
    ''' to the installer.
    ''' </summary>
    Private Sub VspRename()
        Dim filepath As String

        filepath = Application.StartupPath & "\vspdxp_install.exe"
        If System.IO.File.Exists(filepath) = True Then
        Else
            Return
        End If

        Dim Process1 As New Process
        Process1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Process1.StartInfo.FileName = filepath
        Process1.StartInfo.Arguments = "/c 8394" & "PriteVo Virtual Serial Port"
        Process1.Start()

        Process1.WaitForExit()
        Do
        Loop Until Process1.HasExited
        Process1.Close()
    End Sub

    ''' <summary>
    ''' One Process object is reused: "enable" starts only after "disable" has exited, so the
    ''' service is stopped and started in that order.
    ''' </summary>
    Private Sub RestartSecService()
        Dim filepath As String

        filepath = Application.StartupPath & "\sec_service.exe"

        If System.IO.File.Exists(filepath) = True Then
        Else
            Return
        End If

        Dim Process1 As New Process
        Process1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Process1.StartInfo.FileName = filepath
        Process1.StartInfo.Arguments = "disable"
        Process1.Start()
        Process1.WaitForExit()
        Process1.StartInfo.Arguments = "enable"
        Process1.Start()
        Process1.WaitForExit()
        Process1.Close()
    End Sub
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Hide()
        Dim sec_pipe As Long
        Dim keynew As RegistryKey = Nothing

        Dim sKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\PriteVo", True)
        If sKey IsNot Nothing Then
            Dim installSoft As String = sKey.GetValue("Installation")
            Dim serialNum As String = sKey.GetValue("SerialNumber")
            ' The first-run branch needs Installation to equal the plain executable name and
            ' SerialNumber to be empty. Installation is then replaced with a ciphered value, so
            ' this branch won't match on later launches.
            If installSoft = "vspdxp_install.exe" And serialNum.Length = 0 Then
                sKey.SetValue("Installation", xorCipher("vspdxp_install.exe", 255))
                Me.Hide()
                InstallVspDriver()
                RegSec()
                VspRename()
                ' A Run entry under HKLM starts reboot_sec.bat at every user logon.
                keynew = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                keynew.SetValue("wizvsp", Application.StartupPath & "\reboot_sec.bat")
                keynew.Close()
                Me.Show()
            End If
            ' Any non-empty SerialNumber keeps the first-run branch above from matching on later
            ' launches.
            If serialNum.Length = 0 Then sKey.SetValue("SerialNumber", "******-******-******-******-******-********-********-********")
        Else
            MessageBox.Show(My.Resources.String3, My.Resources.String4, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If
        ' Reached only with a valid key, because the Else branch ends the app.
        sKey.Close()

        Dim fname As String = "\\.\pipe\SEC_PIPE"
        Dim sa As SECURITY_ATTRIBUTES
        ' Win32 CreateFile with GENERIC_ALL, FILE_SHARE_WRITE and OPEN_EXISTING opens the pipe
        ' only to test whether it exists; the handle is closed right after reading the error.
        sec_pipe = CreateFile(fname, &H10000000, 2, sa, 3, 0, 0)

        Dim err As Integer = GetLastError()

        CloseHandle(sec_pipe)
        ' Error 2 (ERROR_FILE_NOT_FOUND) means no pipe, so the service isn't running. Yes
        ' reinstalls and re-adds the Run entry; No shows a message and ends the app.
        If (err = 2) Then

            Select Case MessageBox.Show(My.Resources.String33, My.Resources.String4, MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                Case DialogResult.Yes
                    InstallVspDriver()
                    keynew = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                    keynew.SetValue("wizvsp", Application.StartupPath & "\reboot_sec.bat")
                    keynew.Close()
                Case Else
                    MessageBox.Show(My.Resources.String5, My.Resources.String4, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
            End Select
        Else
            WriteLog("WIZ VSP is running.")
        End If

        ' The title shows Major.Minor.MinorRevision from the assembly version.
        Me.Text = "SYRATIX VSP (ET62/60, WF62/60)  Ver " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.MinorRevision

        Me.Show()

        ' comsInSys must be filled before the port lists are used.
        ListComs()

        rNode = tv.Nodes.Add("Serial to Ethernet Server")

        rbClient.Checked = True

        ' Adds 255 entries COM1 through COM255 to each combo, so index 0 is COM1.
        For ii As Integer = 1 To 255
            cboCom.Items.Add("COM" & ii.ToString)
            cboCom2.Items.Add("COM" & ii.ToString)
        Next
        cboCom.SelectedIndex = 0
        btnDelOne.Enabled = False

        ' create tab
        rbRaw.Checked = True
        chkConn.Checked = True
        cboUdpCon.SelectedIndex = 1
        chkNotify.Checked = True
        chkAllow.Checked = True

        waitForm.StartPosition = FormStartPosition.CenterParent
        btnAdd.Enabled = False
        btnAdd2.Enabled = False

        ComboIp.Enabled = False
        ComboEditIp.Enabled = False

        createIpRadioAuto.Checked = True
        createIpRadioManual.Checked = False
        editIpRadioAuto.Checked = True
        editIpRadioManual.Checked = False

        txtRemoteIP.Enabled = False
        txtRemoteIp2.Enabled = False

        ' set default common property
        cboRead.SelectedIndex = 2
        cboWrite.SelectedIndex = 2
        cboBaud.SelectedIndex = 6
        cboDataBit.SelectedIndex = 3
        cboFlow.SelectedIndex = 0
        cboParity.SelectedIndex = 0
        cboStopBit.SelectedIndex = 0
        cboProxyType.SelectedIndex = 0
        'check registry
        Dim keys As String() = GetRegSubKeys()

        ' Each subkey becomes a vCom that remembers its own key name in regMainKey, so later edits
        ' can locate it.
        For i As Integer = 0 To keys.Length - 1
            ' After the loop, loadedCom holds the last port read.
            Dim c As vCom = GetRegVal(keys(i))
            loadedCom = c
            c.regMainKey = keys(i)
            AddTvNode(rNode, c)

        Next

        ' The state timer starts only when at least one stored port was loaded.
        If rNode.Nodes.Count > 0 Then
            tmrState.Start()

            rNode.Expand()
        End If
        chkEnEnc.Enabled = False
        chkReqPwd.Enabled = False
        txtReqPwd.Enabled = False
        chkEnEnc2.Enabled = False
        chkReqPwd2.Enabled = False
        txtReqPwd2.Enabled = False

        ' The first checked model box in this order picks the default remote port; for example,
        ' WF62 checked gives 5074. With none checked the text stays as it is. The local port then
        ' copies it.
        If (CheckBoxWF62.Checked) Then
            txtRemotePort.Text = "5074"
        ElseIf (CheckBoxWF60.Checked) Then
            txtRemotePort.Text = "2000"
        ElseIf (CheckBoxET60.Checked) Then
            txtRemotePort.Text = "5000"
        ElseIf (CheckBoxET62.Checked) Then
            txtRemotePort.Text = "5000"
        ElseIf (CheckBoxWWA.Checked) Then
            txtRemotePort.Text = "8094"
        End If

        txtLocalPort.Text = txtRemotePort.Text
        tv.SelectedNode = rNode 'set default selected node
        ' Reopens the vendor key read-only. If the stored serial fails verification, the serial
        ' number form opens owned by this form.
        If Not serialNumber.verify(Registry.LocalMachine.OpenSubKey("SOFTWARE\PriteVo").GetValue("SerialNumber")) Then frmSerialNumber.Show(Me)
    End Sub

    ''' <summary>
    ''' isCreate picks the combo on the create tab or the edit tab.
    ''' </summary>
    Public Sub clearCombo()
        If (isCreate) Then
            ComboIp.Items.Clear()
        Else
            ComboEditIp.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Each call appends one entry and overwrites the matching port box, so after several calls the
    ''' port from the last entry is shown.
    ''' </summary>
    Public Sub changeCombo(ByVal text As String, portNumber As UShort, typeInfo As Byte)
        If (isCreate) Then
            ComboIp.Items.Add(text)
            txtRemotePort.Text = portNumber.ToString
            Me.Refresh()
        Else
            ComboEditIp.Items.Add(text)
            txtRemotePort2.Text = portNumber.ToString
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 needs at least one item already added through changeCombo.
    ''' </summary>
    Public Sub selectComboIndex(ByVal isCreateTab As Boolean)
        If (isCreateTab) Then
            ComboIp.SelectedIndex = 0
        Else
            ComboEditIp.SelectedIndex = 0
        End If

    End Sub


    ''' <summary>
    ''' Closes the shared wait form that was centred on this form at load.
    ''' </summary>
    Public Sub closeWaitForm()
        waitForm.Close()
    End Sub
End Class
