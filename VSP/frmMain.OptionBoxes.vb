Option Explicit On
Option Strict On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Method for enabling/disabling UI elements based on use of Virtual Ports
    ''' (Virtual Serial Ports).
    ''' If a Virtual Serial Port is used then the real serial port settings
    ''' (baud rate, data bits, flow control, parity, stop bits) are disabled and
    ''' baud rate emulation becomes available.
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (CheckBox control)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    ''' <remarks>Upon change of VSP checkbox state the text of the adjacent connection
    ''' checkbox is changed according to the selected Client/Server mode.</remarks>
    Private Sub chkVsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVsp.CheckedChanged, chkVsp2.CheckedChanged
        ' The cast throws InvalidCastException if this handler is ever wired to a control that is
        ' not a CheckBox. The create-tab and edit-tab checkboxes share this handler, and the
        ' branches below tell them apart by the Name string. If a control is renamed in the
        ' designer, no branch matches and the toggle silently does nothing.
        Dim objTemp As CheckBox = CType(sender, CheckBox)

        ' Virtual and real ports are mutually exclusive. Each state enables exactly the set the
        ' other disables, so both branches must list the same controls whenever a control is added
        ' to one.
        If objTemp.Checked = True Then
            ' The create-tab branch only touches unsuffixed controls. The "chkVsp2" branch below
            ' mirrors it for the edit tab with the "2" controls, and the two must be kept in step.
            If objTemp.Name = "chkVsp" Then
                chkAllow.Enabled = False
                chkBaudEmulation.Enabled = True
                lblBaud.Enabled = False
                lblDataBit.Enabled = False
                lblFlow.Enabled = False
                lblParity.Enabled = False
                lblStopBit.Enabled = False
                cboBaud.Enabled = False
                cboDataBit.Enabled = False
                cboFlow.Enabled = False
                cboParity.Enabled = False
                cboStopBit.Enabled = False
                ' The connection checkbox text depends on both the port kind and the Client/Server
                ' choice, giving four texts in all. This handler only refreshes the text when the
                ' VSP state changes.
                If rbServer.Checked = True Then
                    chkConn.Text = "Start listening only when local virtual port is open"
                Else
                    ' If neither radio button is checked, the connection checkbox keeps whatever
                    ' text it already had.
                    If rbClient.Checked = True Then chkConn.Text = "Connect to remote end only when local virtual port is open"
                End If
            ElseIf objTemp.Name = "chkVsp2" Then
                chkAllow2.Enabled = False
                chkBaudEmulation2.Enabled = True
                lblBaud2.Enabled = False
                lblDataBit2.Enabled = False
                lblFlow2.Enabled = False
                lblParity2.Enabled = False
                lblStopBit2.Enabled = False
                cboBaud2.Enabled = False
                cboDataBit2.Enabled = False
                cboFlow2.Enabled = False
                cboParity2.Enabled = False
                cboStopBit2.Enabled = False
                If rbServer2.Checked = True Then
                    chkConn2.Text = "Start listening only when local virtual port is open"
                Else
                    If rbClient2.Checked = True Then chkConn2.Text = "Connect to remote end only when local virtual port is open"
                End If
            End If
        Else
            ' Unchecking VSP re-enables the real serial settings and chkAllow, and it disables
            ' baud emulation again. Baud emulation is only offered for a virtual port.
            If objTemp.Name = "chkVsp" Then
                chkAllow.Enabled = True
                chkBaudEmulation.Enabled = False
                lblBaud.Enabled = True
                lblDataBit.Enabled = True
                lblFlow.Enabled = True
                lblParity.Enabled = True
                lblStopBit.Enabled = True
                cboBaud.Enabled = True
                cboDataBit.Enabled = True
                cboFlow.Enabled = True
                cboParity.Enabled = True
                cboStopBit.Enabled = True
                ' For a real port, the connection option ties opening the local port to the state
                ' of the network side. This is the reverse of the virtual-port wording, where the
                ' network side waits for the local port.
                If rbServer.Checked = True Then
                    chkConn.Text = "Open local real port only when at least 1 incoming connection is active"
                Else
                    If rbClient.Checked = True Then chkConn.Text = "Open local real port only when connection is established"
                End If
            ElseIf objTemp.Name = "chkVsp2" Then
                chkAllow2.Enabled = True
                chkBaudEmulation2.Enabled = False
                lblBaud2.Enabled = True
                lblDataBit2.Enabled = True
                lblFlow2.Enabled = True
                lblParity2.Enabled = True
                lblStopBit2.Enabled = True
                cboBaud2.Enabled = True
                cboDataBit2.Enabled = True
                cboFlow2.Enabled = True
                cboParity2.Enabled = True
                cboStopBit2.Enabled = True
                If rbServer2.Checked = True Then
                    chkConn2.Text = "Open local real port only when at least 1 incoming connection is active"
                Else
                    If rbClient2.Checked = True Then chkConn2.Text = "Open local real port only when connection is established"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for enabling/disabling UI elements based on the use of initial send
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (CheckBox control)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    ''' <remarks>Enables/disables the adjacent initial send count input</remarks>
    Private Sub chkSend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSend.CheckedChanged, chkSend2.CheckedChanged
        ' The same Name-based dispatch applies here, so renaming chkSend or chkSend2 leaves its
        ' count input stuck in its current enabled state.
        Dim objTemp As CheckBox = CType(sender, CheckBox)

        ' The initial send count input is only editable while initial send is checked.
        If objTemp.Checked = True Then
            If objTemp.Name = "chkSend" Then
                numSend.Enabled = True
            ElseIf objTemp.Name = "chkSend2" Then
                numSend2.Enabled = True
            End If
        Else
            If objTemp.Name = "chkSend" Then
                numSend.Enabled = False
            ElseIf objTemp.Name = "chkSend2" Then
                numSend2.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for enabling/disabling UI elements based on use of Keep alive
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (CheckBox control)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    Private Sub chkKa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKa.CheckedChanged, chkKa2.CheckedChanged
        ' Both keep-alive inputs, numKa and numRep, together with their labels, follow the
        ' checkbox as one group. Leaving one out would leave a stray enabled field while
        ' keep-alive is off.
        Dim objTemp As CheckBox = CType(sender, CheckBox)

        If objTemp.Checked = True Then
            If objTemp.Name = "chkKa" Then
                numKa.Enabled = True
                lblKaSec.Enabled = True
                lblKaIf.Enabled = True
                numRep.Enabled = True
                lblKaIfSec.Enabled = True
            ElseIf objTemp.Name = "chkKa2" Then
                numKa2.Enabled = True
                lblKaSec2.Enabled = True
                lblKaIf2.Enabled = True
                numRep2.Enabled = True
                lblKaIfSec2.Enabled = True
            End If
        Else
            If objTemp.Name = "chkKa" Then
                numKa.Enabled = False
                lblKaSec.Enabled = False
                lblKaIf.Enabled = False
                numRep.Enabled = False
                lblKaIfSec.Enabled = False
            ElseIf objTemp.Name = "chkKa2" Then
                numKa2.Enabled = False
                lblKaSec2.Enabled = False
                lblKaIf2.Enabled = False
                numRep2.Enabled = False
                lblKaIfSec2.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for enabling/disabling UI elements based on use of Proxy via which
    ''' the local client will establish connection to remote server
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (CheckBox control)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    ''' <remarks>If proxy is checked while Client is selected and the adjacent proxy type
    ''' combobox is greater than Index 0 ("None") then the adjacent redirect to proxy
    ''' for name resolution is enabled.</remarks>
    Private Sub chkProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProxy.CheckedChanged, chkProxy2.CheckedChanged
        ' The cast requires the sender to be a CheckBox. Dispatch is by the Name values "chkProxy"
        ' and "chkProxy2".
        Dim objTemp As CheckBox = CType(sender, CheckBox)

        ' Redirecting name resolution to the proxy is enabled only when three conditions hold
        ' together: proxy is checked, Client mode is selected, and a proxy type other than index 0
        ' is chosen.
        If objTemp.Checked = True Then
            If objTemp.Name = "chkProxy" Then
                If rbClient.Checked = True Then
                    ' SelectedIndex is -1 when nothing is selected, so "> 0" rejects both no
                    ' selection and index 0.
                    If cboProxyType.SelectedIndex > 0 Then chkProxyRedirect.Enabled = True
                End If
            ElseIf objTemp.Name = "chkProxy2" Then
                If rbClient2.Checked = True Then
                    If cboProxyType2.SelectedIndex > 0 Then chkProxyRedirect2.Enabled = True
                End If
            End If
        Else
            If objTemp.Name = "chkProxy" Then
                chkProxyRedirect.Enabled = False
            ElseIf objTemp.Name = "chkProxy2" Then
                chkProxyRedirect2.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for enabling/disabling UI elements based on the selected Proxy type
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (ComboBox control)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    ''' <remarks>If the selected index is greater than 0 ("None") then the adjacent Proxy
    ''' Authentication checkbox is enabled, otherwise it is disabled.</remarks>
    Private Sub cboProxyType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProxyType.SelectedIndexChanged, cboProxyType2.SelectedIndexChanged
        ' The cast requires the sender to be a ComboBox, and dispatch is by the Name values
        ' "cboProxyType" and "cboProxyType2".
        Dim objTemp As ComboBox = CType(sender, ComboBox)

        ' Index 0 and no selection (-1) both fall into the Else branch. In either case proxy
        ' authentication is disabled.
        If objTemp.SelectedIndex > 0 Then
            If objTemp.Name = "cboProxyType" Then
                ' Enabling the authentication checkbox leaves its Checked state as it was.
                ' Disabling it in the Else branch also keeps Checked, so a checked box can sit
                ' disabled.
                chkEnProxyAu.Enabled = True
                If chkEnProxyAu.Checked = True Then
                End If
            ElseIf objTemp.Name = "cboProxyType2" Then
                chkEnProxyAu2.Enabled = True
                If chkEnProxyAu2.Checked = True Then
                End If
            End If
        Else
            If objTemp.Name = "cboProxyType" Then
                chkEnProxyAu.Enabled = False
                If rbClient.Checked = True Then
                    chkProxyRedirect.Enabled = False
                End If
            ElseIf objTemp.Name = "cboProxyType2" Then
                chkEnProxyAu2.Enabled = False
                If rbClient2.Checked = True Then
                    chkProxyRedirect2.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for handling changes of the proxy authentication checkbox
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (CheckBox control)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    Private Sub chkEnProxyAu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnProxyAu.CheckedChanged, chkEnProxyAu2.CheckedChanged
        ' Both states are dispatched by the Name values "chkEnProxyAu" and "chkEnProxyAu2", and
        ' the cast requires a CheckBox sender.
        Dim objTemp As CheckBox = CType(sender, CheckBox)

        If objTemp.Checked = True Then
            If objTemp.Name = "chkEnProxyAu" Then
            ElseIf objTemp.Name = "chkEnProxyAu2" Then
            End If
        Else
            If objTemp.Name = "chkEnProxyAu" Then
            ElseIf objTemp.Name = "chkEnProxyAu2" Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Method for enabling/disabling UI elements based on which tab user has clicked on
    ''' </summary>
    ''' <param name="sender">Contains object which raised the event (TabControl)</param>
    ''' <param name="e">Contains event arguments [unused]</param>
    Private Sub tabCreate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCreate.SelectedIndexChanged, tabEdit.SelectedIndexChanged
        ' One handler serves both tab controls. The cast requires a TabControl, and dispatch is by
        ' the Name values "tabCreate" and "tabEdit".
        Dim objTemp As TabControl = CType(sender, TabControl)

        ' Only the first tab (index 0) keeps the matching text box enabled; every later tab
        ' disables it. An index of -1, when no tab is selected, also lands in the Else branch and
        ' enables the text box.
        If objTemp.SelectedIndex > 0 Then
            If objTemp.Name = "tabCreate" Then
                txtCreate.Enabled = False
            ElseIf objTemp.Name = "tabEdit" Then
                txtUpdate.Enabled = False
            End If
        Else
            If objTemp.Name = "tabCreate" Then
                txtCreate.Enabled = True
            ElseIf objTemp.Name = "tabEdit" Then
                txtUpdate.Enabled = True
            End If
        End If
    End Sub

End Class
