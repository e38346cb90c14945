Imports Microsoft.Win32

Module uninst
  Sub Main()
    Dim key As RegistryKey
    key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
    ' False means no exception is thrown when the value is absent.
    key.DeleteValue("wizvsp", False)
    key.Close()
    Console.Write("Please wait for a while, system is preparing to remove WIZ VSP.")
    Console.WriteLine()
    Dim batch As New System.Diagnostics.Process
    batch.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    ' Resolved from the executable's folder, whatever the current working directory.
    batch.StartInfo.FileName = My.Application.Info.DirectoryPath + "\uninst.bat"
    batch.Start()
    batch.WaitForExit()

    Do
    Loop Until batch.HasExited
    batch.Close()
    Process.Start("msiexec", "/qf /X{2FF51825-CDC5-48F4-923F-3832D69B5D59}")
  End Sub
End Module
