Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Runs VSP as the program joins it, the default frmMain of My.Forms, on one user-interface
''' thread, over a registry and a pipe folder of the tests' own, with the SEC service stand-in
''' started where a test needs it. Message boxes are answered from the test and their texts kept.
''' </summary>
Public Module Harness

    Public ReadOnly Out As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "vsp-tests-" & Process.GetCurrentProcess().Id)
    Public ReadOnly RegistryPath As String = Path.Combine(Root, "registry")
    Public ReadOnly PipePath As String = Path.Combine(Root, "pipe", "SEC_PIPE")
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private fileToChoose As String
    Private WithEvents Answerer As New System.Windows.Forms.Timer With {.Interval = 50}

    Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", RegistryPath)
        Environment.SetEnvironmentVariable("VSP_PIPE_DIR", Path.GetDirectoryName(PipePath))
        Environment.SetEnvironmentVariable("ET60WF60_DEVICES", Path.Combine(Out, "devices.txt"))
        Dim ui As New Thread(Sub()
                                 For Each steps As Action In Work.GetConsumingEnumerable()
                                     steps()
                                 Next
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
    End Sub

    ''' <summary>
    ''' Runs a test's steps on the user-interface thread, then closes VSP's forms and stops the
    ''' service stand-in; a failure is thrown on in the test.
    ''' </summary>
    Public Sub OnUi(ByVal steps As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         steps()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     Answerer.Stop()
                     Answers.Clear()
                     VSP.My.MyProject.Forms.frmSerialNumber = Nothing
                     VSP.My.MyProject.Forms.frmMain = Nothing
                     StopService()
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The test's steps did not end.")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' The registry as the installer leaves it (see README.md), with the first run still to come
    ''' or done, and no connections.
    ''' </summary>
    Public Sub Install(Optional ByVal firstRun As Boolean = False)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\PriteVo", False)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ELTIMA Software", False)
        Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").DeleteValue("wizvsp", False)
        Registry.LocalMachine.CreateSubKey("SOFTWARE\ELTIMA Software\SEC\Config").Close()
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\PriteVo")
        key.SetValue("Installation", "vspdxp_install.exe")
        key.SetValue("SerialNumber", If(firstRun, "", "******-******-******-******-******-********-********-********"))
        key.Close()
    End Sub

    ''' <summary>
    ''' A stored connection, in the values that VSP keeps under its registry key.
    ''' </summary>
    Public Sub Store(ByVal name As String, ByVal type As String, ByVal net As Object, ByVal port As String, ByVal protocol As String, ByVal security As String, Optional ByVal signLines As String = "0:0:0:1:1:1")
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\ELTIMA Software\SEC\Config\" & name)
        key.SetValue("ConnectionType", type)
        key.SetValue("NetSettings", net)
        key.SetValue("PortSettings", port)
        key.SetValue("ProtocolSetttings", protocol)
        key.SetValue("ProxySettings", "NONE::0:0::1:")
        key.SetValue("SecuritySettings", security)
        key.SetValue("SignLines", signLines)
        key.Close()
    End Sub

    ''' <summary>
    ''' A stored server, client and UDP connection.
    ''' </summary>
    Public Sub StoreSamples()
        Store("COM5 [Server]", "SERVER", ":6000:0:1:7000:1000:30000", "Real:COM5:19200,E,7,2,P:1", "TELNET:1:1:1:0:0:1:0", "crypt.dll:")
        Store("COM6 [Client]", "CLIENT", {"127.0.0.14:5000:1:0:7000:1000:0", "127.0.0.15:5001:1:0:7000:1000:0"}, "Virtual:COM6:0", "RAW:1:10:2:2", "NONE")
        Store("COM7 [UDP]", "UDP", "127.0.0.16:8094:9000", "Virtual:COM7:1", "RAW:100:1:2", "NONE")
    End Sub

    Public Function Stored(ByVal name As String) As RegistryKey
        Return Registry.LocalMachine.OpenSubKey("SOFTWARE\ELTIMA Software\SEC\Config\" & name)
    End Function

    Public Sub StartService()
        Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Out, "SecPipeService.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        WaitFor(Function() File.Exists(PipePath))
    End Sub

    Public Sub StopService()
        If File.Exists(PipePath & ".pid") Then
            Try
                Process.GetProcessById(CInt(File.ReadAllText(PipePath & ".pid"))).Kill()
            Catch ex As ArgumentException
            End Try
        End If
        File.Delete(PipePath)
        File.Delete(PipePath & ".pid")
    End Sub

    ''' <summary>
    ''' Starts VSP's window as the program does, answering its message boxes with answers.
    ''' </summary>
    Public Function Open(ByVal ParamArray answers As DialogResult()) As VSP.frmMain
        Messages.Clear()
        Answer(answers)
        Answerer.Start()
        Dim main As VSP.frmMain = VSP.My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' VSP started after its first run, with the service running and, where asked, the stored
    ''' samples.
    ''' </summary>
    Public Function Started(Optional ByVal withSamples As Boolean = False) As VSP.frmMain
        Install()
        If withSamples Then StoreSamples()
        StartService()
        Return Open()
    End Function

    ''' <summary>
    ''' The answers to the next message boxes, in order; one left without an answer gets OK.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray results As DialogResult())
        For Each result As DialogResult In results
            Answers.Enqueue(result)
        Next
    End Sub

    ''' <summary>
    ''' The file that the next save or open dialog chooses.
    ''' </summary>
    Public Sub ChooseFile(ByVal fileName As String)
        fileToChoose = fileName
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(form, form.GetType(), "msgbox_text")))
                form.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf form.GetType().Name = "DialogForm" AndAlso fileToChoose IsNot Nothing Then
                Dim dialog As Object = Field(form, form.GetType(), "owner")
                CType(Field(dialog, GetType(FileDialog), "fileNameComboBox"), ComboBox).Text = fileToChoose
                fileToChoose = Nothing
                CType(Field(dialog, GetType(FileDialog), "openSaveButton"), Button).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Whether a control or tool item is enabled itself, while the serial gate disables the window
    ''' that holds it.
    ''' </summary>
    Public Function OwnEnabled(ByVal item As Object) As Boolean
        If TypeOf item Is ToolStripItem Then Return CBool(Field(item, GetType(ToolStripItem), "enabled"))
        Return CBool(Field(item, GetType(Control), "is_enabled"))
    End Function

    Private Function Field(ByVal owner As Object, ByVal type As Type, ByVal name As String) As Object
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    ''' <summary>
    ''' Raises one of the form's event handlers, as its control would.
    ''' </summary>
    Public Sub Raise(ByVal form As Object, ByVal handler As String, ByVal sender As Object, Optional ByVal e As EventArgs = Nothing)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {sender, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' Adds a typed address to the create tab's list, as its Add button does.
    ''' </summary>
    Public Sub AddTyped(ByVal main As VSP.frmMain, ByVal address As String, ByVal port As String)
        main.createIpRadioManual.Checked = True
        main.txtRemoteIP.Text = address
        main.txtRemotePort.Text = port
        Raise(main, "btnAdd_Click", main.btnAdd)
    End Sub

    ''' <summary>
    ''' Creates a client connection for a COM port to the addresses, as the Create button does,
    ''' and gives back the last connection of the tree.
    ''' </summary>
    Public Function Create(ByVal main As VSP.frmMain, ByVal port As String, ByVal ParamArray addresses As String()) As TreeNode
        For Each address As String In addresses
            AddTyped(main, address, "5000")
        Next
        main.cboCom.SelectedItem = port
        Raise(main, "btnCreate_Click", main.btnCreate)
        Return main.tv.Nodes(0).Nodes.Cast(Of TreeNode)().LastOrDefault()
    End Function

    Public Function Node(ByVal main As VSP.frmMain, ByVal name As String) As TreeNode
        Return main.tv.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) String.Equals(n.Text, name, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function Texts(ByVal nodes As TreeNodeCollection) As String()
        Return nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray()
    End Function

    Public Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(row) String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text))).ToArray()
    End Function

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(20)
        Do Until condition()
            If Now > limit Then Throw New TimeoutException("A condition was not met in time.")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

End Module
