' Keeps the create and edit panels of the main form consistent and declares the value types and
' delegate signatures the form uses. changeDisable sets the enabled state of the IP combo, the
' manual IP box and the Add button on each panel from its radio buttons and from whether the text
' boxes are empty. On each panel, the five device checkboxes behave as a mutually exclusive group.
' Checking one fills the panel's port box with a fixed value for that device and unchecks the
' others. Unchecking a box only clears it; it does not restore or blank the port text.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A value type, so each copy is independent. The constructor's name argument is stored in
    ''' name_MacAdrs, so that field holds whatever the caller passes as the name.
    ''' </summary>
    Public Structure DeviceInfo
        Public ip As String
        Public name_MacAdrs As String
        Public portNumber As UInt16
        Public UseDhcp As Byte
        Public typeInfo As Byte
        Public Sub New(ByVal ip As String, ByVal name As String, ByVal port As UInt16, ByVal dhcp As Byte, ByVal typeInfo As Byte)
            Me.ip = ip
            Me.name_MacAdrs = name
            Me.portNumber = port
            Me.UseDhcp = dhcp
            Me.typeInfo = typeInfo
        End Sub
    End Structure

    Public Delegate Sub delegateChangeDevList(ByVal text As String, ByVal portNumber As UInt16, ByVal typeInfo As Byte)
    Public Delegate Sub delegateClearDevList()
    Public Delegate Sub delegateSelectComboIndex(ByVal isCreateTab As Boolean)
    ''' <summary>
    ''' Has the same parameterless shape as changeDisable, so changeDisable can be wrapped in it.
    ''' </summary>
    Public Delegate Sub delegateChangeDisable()
    Public Delegate Sub delegateCloseWaitForm()
    ''' <summary>
    ''' Groups one virtual port's settings as strings, with a key name, connection type and separate
    ''' settings sections.
    ''' </summary>
    Private Structure vCom
        Public regMainKey As String
        Public connType As String
        Public netSettings As String
        Public portSettings As String
        Public protocolSettings As String
        Public proxySettings As String
        Public securitySettings As String
        Public signLines As String
        Public macAdrs_s As String

    End Structure

    ''' <summary>
    ''' The four radio tests are separate If blocks, not ElseIf. If both radios of a pair were
    ''' checked, the manual block runs second and its states win. Each block first disables its Add
    ''' button and only re-enables it once the required fields are present.
    ''' </summary>
    Private Sub changeDisable()
        If createIpRadioAuto.Checked Then
            txtRemoteIP.Enabled = False
            btnAdd.Enabled = False
            ' In auto mode with an empty combo, the combo is disabled and Add stays disabled even
            ' if a port is typed, because only the Else branch can re-enable it.
            If ComboIp.Items.Count() = 0 Then
                ComboIp.Enabled = False
            Else
                ComboIp.Enabled = True
                If txtRemotePort.TextLength > 0 Then
                    btnAdd.Enabled = True
                End If
            End If
        End If
        If createIpRadioManual.Checked Then
            ComboIp.Enabled = False
            txtRemoteIP.Enabled = True
            btnAdd.Enabled = False
            ' Both lengths must be non-zero. For example, with an IP typed but an empty port,
            ' TextLength is 0 for the port and Add stays disabled.
            If txtRemoteIP.TextLength > 0 And txtRemotePort.TextLength > 0 Then
                btnAdd.Enabled = True
            End If
        End If
        If editIpRadioAuto.Checked Then
            txtRemoteIp2.Enabled = False
            btnAdd2.Enabled = False
            If ComboEditIp.Items.Count() = 0 Then
                ComboEditIp.Enabled = False
            Else
                ComboEditIp.Enabled = True
                If txtRemotePort2.TextLength > 0 Then
                    btnAdd2.Enabled = True
                End If
            End If
        End If
        If editIpRadioManual.Checked Then
            ComboEditIp.Enabled = False
            txtRemoteIp2.Enabled = True
            btnAdd2.Enabled = False
            If txtRemoteIp2.TextLength > 0 And txtRemotePort2.TextLength > 0 Then
                btnAdd2.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking the other four raises their CheckedChanged events, but each handler acts only
    ''' when its own box is checked, so this does not loop or overwrite the port just written.
    ''' </summary>
    Private Sub CheckBoxWF62_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWF62.CheckedChanged
        If CheckBoxWF62.Checked Then
            txtRemotePort.Text = "5074"
            CheckBoxWF60.Checked = False
            CheckBoxET60.Checked = False
            CheckBoxET62.Checked = False
            CheckBoxWWA.Checked = False
        End If
    End Sub

    Private Sub CheckChanged_WF60(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWF60.CheckedChanged
        If CheckBoxWF60.Checked Then
            txtRemotePort.Text = "2000"
            CheckBoxWF62.Checked = False
            CheckBoxET60.Checked = False
            CheckBoxET62.Checked = False
            CheckBoxWWA.Checked = False

        End If
    End Sub

    Private Sub CheckChange_ET62(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxET62.CheckedChanged
        If CheckBoxET62.Checked Then
            ' ET62 and ET60 both write "5000", so switching between those two leaves the port text
            ' unchanged.
            txtRemotePort.Text = "5000"
            CheckBoxWF62.Checked = False
            CheckBoxET60.Checked = False
            CheckBoxWF60.Checked = False
            CheckBoxWWA.Checked = False
        End If
    End Sub

    Private Sub CheckChange_ET60(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxET60.CheckedChanged
        If CheckBoxET60.Checked Then
            txtRemotePort.Text = "5000"
            CheckBoxWF62.Checked = False
            CheckBoxET62.Checked = False
            CheckBoxWF60.Checked = False
            CheckBoxWWA.Checked = False
        End If
    End Sub

    Private Sub CheckChange_WWA(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxWWA.CheckedChanged
        If CheckBoxWWA.Checked Then
            txtRemotePort.Text = "8094"
            CheckBoxWF62.Checked = False
            CheckBoxET60.Checked = False
            CheckBoxET62.Checked = False
            CheckBoxWF60.Checked = False

        End If
    End Sub


    ''' <summary>
    ''' This edit-panel group mirrors the create-panel group but writes txtRemotePort2, using the
    ''' same port value for each device type.
    ''' </summary>
    Private Sub CheckBoxEditWF62_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEditWF62.CheckedChanged
        If CheckBoxEditWF62.Checked Then
            txtRemotePort2.Text = "5074"
            CheckBoxEditWF60.Checked = False
            CheckBoxEditET62.Checked = False
            CheckBoxEditET60.Checked = False
            CheckBoxEditWWA.Checked = False

        End If
    End Sub

    Private Sub CheckChangedEdit_WF60(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEditWF60.CheckedChanged
        If CheckBoxEditWF60.Checked Then
            txtRemotePort2.Text = "2000"
            CheckBoxEditWF62.Checked = False
            CheckBoxEditET62.Checked = False
            CheckBoxEditET60.Checked = False
            CheckBoxEditWWA.Checked = False

        End If

    End Sub

    Private Sub CheckChangedEdit_ET60(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEditET60.CheckedChanged
        If CheckBoxEditET60.Checked Then
            txtRemotePort2.Text = "5000"
            CheckBoxEditWF62.Checked = False
            CheckBoxEditET62.Checked = False
            CheckBoxEditWF60.Checked = False
            CheckBoxEditWWA.Checked = False

        End If
    End Sub

    Private Sub CheckChangeEdit_WWA(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEditWWA.CheckedChanged
        If CheckBoxEditWWA.Checked Then
            txtRemotePort2.Text = "8094"
            CheckBoxEditWF62.Checked = False
            CheckBoxEditET62.Checked = False
            CheckBoxEditWF60.Checked = False
            CheckBoxEditET60.Checked = False

        End If
    End Sub

    Private Sub CheckChangedEdit_ET62(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxEditET62.CheckedChanged
        If CheckBoxEditET62.Checked Then
            txtRemotePort2.Text = "5000"
            CheckBoxEditWF62.Checked = False
            CheckBoxEditET60.Checked = False
            CheckBoxEditWF60.Checked = False
            CheckBoxEditWWA.Checked = False
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

End Class
