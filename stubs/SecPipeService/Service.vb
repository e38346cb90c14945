Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>
''' Stand-in for the SEC service that VSP drives through the named pipe SEC_PIPE. It creates no
''' serial ports and moves no data. It serves the pipe as a pseudo-terminal, linked as SEC_PIPE in
''' the folder that VSP_PIPE_DIR names (default /tmp/vsp-pipe), and answers each command, read up
''' to its final "!", from its table of connections: the ones stored under the registry key that
''' VSP keeps them in, then the ones added, changed and removed through the pipe.
''' </summary>
Module Service

    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios As IntPtr) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal termios As IntPtr)
    Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal actions As Integer, ByVal termios As IntPtr) As Integer
    Private Declare Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100

    ''' <summary>
    ''' Connection name (for example "COM3 [Client]") to its type and its net settings, the rows of
    ''' a client joined by "|".
    ''' </summary>
    Private ReadOnly connections As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

    Sub Main()
        Dim config As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\ELTIMA Software\SEC\Config")
        If config IsNot Nothing Then
            For Each name As String In config.GetSubKeyNames()
                Dim key As RegistryKey = config.OpenSubKey(name)
                Dim net As Object = key.GetValue("NetSettings", "")
                connections(name) = {CStr(key.GetValue("ConnectionType", "")), If(TypeOf net Is String(), String.Join("|", CType(net, String())), CStr(net))}
            Next
        End If

        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        grantpt(master)
        unlockpt(master)
        Dim terminal As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Holding the terminal open keeps the pipe served between one client and the next.
        open(terminal, O_RDWR Or O_NOCTTY)
        Dim settings As IntPtr = Marshal.AllocHGlobal(256)
        tcgetattr(master, settings)
        cfmakeraw(settings)
        tcsetattr(master, 0, settings)

        Dim folder As String = If(Environment.GetEnvironmentVariable("VSP_PIPE_DIR"), "/tmp/vsp-pipe")
        Directory.CreateDirectory(folder)
        Dim pipe As String = Path.Combine(folder, "SEC_PIPE")
        File.Delete(pipe)
        symlink(terminal, pipe)
        File.WriteAllText(pipe & ".pid", Process.GetCurrentProcess().Id.ToString())

        Dim buffer(4095) As Byte
        Dim command As String = ""
        Do
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If count <= 0 Then Continue Do
            command &= Text.Encoding.ASCII.GetString(buffer, 0, count)
            If command.EndsWith("!") Then
                Dim reply As Byte() = Text.Encoding.ASCII.GetBytes(Answer(command.Substring(0, command.Length - 1)))
                write(master, reply, New IntPtr(reply.Length))
                command = ""
            End If
        Loop
    End Sub

    ''' <summary>
    ''' ADD name#type#port#protocol#net#..., MODIFY old#new#type#port#protocol#net#...,
    ''' REMOVE name and STATE name; "OK!" or the state, or "ERROR!" for what it does not hold.
    ''' </summary>
    Function Answer(ByVal command As String) As String
        Dim verb As String = command.Split(" "c)(0)
        Dim fields As String() = command.Substring(verb.Length).Trim().Split("#"c)
        Dim name As String = fields(0)
        Select Case verb
            Case "ADD"
                If connections.ContainsKey(name) OrElse fields.Length < 5 Then Return "ERROR!"
                connections(name) = {fields(1), fields(4)}
            Case "MODIFY"
                If Not connections.ContainsKey(name) OrElse fields.Length < 6 Then Return "ERROR!"
                connections.Remove(name)
                connections(fields(1)) = {fields(2), fields(5)}
            Case "REMOVE"
                If Not connections.Remove(name) Then Return "ERROR!"
            Case "STATE"
                If Not connections.ContainsKey(name) Then Return "ERROR!"
                Return State(connections(name))
            Case Else
                Return "ERROR!"
        End Select
        Return "OK!"
    End Function

    ''' <summary>
    ''' "OK 1" (port created), then nothing opened and 0 bytes each way, in the shape of each type:
    ''' a server with no connections, a client with each remote address disconnected, a UDP link
    ''' disconnected.
    ''' </summary>
    Function State(ByVal connection As String()) As String
        Select Case connection(0).ToUpper()
            Case "SERVER"
                Return "OK 1:#0#0#0#0#!"
            Case "CLIENT"
                Dim sockets As String = ""
                For Each row As String In connection(1).Split("|"c)
                    Dim parts As String() = row.Split(":"c)
                    If parts.Length > 1 Then sockets &= parts(0) & ":" & parts(1) & ":0|"
                Next
                Return "OK 1:#0#0#" & sockets & "!"
            Case Else
                Return "OK 1:#0#0#0!"
        End Select
    End Function

End Module
