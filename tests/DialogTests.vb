' The main window's four small dialogs, each opened by its own button as a user opens it.
Public Class DialogTests
    ' On the UI thread: runs the main window's click handler (its buttons sit on panels a test
    ' does not show, where PerformClick does nothing) and lets act fill in and use the dialog it
    ' opens; the dialog is closed afterwards.
    Private Shared Sub InDialog(Of T As Form)(main As frmSelectionPanel, handler As String, act As Action(Of T))
        ' Exceptions thrown by act inside the queued callback would not reach the test, so they
        ' are kept here and thrown again after the dialog has closed.
        Dim failure As Exception = Nothing
        ' Set only when a modal form reached the hook, so Assert.True(seen) fails a handler that
        ' opened no dialog at all.
        Dim seen As Boolean = False
        ' BeginInvoke queues act on the dialog's own thread, so act runs once the hook has
        ' returned and the dialog is pumping messages, with its controls already in place.
        UI.OnModal = Sub(f) f.BeginInvoke(Sub()
                                              seen = True
                                              Try
                                                  act(CType(f, T))
                                              Catch ex As Exception
                                                  failure = ex
                                              End Try
                                              ' Outside the Try, so the dialog closes even when
                                              ' act fails and the handler's call can come back.
                                              f.Close()
                                          End Sub)
        ' The handler is called with the main window as sender, as its own click would raise it.
        UI.CallPrivate(main, handler, main, EventArgs.Empty)
        ' Cleared right away so a later dialog in the same test is not answered by this act.
        UI.OnModal = Nothing
        Assert.True(seen)
        ' Thrown only after the window is back, so a failed assertion inside act fails the test.
        If failure IsNot Nothing Then Throw failure
    End Sub

    <Fact>
    Public Sub New_table_creates_it_and_the_tree_shows_it()
        Maria.FreshDb("dg_newtable")
        UI.Run(Sub()
                   Dim main = Session.MainWindow("dg_newtable")
                   InDialog(Of table_new)(main, "btnNewTable_Click_1",
                       Sub(d)
                           d.txttable.Text = "t2"
                           d.txtcolumn.Text = "id"
                           ' The item text must equal a list entry exactly, trailing space
                           ' included.
                           d.ComboBox1.SelectedItem = "[int] "
                           d.CheckBox1.Checked = True
                           ' Each Add takes the column fields as they stand, so two Adds with
                           ' fields refilled in between give the two columns checked at the end.
                           d.btnAdd.PerformClick()
                           d.txtcolumn.Text = "name"
                           d.ComboBox1.SelectedItem = "[nvarchar]"
                           d.txtlength.Text = "20"
                           d.btnAdd.PerformClick()
                           d.btnCreate.PerformClick()
                       End Sub)
                   ' LastMessage joins a message's title and text with "|".
                   Assert.Equal("New table info|Table 't2' was created", UI.LastMessage())
                   ' The tree is refreshed first, since the new table shows up only after that;
                   ' its tables sit two levels down, under Nodes(0).Nodes(0).
                   main.ToolStripButton5.PerformClick()
                   Assert.Contains("t2", main.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
               End Sub)
        ' Read straight from the server after UI.Run returns: fields 0-2 of SHOW COLUMNS are
        ' Field, Type and Null, so the length typed as 20 comes back as "varchar(20)".
        Dim cols = Maria.Rows("dg_newtable", "SHOW COLUMNS FROM t2").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString & " " & r(2).ToString)
        Assert.Equal({"id int(11) NO", "name varchar(20) YES"}, cols)
    End Sub

    <Fact>
    Public Sub Add_user_can_log_in_and_Delete_user_ends_that()
        Maria.FreshDb("dg_users")
        UI.Run(Sub()
                   Dim main = Session.MainWindow("dg_users")
                   InDialog(Of frm_adduser)(main, "btnAddUser_Click",
                       Sub(d)
                           d.txtlogin.Text = "dg_user1"
                           ' The quote in the password has to survive the statements the dialog
                           ' sends, because both logins below use this same text.
                           d.txtpassword.Text = "Pa'ss1"
                           d.btnAdd.PerformClick()
                           Assert.Contains("dg_user1", d.lstLogins.Items.Cast(Of String))
                           Assert.Contains("dg_user1", d.lstUsers.Items.Cast(Of String))
                       End Sub)
                   ' Signing in as the new user proves the login exists; the window is hidden once
                   ' the message is recorded.
                   Session.LoginWindow("Pa'ss1", "dg_user1").Hide()
                   Assert.Equal("Login info|Connected: dg_user1", UI.LastMessage())
                   InDialog(Of frm_adduser)(main, "btnDeleteUser_Click",
                       Sub(d)
                           ' The Delete button opens the same dialog as Add, on its third tab
                           ' (index 2).
                           Assert.Equal(2, d.TabControl1.SelectedIndex)
                           d.cboUser.SelectedItem = "dg_user1"
                           ' The kit answers Mono's message boxes with OK only (their buttons sit in an
                           ' array), so the confirmation is answered Yes here, before the kit sees it.
                           d.BeginInvoke(Sub() Application.OpenForms.Cast(Of Form).First(Function(m) m.GetType.Name = "MessageBoxForm").DialogResult = DialogResult.Yes)
                           ' The Yes answer queued just above runs only when the confirmation box
                           ' pumps messages, so it must be queued before this click.
                           d.btnDelete.PerformClick()
                           Assert.DoesNotContain("dg_user1", d.lstLogins.Items.Cast(Of String))
                       End Sub)
                   Assert.Equal("Delete user info|User 'dg_user1' was deleted", UI.LastMessage())
                   ' The same credentials must now fail, which shows the login itself was dropped
                   ' and not just removed from the list.
                   Session.LoginWindow("Pa'ss1", "dg_user1").Hide()
                   Assert.StartsWith("Login info|Error login to server", UI.LastMessage())
               End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_the_version_and_Connection_Status_the_server_and_user()
        Maria.FreshDb("dg_status")
        UI.Run(Sub()
                   Dim main = Session.MainWindow("dg_status")
                   InDialog(Of About)(main, "btnAbout_Click",
                       Sub(d) Assert.Matches("^Version \d+\.\d+\.\d+\.\d+$", d.lblVersion.Text))
                   ' Only the user name is compared exactly; the server label just has to be
                   ' non-empty.
                   InDialog(Of frmHello)(main, "ToolStripButton6_Click_1",
                       Sub(d)
                           Assert.NotEqual("", d.lblServer.Text)
                           Assert.Equal("sa", d.lblUser.Text)
                       End Sub)
               End Sub)
    End Sub
End Class
