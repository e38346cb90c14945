Imports System.IO

''' <summary>
''' Stand-in for the kernel32 calls through which VSP reaches the SEC service's named pipe
''' (\\.\pipe\NAME). Windows' kernel32 can't be had here: the pipe NAME is the file NAME in the
''' folder that the setting VSP_PIPE_DIR names (default /tmp/vsp-pipe), where the SEC service
''' stand-in serves it, and the handle is that of a stream opened on it.
''' </summary>
Public Module Kernel32

    Public Structure SECURITY_ATTRIBUTES
        Public nLength As Integer
        Public lpSecurityDescriptor As IntPtr
        Public bInheritHandle As Integer
    End Structure

    Private ReadOnly openStreams As New Dictionary(Of Integer, FileStream)
    Private lastError As Integer

    ''' <summary>
    ''' Opens the pipe for reading and writing and returns its handle, or -1 with last error 2
    ''' (ERROR_FILE_NOT_FOUND) when nothing serves it.
    ''' </summary>
    Public Function CreateFile(ByVal lpFileName As String, ByVal dwDesiredAccess As Integer, ByVal dwShareMode As Integer, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES, ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer, ByVal hTemplateFile As Integer) As Integer
        Dim folder As String = If(Environment.GetEnvironmentVariable("VSP_PIPE_DIR"), "/tmp/vsp-pipe")
        Dim pipePath As String = Path.Combine(folder, lpFileName.Substring(lpFileName.LastIndexOf("\") + 1))
        If Not File.Exists(pipePath) Then
            lastError = 2
            Return -1
        End If
        Dim stream As New FileStream(pipePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
        Dim handle As Integer = stream.SafeFileHandle.DangerousGetHandle().ToInt32()
        SyncLock openStreams
            openStreams(handle) = stream
        End SyncLock
        lastError = 0
        Return handle
    End Function

    Public Function GetLastError() As Integer
        Return lastError
    End Function

    ''' <summary>
    ''' Closes what CreateFile opened; any other handle, -1 among them, is left alone.
    ''' </summary>
    Public Function CloseHandle(ByVal hObject As Integer) As Integer
        SyncLock openStreams
            If Not openStreams.ContainsKey(hObject) Then Return 0
            openStreams(hObject).Dispose()
            openStreams.Remove(hObject)
        End SyncLock
        Return 1
    End Function

End Module
