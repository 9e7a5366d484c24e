''' <summary>
''' Creates a connection in the service: its name, type, serial port and protocol, and for a server
''' the TCP/IP port it listens on. Every other parameter starts from ResetConnectionStruct's
''' defaults. Returns OK once the connection runs in the service; a failed call is logged by
''' MainForm and the dialog stays open.
''' </summary>
Public Class AddForm

    Private Sub AddForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The combo's index is taken straight from the connection type's enum value, here and
        ' again in OKBtn_Click where the index goes to sec_CreateConnection, so the items must
        ' stay in the enum's order. Setting the index raises cboType_SelectedIndexChanged, which
        ' enables txtIncomePort for the server.
        cboType.SelectedIndex = MainForm.CONNECTION_TYPE.CONNECTION_TYPE_SERVER
        ' Starting on the first port type means cboPortType.Text, which SetParams sends as
        ' port.type, holds the first listed type rather than nothing when the user never picks
        ' one.
        cboPortType.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' txtIncomePort.Enabled is more than a display state: SetParams reads it to decide whether
    ''' network.incomeport.port is sent at all.
    ''' </summary>
    Private Sub cboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        ' Only a server listens on a port of its own.
        txtIncomePort.Enabled = (cboType.SelectedIndex = MainForm.CONNECTION_TYPE.CONNECTION_TYPE_SERVER)
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: create, set parameters, apply, add to the service, then
    ''' update the status. Each runs only if the one before it succeeded, and DialogResult is set
    ''' only at the very end, so any failure leaves the dialog open for another try.
    ''' </summary>
    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        Dim data As New MainForm.ConnectionData
        ' data serves only as a source of defaults: every field that SetParams does not take from
        ' a control is read from it.
        MainForm.ResetConnectionStruct(data)

        Dim id As Integer
        ' When creation fails there is no id to delete, so the method leaves before the cleanup
        ' branch. The dialog stays open because DialogResult is not touched.
        If Not MainForm.Succeeded(MainForm.sec_CreateConnection(cboType.SelectedIndex, id), "sec_CreateConnection") Then
            Return
        End If

        ' AndAlso stops at the first False. A failed sec_ApplyConnection, for example, skips
        ' adding to the service and updating the status, and the Else branch deletes the
        ' connection whichever step failed.
        If SetParams(id, data) AndAlso _
            MainForm.Succeeded(MainForm.sec_ApplyConnection(id), "sec_ApplyConnection") AndAlso _
            MainForm.Succeeded(MainForm.sec_AddConnectionService(id), "sec_AddConnectionService") AndAlso _
            MainForm.Succeeded(MainForm.sec_UpdateConnectionStatus(id), "sec_UpdateConnectionStatus") Then
            ' Setting DialogResult on a modal form closes it and returns OK to whoever showed it.
            Me.DialogResult = DialogResult.OK
        Else
            ' The half-made connection is removed, so that trying again does not leave a second one.
            MainForm.sec_DeleteConnection(id)
        End If
    End Sub

    Private Function SetParam(ByVal id As Integer, ByVal tag As String, ByVal value As Object) As Boolean
        ' Turns each sec_SetParam result into a Boolean so that SetParams can chain the calls with
        ' AndAlso. Every failure goes through Succeeded under the one name "sec_SetParam",
        ' whatever the tag was.
        Return MainForm.Succeeded(MainForm.sec_SetParam(id, tag, value), "sec_SetParam")
    End Function

    ''' <summary>
    ''' Sets what the user gave, then every field of data under its tag, stopping at the first call
    ''' that fails.
    ''' </summary>
    Private Function SetParams(ByVal id As Integer, ByVal data As MainForm.ConnectionData) As Boolean
        ' The user's own values are sent first, then the defaults from data. When the income-port
        ' box is disabled, its clause is True without any call, so a client skips that tag and the
        ' chain goes on. For a server, the port is sent as the box's text, not as a number.
        Return SetParam(id, "name", txtName.Text) AndAlso _
            SetParam(id, "port.name", txtPortName.Text) AndAlso _
            SetParam(id, "port.type", cboPortType.Text) AndAlso _
            SetParam(id, "protocol.type", cboProtocol.Text) AndAlso _
            (Not txtIncomePort.Enabled OrElse SetParam(id, "network.incomeport.port", txtIncomePort.Text)) AndAlso _
            SetParam(id, "port.settings", data.s_port_settings) AndAlso _
            SetParam(id, "port.sendmode.mode", data.i_port_sendmode_mode) AndAlso _
            SetParam(id, "port.sendmode.param", data.i_port_sendmode_param) AndAlso _
            SetParam(id, "protocol.access.read", data.i_protocol_access_read) AndAlso _
            SetParam(id, "protocol.access.write", data.i_protocol_access_write) AndAlso _
            SetParam(id, "protocol.paired.enable", data.i_protocol_paired_enable) AndAlso _
            SetParam(id, "protocol.telnet.dtr", data.i_protocol_telnet_dtr) AndAlso _
            SetParam(id, "protocol.telnet.rts", data.i_protocol_telnet_rts) AndAlso _
            SetParam(id, "protocol.telnet.dcd", data.i_protocol_telnet_dcd) AndAlso _
            SetParam(id, "protocol.reconnect.enable", data.i_protocol_reconnect_enable) AndAlso _
            SetParam(id, "protocol.reconnect.timeout", data.i_protocol_reconnect_timeout) AndAlso _
            SetParam(id, "protocol.portopencondition.enable", data.i_protocol_portisopen_enable) AndAlso _
            SetParam(id, "protocol.maxconnections.value", data.i_protocol_maxconnections_value) AndAlso _
            SetParam(id, "protocol.dynamic.enable", data.i_protocol_dynamic_enable) AndAlso _
            SetParam(id, "network.nagle.enable", data.i_network_nagle_enable) AndAlso _
            SetParam(id, "network.keepalive.enable", data.i_network_keepalive_enable) AndAlso _
            SetParam(id, "network.keepalive.timeout", data.i_network_keepalive_timeout) AndAlso _
            SetParam(id, "network.keepalive.noreply", data.i_network_keepalive_noreply) AndAlso _
            SetParam(id, "network.break.enable", data.i_network_break_enable) AndAlso _
            SetParam(id, "network.break.timeout", data.i_network_break_timeout) AndAlso _
            SetParam(id, "security.auth.dll", data.s_security_auth_dll) AndAlso _
            SetParam(id, "security.auth.pwd", data.s_security_auth_pwd) AndAlso _
            SetParam(id, "security.auth.enable", data.i_security_auth_enable) AndAlso _
            SetParam(id, "security.crypt.dll", data.s_security_crypt_dll) AndAlso _
            SetParam(id, "security.crypt.enable", data.i_security_crypt_enable) AndAlso _
            SetParam(id, "proxy.type", data.s_proxy_type) AndAlso _
            SetParam(id, "proxy.dns", data.i_proxy_dns) AndAlso _
            SetParam(id, "proxy.host.name", data.s_proxy_host_name) AndAlso _
            SetParam(id, "proxy.host.port", data.i_proxy_host_port) AndAlso _
            SetParam(id, "proxy.auth.user", data.s_proxy_auth_user) AndAlso _
            SetParam(id, "proxy.auth.pwd", data.s_proxy_auth_pwd) AndAlso _
            SetParam(id, "ctrlsconn.dtr", data.i_ctrlsconn_dtr) AndAlso _
            SetParam(id, "ctrlsconn.rts", data.i_ctrlsconn_rts) AndAlso _
            SetParam(id, "ctrlsconn.dcd", data.i_ctrlsconn_dcd) AndAlso _
            SetParam(id, "ctrldisconn.dtr", data.i_ctrldisconn_dtr) AndAlso _
            SetParam(id, "ctrldisconn.rts", data.i_ctrldisconn_rts) AndAlso _
            SetParam(id, "ctrldisconn.dcd", data.i_ctrldisconn_dcd)
    End Function

End Class
