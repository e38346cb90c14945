Imports Microsoft.Win32
Imports R = VSP.My.Resources.Resources

''' <summary>
''' Start-up, serial gate and uninstall.
''' </summary>
Public Class StartupTests

    Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    <Fact>
    Public Sub FirstRunInstallsTheServiceAndRecordsTheInstallation()
        OnUi(Sub()
                 Install(firstRun:=True)
                 Dim main As VSP.frmMain = Open()
                 Assert.True(IO.File.Exists(PipePath))
                 Assert.EndsWith("reboot_sec.bat", CStr(Registry.LocalMachine.OpenSubKey(RunKey).GetValue("wizvsp")))
                 Dim product As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\PriteVo")
                 Assert.Equal(String.Concat("vspdxp_install.exe".Select(Function(c) ChrW(&HFF00 Or (AscW(c) Xor &HFF)))), product.GetValue("Installation"))
                 Assert.Equal("******-******-******-******-******-********-********-********", product.GetValue("SerialNumber"))
                 Assert.Contains("WIZ VSP is running.", main.rtbLog.Text)
                 Assert.Equal("SYRATIX VSP (ET62/60, WF62/60)  Ver 1.0.0", main.Text)
                 Assert.Equal(255, main.cboCom.Items.Count)
                 Assert.Equal("COM1 [Client]", main.txtCreate.Text)
                 Assert.Equal({"Serial to Ethernet Server"}, Texts(main.tv.Nodes))
             End Sub)
    End Sub

    <Fact>
    Public Sub WindowOpensWithTheListsThatTheCodeSelectsFrom()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Assert.Equal({"9600", "8", "None", "No parity", "1", "All", "All", "None"}, {main.cboBaud.Text, main.cboDataBit.Text, main.cboFlow.Text, main.cboParity.Text, main.cboStopBit.Text, main.cboRead.Text, main.cboWrite.Text, main.cboProxyType.Text})
                 Assert.Equal({6, 3, 0, 0, 0}, {main.cboBaud2.Items.IndexOf("9600"), main.cboDataBit2.Items.IndexOf("8"), main.cboFlow2.Items.IndexOf("None"), main.cboParity2.Items.IndexOf("No parity"), main.cboStopBit2.Items.IndexOf("1")})
                 Assert.Equal({"msec", "4", "2", "2"}, {main.lblConUnit.Text, main.cboUdpCon2.Items.Count.ToString(), main.cboDsr0.Items.Count.ToString(), main.cboCd22.Items.Count.ToString()})
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingServiceIsInstalledWhenTheUserAgrees()
        OnUi(Sub()
                 Install()
                 Dim main As VSP.frmMain = Open(DialogResult.Yes)
                 Assert.Equal({R.String33}, Messages)
                 Assert.True(IO.File.Exists(PipePath))
                 Assert.NotNull(Registry.LocalMachine.OpenSubKey(RunKey).GetValue("wizvsp"))
                 Assert.DoesNotContain("WIZ VSP is running.", main.rtbLog.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub SerialGateRefusesAWrongSerialAndKeepsTheWindowLocked()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Dim gate As VSP.frmSerialNumber = VSP.My.MyProject.Forms.frmSerialNumber
                 Assert.True(gate.Visible)
                 Assert.False(main.Enabled)
                 gate.txtSerialNumber.Text = "123456-123456-123456-123456-123456-12345678-12345678-12345678"
                 Answer(DialogResult.Retry)
                 Raise(gate, "btnConfirm_Click", gate.btnConfirm)
                 Assert.StartsWith("Incorrect serial number!", Messages.Single())
                 Assert.False(main.Enabled)
                 Assert.Equal("******-******-******-******-******-********-********-********", Registry.LocalMachine.OpenSubKey("SOFTWARE\PriteVo").GetValue("SerialNumber"))
             End Sub)
    End Sub

    <Fact>
    Public Sub UninstallRemovesTheStartEntryThenRunsTheUninstallerAndMsiexec()
        OnUi(Sub()
                 Install()
                 Dim run As RegistryKey = Registry.LocalMachine.OpenSubKey(RunKey, True)
                 run.SetValue("wizvsp", "reboot_sec.bat")
                 run.Close()
                 StartService()
                 Dim start As New ProcessStartInfo("mono", """" & IO.Path.Combine(Out, "Uninstall.exe") & """") With {.WorkingDirectory = IO.Path.GetTempPath(), .UseShellExecute = False, .RedirectStandardOutput = True}
                 start.EnvironmentVariables("PATH") = IO.Path.Combine(Out, "..", "stubs", "bin") & ":" & start.EnvironmentVariables("PATH")
                 Dim uninstall As Process = Process.Start(start)
                 Dim output As String = uninstall.StandardOutput.ReadToEnd()
                 uninstall.WaitForExit()
                 Assert.Contains("Please wait for a while, system is preparing to remove WIZ VSP.", output)
                 Assert.Contains("The SEC service is stopped.", output)
                 Assert.Contains("msiexec: removing product {2FF51825-CDC5-48F4-923F-3832D69B5D59}", output)
                 Assert.False(IO.File.Exists(PipePath))
                 Dim values As String = IO.Path.Combine(RegistryPath, "LocalMachine", "software", "microsoft", "windows", "currentversion", "run", "values.xml")
                 Assert.DoesNotContain("wizvsp", If(IO.File.Exists(values), IO.File.ReadAllText(values), ""))
             End Sub)
    End Sub

End Class
