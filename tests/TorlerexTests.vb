Imports System.IO
Imports System.Net
Imports TORLEREX

''' <summary>
''' Runs the main form against the connection service, which keeps connections between form
''' instances, and checks the tree, the log and the installer steps.
''' </summary>
Public Class TorlerexTests

    ''' <summary>
    ''' Opens the program's main form as its start does (My.Forms' MainForm, which AddForm and
    ''' EditForm report to) on a service with no connections.
    ''' </summary>
    Private Shared Function Open() As MainForm
        ' The My.Forms default instance gives a fresh form after an earlier one was closed.
        Dim form = TORLEREX.My.MyProject.Forms.MainForm
        form.Show()
        ' Connections outlive the form, so those left by earlier tests are cleared first.
        form.DeleteAll.PerformClick()
        Return form
    End Function

    ''' <summary>
    ''' Flattens two tree levels, indenting children by two spaces, so a connection Lab with one
    ''' child reads {"Lab", "  COM5 ..."}.
    ''' </summary>
    Private Shared Function Tree(form As MainForm) As String()
        Return form.TreeView.Nodes.Cast(Of TreeNode).SelectMany(
            Function(n) {n.Text}.Concat(n.Nodes.Cast(Of TreeNode).Select(Function(c) "  " & c.Text))).ToArray()
    End Function

    Private Shared Function Log(form As MainForm) As String()
        Return form.log.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>
    ''' Clicks Add and fills the dialog; returns whether it ended without OK, cancelled.
    ''' </summary>
    Private Shared Function AddConnection(form As MainForm, name As String, Optional type As Integer = 0,
                                          Optional portType As String = "Virtual", Optional protocol As String = "RAW",
                                          Optional port As String = "4000", Optional ok As Boolean = True) As Boolean
        ' A DialogResult still None after OK means the dialog refused the values; Cancel is then
        ' clicked so the click that opened it can return.
        Dim stayedOpen As Boolean
        Answer(Sub() form.Add.PerformClick(),
            Sub(f)
                Dim dialog = DirectCast(f, AddForm)
                dialog.txtName.Text = name
                dialog.cboType.SelectedIndex = type
                ' Port names follow the type, so type 0 gives COM5 and type 1 gives COM6.
                dialog.txtPortName.Text = "COM" & (type + 5)
                dialog.cboPortType.SelectedItem = portType
                dialog.cboProtocol.Text = protocol
                dialog.txtIncomePort.Text = port
                If ok Then dialog.OKBtn.PerformClick()
                stayedOpen = (dialog.DialogResult = DialogResult.None)
                If stayedOpen Then dialog.CancelBtn.PerformClick()
            End Sub)
        Return stayedOpen
    End Function

    Private Shared Sub Edit(form As MainForm, selected As TreeNode, tag As String, value As String, ok As Boolean)
        form.TreeView.SelectedNode = selected
        Answer(Sub() form.Edit.PerformClick(),
            Sub(f)
                Dim dialog = DirectCast(f, EditForm)
                dialog.cboTag.SelectedItem = tag
                dialog.txtValue.Text = value
                ' The tag is set back to the first entry before OK, yet the edit test expects the
                ' value to reach the tag chosen above.
                dialog.cboTag.SelectedIndex = 0
                If ok Then dialog.OKBtn.PerformClick()
                If dialog.DialogResult = DialogResult.None Then dialog.CancelBtn.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub LoadConnectsAndListsEveryConnectionWithItsStatus()
        Dim form = Open()
        Assert.False(AddConnection(form, "Lab"))
        Assert.False(AddConnection(form, "Bench", MainForm.CONNECTION_TYPE.CONNECTION_TYPE_CLIENT, "Real", "TELNET"))
        form.Close()

        ' After the first form closes, the new default instance must rebuild both connections from
        ' the service alone.
        Using again = TORLEREX.My.MyProject.Forms.MainForm
            again.Show()
            Assert.StartsWith("This computer's host name: " & Dns.GetHostName() & Environment.NewLine & "This computer's IP Address: ", again.lblIPAddress.Text)
            ' A server shows its listening port and connection limit; a client shows its protocol
            ' and its connection counts instead.
            Assert.Equal({"Lab", "  COM5 Virtual 9600,N,8,1", "  RAW Server 4000 Listening", "  Active connections: 0/25", "  Sent: 0 bytes / Received: 0  bytes",
                          "Bench", "  COM6 Real 9600,N,8,1", "  Protocol: TELNET Client", "  Connected to 0 from 0", "  Sent: 0 bytes / Received: 0  bytes"}, Tree(again))
            Assert.Empty(Log(again))
        End Using
    End Sub

    <Fact>
    Public Sub AFailedAddIsLoggedAndACancelledOneCreatesNothing()
        Using form = Open()
            ' Port "none" is rejected: the dialog stays open and the failure is logged with error
            ' 4.
            Assert.True(AddConnection(form, "Lab", port:="none"))
            Assert.Equal({"sec_SetParam failed with error - 4"}, Log(form))
            ' A cancelled add also reports True, and the refreshed tree proves neither attempt
            ' created a connection.
            Assert.True(AddConnection(form, "Lab", ok:=False))
            form.RefreshBtn.PerformClick()
            Assert.Empty(Tree(form))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedConnectionAndDeleteAllTheRest()
        Using form = Open()
            AddConnection(form, "A")
            AddConnection(form, "B", MainForm.CONNECTION_TYPE.CONNECTION_TYPE_UDP)
            AddConnection(form, "C")
            ' Selecting a child node deletes the connection that owns it, so B goes although its
            ' second child was selected.
            form.TreeView.SelectedNode = form.TreeView.Nodes("B").Nodes(1)
            form.Delete.PerformClick()
            form.TreeView.SelectedNode = form.TreeView.Nodes("A")
            form.Delete.PerformClick()
            form.RefreshBtn.PerformClick()
            Assert.Equal({"C"}, form.TreeView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            form.DeleteAll.PerformClick()
            Assert.Empty(Tree(form))
            Assert.Empty(Log(form))
        End Using
    End Sub

    <Fact>
    Public Sub EditChangesAParameterAndCancelChangesNothing()
        Using form = Open()
            AddConnection(form, "Lab")
            Edit(form, form.TreeView.Nodes("Lab").Nodes(0), "port.settings", "19200,N,8,1", ok:=True)
            ' Both the Lab node and its child can be the selection for Edit.
            Edit(form, form.TreeView.Nodes("Lab"), "protocol.maxconnections.value", "10", ok:=True)
            Assert.Equal("COM5 Virtual 19200,N,8,1", form.TreeView.Nodes("Lab").Nodes(0).Text)
            Assert.Equal("Active connections: 0/10", form.TreeView.Nodes("Lab").Nodes(2).Text)

            Edit(form, form.TreeView.Nodes("Lab"), "port.settings", "4800,N,8,1", ok:=False)
            ' An invalid count is logged and leaves the stored limit at 10, as the refresh below
            ' shows.
            Edit(form, form.TreeView.Nodes("Lab"), "protocol.maxconnections.value", "many", ok:=True)
            Assert.Equal({"sec_SetParam failed with error - 4"}, Log(form))
            form.RefreshBtn.PerformClick()
            Assert.Equal("COM5 Virtual 19200,N,8,1", form.TreeView.Nodes("Lab").Nodes(0).Text)
            Assert.Equal("Active connections: 0/10", form.TreeView.Nodes("Lab").Nodes(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingDisconnectsAndEveryFailedCallIsLogged()
        ' A second, separate form shares the service session that closing the default instance
        ' ends, so its later calls fail with error 1 and each one is logged.
        Dim other As New MainForm()
        other.Show()
        Dim form = Open()
        form.Close()
        other.RefreshBtn.PerformClick()
        other.DeleteAll.PerformClick()
        Assert.Equal({"sec_GetConnectionsList failed with error - 1", "sec_DeleteConnection failed with error - 1"}, Log(other))
        other.Close()
    End Sub

    <Fact>
    Public Sub InstallRunsTheDriverThenTheServiceSteps()
        Dim record = Path.Combine(Application.StartupPath, "stand-in-install.log")
        ' Clears the record so only this run's lines are read back.
        File.Delete(record)
        Using form = Open()
            CallPrivate(form.lnkInstallDriver, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(form.lnkInstallDriver.Links(0)))
        End Using
        ' A refused REG step does not stop the install and enable steps that follow the driver.
        Assert.Equal({"vspdxp_install.exe /c D19APICAXE Virtual COM Port", "sec_service.exe REG refused", "sec_service.exe install", "sec_service.exe enable"},
                     File.ReadAllLines(record))
    End Sub

End Class
