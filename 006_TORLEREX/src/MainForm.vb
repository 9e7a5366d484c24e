' Front end for a connection service reached through the sec_ functions of sec.dll. On load it
' connects to the service and fills a tree with one node per connection, and on close it
' disconnects. RefreshTree reads each connection's parameters by string tag with sec_GetParam and
' turns them into four status children under that connection's node. Delete and Edit map the
' selected node back to an id by name through ConnectionNameToID, and Add and Edit open dialogs
' and rebuild the tree only when they return OK. Failed native calls are logged to the log list
' through ShowError, while ResetConnectionStruct and SetComboboxTags supply default settings and
' the list of settable tags.
Imports System.ServiceProcess
Imports System.IO
Imports System.Net

Public Class MainForm

    ''' <summary>
    ''' Error code for the last failed sec_ call; in this form only ShowError reads it.
    ''' </summary>
    Private Declare Function sec_GetLastError Lib "sec.dll" Alias "sec_GetLastError" _
        () As Integer

    ''' <summary>
    ''' An Object marshalled with UnmanagedType.Struct travels as a COM VARIANT, so a string, number
    ''' or array can pass through the same ByRef argument, and the native side can hand a new value
    ''' back in it.
    ''' </summary>
    Private Declare Function sec_ConnectService Lib "sec.dll" _
        Alias "sec_ConnectService" (<MarshalAs(UnmanagedType.Struct)> ByRef host As Object) As Boolean

    Private Declare Function sec_DisconnectService Lib "sec.dll" _
        Alias "sec_DisconnectService" () As Boolean

    ''' <summary>
    ''' Fills ids with the connection ids. Both callers check IsArray before indexing and treat
    ''' anything else as an empty list.
    ''' </summary>
    Private Declare Function sec_GetConnectionsList Lib "sec.dll" _
    Alias "sec_GetConnectionsList" (<MarshalAs(UnmanagedType.Struct)> ByRef ids As Object) As Boolean

    Friend Declare Function sec_CreateConnection Lib "sec.dll" _
    Alias "sec_CreateConnection" (ByVal connectionType As Integer, ByRef id As Integer) As Boolean

    Private Declare Function sec_DeleteAllConnections Lib "sec.dll" _
    Alias "sec_DeleteAllConnections" () As Boolean

    Friend Declare Function sec_DeleteConnection Lib "sec.dll" _
    Alias "sec_DeleteConnection" (ByVal id As Integer) As Boolean

    Friend Declare Function sec_AddConnectionService Lib "sec.dll" _
    Alias "sec_AddConnectionService" (ByVal id As Integer) As Boolean

    Friend Declare Function sec_UpdateConnectionStatus Lib "sec.dll" _
    Alias "sec_UpdateConnectionStatus" (ByVal id As Integer) As Boolean

    ''' <summary>
    ''' tag is a dotted parameter path such as "port.name"; value carries the new setting in.
    ''' </summary>
    Friend Declare Function sec_SetParam Lib "sec.dll" _
        Alias "sec_SetParam" (ByVal id As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef tag As Object, <MarshalAs(UnmanagedType.Struct)> ByRef value As Object) As Boolean

    ''' <summary>
    ''' tag is a dotted parameter path such as "status.stat.sent". value comes back with a Variant
    ''' whose type depends on the tag: a string, a number, or for "status.remotehost" an array of
    ''' arrays.
    ''' </summary>
    Friend Declare Function sec_GetParam Lib "sec.dll" _
        Alias "sec_GetParam" (ByVal id As Integer, <MarshalAs(UnmanagedType.Struct)> ByRef tag As Object, <MarshalAs(UnmanagedType.Struct)> ByRef value As Object) As Boolean

    Friend Declare Function sec_ApplyConnection Lib "sec.dll" _
    Alias "sec_ApplyConnection" (ByVal id As Integer) As Boolean

    ''' <summary>
    ''' These values are compared with the "type" parameter in RefreshTree: 0 server, 1 client, 2
    ''' UDP.
    ''' </summary>
    Public Enum CONNECTION_TYPE
        CONNECTION_TYPE_SERVER = 0
        CONNECTION_TYPE_CLIENT
        CONNECTION_TYPE_UDP
    End Enum

    ''' <summary>
    ''' One field per settable tag, in the same order as SetComboboxTags lists them. The i_ and s_
    ''' prefixes mark integer and string values, and ResetConnectionStruct sets every field.
    ''' </summary>
    Public Structure ConnectionData
        Public s_port_settings As String
        Public i_port_sendmode_mode As Integer
        Public i_port_sendmode_param As Integer
        Public i_protocol_access_read As Integer
        Public i_protocol_access_write As Integer
        Public i_protocol_paired_enable As Integer
        Public i_protocol_telnet_dtr As Integer
        Public i_protocol_telnet_rts As Integer
        Public i_protocol_telnet_dcd As Integer
        Public i_protocol_reconnect_enable As Integer
        Public i_protocol_reconnect_timeout As Integer
        Public i_protocol_portisopen_enable As Integer
        Public i_protocol_maxconnections_value As Integer
        Public i_protocol_dynamic_enable As Integer
        Public i_network_nagle_enable As Integer
        Public i_network_keepalive_enable As Integer
        Public i_network_keepalive_timeout As Integer
        Public i_network_keepalive_noreply As Integer
        Public i_network_break_enable As Integer
        Public i_network_break_timeout As Integer
        Public s_security_auth_dll As String
        Public s_security_auth_pwd As String
        Public i_security_auth_enable As Integer
        Public s_security_crypt_dll As String
        Public i_security_crypt_enable As Integer
        Public s_proxy_type As String
        Public i_proxy_dns As Integer
        Public s_proxy_host_name As String
        Public i_proxy_host_port As Integer
        Public s_proxy_auth_user As String
        Public s_proxy_auth_pwd As String
        Public i_ctrlsconn_dtr As Integer
        Public i_ctrlsconn_rts As Integer
        Public i_ctrlsconn_dcd As Integer
        Public i_ctrldisconn_dtr As Integer
        Public i_ctrldisconn_rts As Integer
        Public i_ctrldisconn_dcd As Integer
    End Structure

    ''' <summary>
    ''' Succeeded and MainForm_Load declare their own bRet, which hides this field inside them;
    ''' RefreshTree assigns this one.
    ''' </summary>
    Private bRet As Boolean

    ''' <summary>
    ''' Always returns 0, so the result carries no information. The log entry reads, for example,
    ''' "sec_ConnectService failed with error - 5".
    ''' </summary>
    Public Function ShowError(ByVal funcName As String) As Integer
        Dim err As Integer = 0
        err = sec_GetLastError()
        log.Items.Add(funcName + " failed with error - " + CStr(err))
        ShowError = 0
    End Function

    ''' <summary>
    ''' Logs a failed sec_ call through ShowError and hands its result on, so that the forms can
    ''' chain their calls.
    ''' </summary>
    Public Function Succeeded(ByVal bRet As Boolean, ByVal funcName As String) As Boolean
        If Not bRet Then ShowError(funcName)
        Succeeded = bRet
    End Function

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim bRet As Boolean
        Dim host As Object
        host = "."

        ' If connecting fails, the tree stays empty and only the error is logged. The host name
        ' and address label is filled either way.
        bRet = sec_ConnectService(host)
        If (bRet = True) Then
            RefreshTree()
        Else
            ShowError("sec_ConnectService")
        End If

        Dim strHostName As String
        strHostName = Dns.GetHostName()

        Dim strIPAddress As String = String.Empty

        Dim ipEntry As IPHostEntry = Dns.GetHostEntry(strHostName)
        Dim address As IPAddress
        ' Keeps the last IPv4 address in the list and skips IPv6 entries. With no IPv4 address,
        ' the label shows an empty address.
        For Each address In ipEntry.AddressList
            If (address.AddressFamily = Sockets.AddressFamily.InterNetwork) Then
                strIPAddress = address.ToString()
            End If
        Next

        lblIPAddress.Text = "This computer's host name: " & strHostName & _
        Environment.NewLine & _
        "This computer's IP Address: " & strIPAddress

    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Counterpart to the sec_ConnectService call in MainForm_Load; its result is ignored.
        sec_DisconnectService()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from the service each time, so the selection and expansion state are
    ''' lost. Each connection becomes a top-level node with image key "connection" and four
    ''' children: port state, protocol or server state, connection counts, and traffic totals. A
    ''' failed list call logs the error and leaves the tree empty.
    ''' </summary>
    Public Function RefreshTree() As Boolean
        Dim i As Integer
        TreeView.Nodes.Clear()

        Dim ids As Object
        ids = 0

        If (sec_GetConnectionsList(ids) = True) Then
            Dim id As Long
            If (IsArray(ids)) Then
                ' LBound and UBound are used because the array's bounds come from the native side.
                For i = LBound(ids) To UBound(ids)
                    Dim node As System.Windows.Forms.TreeNode
                    ' Entries that are not Integer variants are skipped and get no node.
                    If VarType(ids(i)) = VariantType.Integer Then
                        id = CLng(ids(i))

                        Dim status As String = ""
                        Dim name As Object
                        name = 0
                        Dim type As Object
                        type = 0

                        bRet = sec_GetParam(id, "name", name)
                        bRet = sec_GetParam(id, "type", type)

                        ' The node's key and text are both the connection name. Delete and Edit
                        ' rely on that text to find the id again through ConnectionNameToID.
                        node = TreeView.Nodes.Add(CStr(name), CStr(name), "connection", "connection")

                        Dim portname As Object
                        portname = 0
                        Dim porttype As Object
                        porttype = 0
                        Dim portstate As Object
                        portstate = 0
                        Dim portsettings As Object
                        portsettings = 0

                        bRet = sec_GetParam(id, "port.name", portname)
                        bRet = sec_GetParam(id, "port.type", porttype)
                        bRet = sec_GetParam(id, "status.port.state", portstate)
                        bRet = sec_GetParam(id, "status.port.settings", portsettings)

                        Dim IsReal As Boolean
                        ' Real is the default, so a port type that is missing, or is neither
                        ' "Real" nor "Virtual" (compared case-insensitively), displays as Real.
                        IsReal = True

                        If (Not porttype Is Nothing) Then
                            If StrComp(porttype.ToString, "Real", vbTextCompare) = 0 Then
                                IsReal = True
                            ElseIf StrComp(porttype.ToString, "Virtual", vbTextCompare) = 0 Then
                                IsReal = False
                            End If
                        End If

                        ' Port states 0 to 3 pick the text. For example, name "COM3", Virtual,
                        ' state 2 and settings "9600,N,8,1" give "COM3 Virtual 9600,N,8,1". Any
                        ' other state leaves status empty, and the child node gets empty text.
                        If (portstate = 0) Then
                            If (IsReal = True) Then
                                status = portname + " Real N/A"
                            Else
                                status = portname + " Virtual Error"
                            End If
                        End If

                        If (portstate = 1) Then
                            If (IsReal = True) Then
                                status = portname + " Real N/A"
                            Else
                                status = portname + " Virtual Created"
                            End If
                        End If

                        If (portstate = 2) Then
                            If (IsReal = True) Then
                                status = portname + " Real " + portsettings
                            Else
                                status = portname + " Virtual " + portsettings
                            End If
                        End If

                        If (portstate = 3) Then
                            If (IsReal = True) Then
                                status = portname + " Real Closed"
                            Else
                                status = portname + " Virtual Closed"
                            End If
                        End If

                        node.Nodes.Add(status, status, "status", "status")

                        Dim prottype As Object
                        prottype = 0
                        Dim port As Object
                        port = 0
                        Dim state As Object
                        state = 0

                        ' All three values are read for every connection type, but port and state
                        ' are used only for servers.
                        bRet = sec_GetParam(id, "protocol.type", prottype)
                        bRet = sec_GetParam(id, "network.incomeport.port", port)
                        bRet = sec_GetParam(id, "status.serverstate.state", state)

                        ' Server states 0 to 4 each append a word. For example, protocol "TCP",
                        ' port 4000 and state 2 give "TCP Server 4000 Listening". Client and UDP
                        ' lines show only the protocol.
                        If (type = CONNECTION_TYPE.CONNECTION_TYPE_SERVER) Then
                            status = prottype + " Server " + CStr(port)
                            If (state = 0) Then status = status & " Disconnected"
                            If (state = 1) Then status = status & " Connected and listening"
                            If (state = 2) Then status = status & " Listening"
                            If (state = 3) Then status = status & " Out of capacity"
                            If (state = 4) Then status = status & " Error"
                        End If

                        If (type = CONNECTION_TYPE.CONNECTION_TYPE_CLIENT) Then
                            status = "Protocol: " & CStr(prottype) & " Client"
                        End If

                        If (type = CONNECTION_TYPE.CONNECTION_TYPE_UDP) Then
                            status = "Protocol: " & CStr(prottype) & " UDP Client"
                        End If


                        node.Nodes.Add(status, status, "protocol", "protocol")

                        Dim maxconns As Object
                        maxconns = 0
                        Dim activeconns As Object
                        activeconns = 0

                        Dim clients As Object
                        clients = 0

                        sec_GetParam(id, "protocol.maxconnections.value", maxconns)
                        sec_GetParam(id, "status.serverstate.activeconns", activeconns)

                        ' Servers show active over maximum connections; 3 active of 25 gives
                        ' "Active connections: 3/25".
                        If (type = CONNECTION_TYPE.CONNECTION_TYPE_SERVER) Then
                            status = "Active connections: " & CStr(activeconns) & "/" & CStr(maxconns)
                        Else
                            ' For non-servers, every entry of status.remotehost counts toward the
                            ' total. Only an entry that is itself an array with "1" at index 2
                            ' counts as connected, so three entries, two of them with "1", give
                            ' "Connected to 2 from 3".
                            sec_GetParam(id, "status.remotehost", clients)
                            Dim cnt As Integer
                            cnt = 0
                            Dim i_client As Long
                            i_client = 0
                            Dim i_entry As Integer
                            If (IsArray(clients)) Then
                                For i_entry = LBound(clients) To UBound(clients)
                                    i_client += 1
                                    If (IsArray(clients(i_entry))) Then
                                        If StrComp("1", clients(i_entry)(2), vbTextCompare) = 0 Then
                                            cnt += 1
                                        End If
                                    End If
                                Next
                            End If
                            status = "Connected to " & cnt & " from " & i_client
                        End If

                        node.Nodes.Add(status, status, "activeconnections", "activeconnections")

                        Dim sent As Object
                        sent = 0
                        Dim recv As Object
                        recv = 0


                        sec_GetParam(id, "status.stat.sent", sent)
                        sec_GetParam(id, "status.stat.recv", recv)

                        ' The counters are shown exactly as returned, with no unit scaling.
                        status = "Sent: " & CStr(sent) & " bytes" & " / Received: " & CStr(recv) & "  bytes"


                        node.Nodes.Add(status, status, "sendresv", "sendresv")
                        ' Expanding each connection node keeps all four status lines visible after
                        ' every refresh.
                        node.ExpandAll()
                    End If
                Next
            End If
        Else
            ShowError("sec_GetConnectionsList")
        End If
    End Function

    Private Sub Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshBtn.Click
        RefreshTree()
    End Sub

    Private Sub DeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAll.Click
        ' Deletes every connection in one native call and rebuilds the tree only when it succeeds.
        If (sec_DeleteAllConnections() = True) Then
            RefreshTree()
        Else
            ShowError("sec_DeleteConnection")
        End If
    End Sub

    ''' <summary>
    ''' Returns the id of the first connection whose name matches case-insensitively; id is set only
    ''' on success. A failed name read stops the search and returns False, even if a later
    ''' connection would match. An empty or non-array list also returns False.
    ''' </summary>
    Private Function ConnectionNameToID(ByVal name As Object, ByRef id As Object) As Boolean
        Dim ids As Object
        ids = 0
        Dim i As Integer

        If (sec_GetConnectionsList(ids) = True) Then
            If (IsArray(ids)) Then
                For i = LBound(ids) To UBound(ids)
                    Dim connname As Object
                    connname = 0
                    ' The Boolean result is compared with 0, so a False from sec_GetParam ends the
                    ' search here.
                    If (sec_GetParam(CInt(ids(i)), "name", connname) = 0) Then
                        Return False
                    End If
                    If StrComp(CStr(connname), CStr(name), vbTextCompare) = 0 Then
                        id = (ids(i))
                        Return True
                    End If

                Next
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Works on a connection node or on any of its status children, because RefreshTree builds only
    ''' one level of children under each connection node.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        Dim id As Object
        Dim name As String

        If Not TreeView.SelectedNode Is Nothing Then
            name = TreeView.SelectedNode.Text
            ' The image key tells the two levels apart. Children carry keys such as "status" or
            ' "protocol", so their parent holds the connection name.
            If TreeView.SelectedNode.SelectedImageKey = "connection" Then
                name = TreeView.SelectedNode.Text
            Else
                name = TreeView.SelectedNode.Parent.Text
            End If
            id = 0
            If (ConnectionNameToID(name, id) = True) Then
                ' The tree is rebuilt even when the delete fails, so it shows whatever the service
                ' still holds.
                If (sec_DeleteConnection(CInt(id)) = 0) Then
                    ShowError("sec_DeleteConnection")
                End If
                RefreshTree()
            End If
        End If

    End Sub
    Private Sub Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add.Click
        Dim result As New AddForm

        ' The main form's DialogResult property holds the dialog's result. It is copied before
        ' Dispose, so checking it afterwards is still valid, and the tree is rebuilt only on OK.
        Me.DialogResult = result.ShowDialog
        result.Dispose()
        If (Me.DialogResult = DialogResult.OK) Then
            RefreshTree()
        End If
    End Sub

    Private Sub Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit.Click
        Dim id As Object
        Dim name As String

        If Not TreeView.SelectedNode Is Nothing Then
            name = TreeView.SelectedNode.Text
            If TreeView.SelectedNode.SelectedImageKey = "connection" Then
                name = TreeView.SelectedNode.Text
            Else
                name = TreeView.SelectedNode.Parent.Text
            End If
            id = 0
            If (ConnectionNameToID(name, id) = True) Then
                Dim result As New EditForm()
                ' id is assigned before ShowDialog, so it is already set for the whole time the
                ' dialog is open. The connection is chosen by the same name lookup as in
                ' Delete_Click.
                result.id = CInt(id)
                Me.DialogResult = result.ShowDialog
                result.Dispose()
                If (Me.DialogResult = DialogResult.OK) Then
                    RefreshTree()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites every field of the caller's structure, which is passed ByRef, with fixed
    ''' defaults. These are serial settings "9600,N,8,1", access values of 4, reconnect enabled, a
    ''' maximum of 25 connections and auth library "auth.dll". Every other flag and string is set to
    ''' zero or empty.
    ''' </summary>
    Public Sub ResetConnectionStruct(ByRef m_connectionData As MainForm.ConnectionData)
        m_connectionData.i_port_sendmode_mode = 0
        m_connectionData.i_port_sendmode_param = 0
        m_connectionData.s_port_settings = "9600,N,8,1"
        m_connectionData.i_protocol_access_read = 4
        m_connectionData.i_protocol_access_write = 4
        m_connectionData.i_protocol_paired_enable = 0
        m_connectionData.i_protocol_telnet_dtr = 0
        m_connectionData.i_protocol_telnet_rts = 0
        m_connectionData.i_protocol_telnet_dcd = 0
        m_connectionData.i_protocol_reconnect_enable = 1
        m_connectionData.i_protocol_reconnect_timeout = 5000
        m_connectionData.i_protocol_portisopen_enable = 0
        m_connectionData.i_protocol_maxconnections_value = 25
        m_connectionData.i_protocol_dynamic_enable = 0
        m_connectionData.i_network_nagle_enable = 0
        m_connectionData.i_network_keepalive_enable = 0
        m_connectionData.i_network_keepalive_timeout = 7000
        m_connectionData.i_network_keepalive_noreply = 1000
        m_connectionData.i_network_break_enable = 0
        m_connectionData.i_network_break_timeout = 10000
        m_connectionData.i_security_crypt_enable = 0
        m_connectionData.s_security_crypt_dll = ""
        m_connectionData.i_security_auth_enable = 0
        m_connectionData.s_security_auth_dll = "auth.dll"
        m_connectionData.s_security_auth_pwd = ""
        m_connectionData.i_proxy_dns = 0
        m_connectionData.i_proxy_host_port = 0
        m_connectionData.s_proxy_auth_user = ""
        m_connectionData.s_proxy_auth_pwd = ""
        m_connectionData.s_proxy_host_name = ""
        m_connectionData.s_proxy_type = ""

        m_connectionData.i_ctrlsconn_dtr = 0
        m_connectionData.i_ctrlsconn_rts = 0
        m_connectionData.i_ctrlsconn_dcd = 0
        m_connectionData.i_ctrldisconn_dtr = 0
        m_connectionData.i_ctrldisconn_rts = 0
        m_connectionData.i_ctrldisconn_dcd = 0
    End Sub

    ''' <summary>
    ''' Appends 37 tag names in the same order as the ConnectionData fields and selects the first,
    ''' "port.settings". The tag for i_protocol_portisopen_enable is written
    ''' "protocol.portopencondition.enable". Items are added, not replaced, so calling this twice on
    ''' one combo box lists each tag twice.
    ''' </summary>
    Public Sub SetComboboxTags(ByVal comboTag As System.Windows.Forms.ComboBox)
        comboTag.Items.Add("port.settings")
        comboTag.Items.Add("port.sendmode.mode")
        comboTag.Items.Add("port.sendmode.param")
        comboTag.Items.Add("protocol.access.read")
        comboTag.Items.Add("protocol.access.write")
        comboTag.Items.Add("protocol.paired.enable")
        comboTag.Items.Add("protocol.telnet.dtr")
        comboTag.Items.Add("protocol.telnet.rts")
        comboTag.Items.Add("protocol.telnet.dcd")
        comboTag.Items.Add("protocol.reconnect.enable")
        comboTag.Items.Add("protocol.reconnect.timeout")
        comboTag.Items.Add("protocol.portopencondition.enable")
        comboTag.Items.Add("protocol.maxconnections.value")
        comboTag.Items.Add("protocol.dynamic.enable")
        comboTag.Items.Add("network.nagle.enable")
        comboTag.Items.Add("network.keepalive.enable")
        comboTag.Items.Add("network.keepalive.timeout")
        comboTag.Items.Add("network.keepalive.noreply")
        comboTag.Items.Add("network.break.enable")
        comboTag.Items.Add("network.break.timeout")
        comboTag.Items.Add("security.auth.dll")
        comboTag.Items.Add("security.auth.pwd")
        comboTag.Items.Add("security.auth.enable")
        comboTag.Items.Add("security.crypt.dll")
        comboTag.Items.Add("security.crypt.enable")
        comboTag.Items.Add("proxy.type")
        comboTag.Items.Add("proxy.dns")
        comboTag.Items.Add("proxy.host.name")
        comboTag.Items.Add("proxy.host.port")
        comboTag.Items.Add("proxy.auth.user")
        comboTag.Items.Add("proxy.auth.pwd")
        comboTag.Items.Add("ctrlsconn.dtr")
        comboTag.Items.Add("ctrlsconn.rts")
        comboTag.Items.Add("ctrlsconn.dcd")
        comboTag.Items.Add("ctrldisconn.dtr")
        comboTag.Items.Add("ctrldisconn.rts")
        comboTag.Items.Add("ctrldisconn.dcd")

        comboTag.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The Status read throws for an unknown service name. The controller is disposed either way,
    ''' and the exception goes to the caller.
    ''' </summary>
    Public Function GetServiceStatus(ByVal strServiceName As String) As _
    ServiceControllerStatus
        Dim scServiceController As ServiceController
        ' A ServiceController built from a name alone refers to a service on the local machine.
        scServiceController = New ServiceController(strServiceName)

        Try
            GetServiceStatus = scServiceController.Status
        Finally
            scServiceController.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Stops with a message if the status of "sec_service" can be read; any exception from that
    ''' read is taken to mean the service isn't installed. Otherwise it runs four programs from the
    ''' application folder in order: the driver installer, then sec_service.exe with REG, install
    ''' and enable. Each step waits for its process to exit, and only a failure to start a process
    ''' stops the later steps. Exit codes are never read.
    ''' </summary>
    Private Sub lnkInstallDriver_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInstallDriver.LinkClicked
        Dim name As String = ""
        Dim pars As String = ""
        Try
            Dim scsServiceStatus As ServiceControllerStatus
            scsServiceStatus = GetServiceStatus("sec_service")

            MsgBox("Service already correctly installed - status: " + Environment.NewLine + _
                scsServiceStatus.ToString(), MsgBoxStyle.Information, "VALNONEX SEC")
            Exit Sub
        Catch ex As System.Exception

        End Try

        Dim proc As Process

        name = Application.StartupPath + "\vspdxp_install.exe"
        pars = "/c ""D19APICAXE Virtual COM Port"""
        Try
            proc = New Process()
            proc.StartInfo.FileName = name
            proc.StartInfo.Arguments = pars
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proc.Start()
            proc.WaitForExit()
            proc.Close()
        Catch
            MessageBox.Show("Could not install drivers from " + name, "Error")
            Return
        End Try


        name = Application.StartupPath + "\sec_service.exe"
        pars = "REG ""Example Licensee Ltd"" ""YOUR-REGISTRATION-KEY"""

        Try
            proc = New Process()
            proc.StartInfo.FileName = name
            proc.StartInfo.Arguments = pars
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proc.Start()
            proc.WaitForExit()
            proc.Close()
        Catch
            MessageBox.Show("Could not register service " + name, "Error")
            Return
        End Try


        name = Application.StartupPath + "\sec_service.exe"
        pars = "install"

        Try
            proc = New Process()
            proc.StartInfo.FileName = name
            proc.StartInfo.Arguments = pars
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proc.Start()
            proc.WaitForExit()
            proc.Close()
        Catch
            MessageBox.Show("Could not start service " + name, "Error")
            Return
        End Try

        name = Application.StartupPath + "\sec_service.exe"
        pars = "enable"

        ' This is the last step, so its catch shows a message without a Return.
        Try
            proc = New Process()
            proc.StartInfo.FileName = name
            proc.StartInfo.Arguments = pars
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            proc.Start()
            proc.WaitForExit()
            proc.Close()
        Catch
            MessageBox.Show("Could not enable service " + name, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Opens sec.pdf from the application folder if it exists, otherwise the online copy through
    ''' the shell's default handler. Any exception, such as having no handler, is swallowed without
    ''' a message.
    ''' </summary>
    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Try
            Dim name As String = ""
            name = Application.StartupPath + "\sec.pdf"

            If Not File.Exists(name) Then
                System.Diagnostics.Process.Start("http://www.vendor.example/docs/sec.pdf")
            Else
                System.Diagnostics.Process.Start(name)
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
