' Runs the serial-number dialog. While the dialog loads it disables the main form. A number that
' passes serialNumber.verify is written to the registry and the main form is enabled again. A
' rejected number or Cancel offers Retry, and declining ends the whole process.
Imports Microsoft.Win32

Public Class frmSerialNumber

    Private Sub btnCanncel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanncel.Click
        Me.Hide()
        ' The dialog is hidden before the message box appears. Retry shows it again owned by
        ' frmMain, while any other answer runs End, which stops the process at once.
        Dim result As DialogResult = MessageBox.Show("The program will be exited. If you want to try it again, please click ""Retry"" button.", "TORRINEX VSP", MessageBoxButtons.RetryCancel, MessageBoxIcon.Information)
        If result = DialogResult.Retry Then
            Me.Show(frmMain)
        Else
            End
        End If
    End Sub

    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click
        Dim correct As Boolean = serialNumber.verify(txtSerialNumber.Text)
        If (correct) Then
            ' The key is opened with write access (True) because SetValue follows. After saving,
            ' the main window is minimized and then restored so it is redrawn and usable before
            ' this dialog closes.
            Dim reg As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\PriteVo", True)
            reg.SetValue("SerialNumber", txtSerialNumber.Text)
            frmMain.Enabled = True
            frmMain.WindowState = FormWindowState.Minimized
            frmMain.WindowState = FormWindowState.Normal
            Me.Close()

        Else
            Dim result As DialogResult = MessageBox.Show("Incorrect serial number!" & ControlChars.CrLf & " If you want to try it again, please click ""Retry"" button.", "TORRINEX VSP", MessageBoxButtons.RetryCancel, MessageBoxIcon.Information)
            ' Retry simply leaves the dialog open with the entered text in place for another
            ' attempt.
            If result = DialogResult.Cancel Then
                End
            End If
        End If
    End Sub

    Private Sub frmSerialNumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frmMain.Enabled = False
    End Sub
End Class
