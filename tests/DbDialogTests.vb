' The database and table dialogs, each opened from the main window as a user opens it.
Public Class DbDialogTests
    ''' <summary>
    ''' Every test rebuilds this database with `FreshDb` before it starts, so no test depends on
    ''' another's leftovers.
    ''' </summary>
    Private Const Db As String = "dd_main"

    ' On the UI thread: clicks the main window's button and lets act use the dialog it opens;
    ' the dialog is closed afterwards.
    Private Shared Sub InDialog(Of T As Form)(click As Action, act As Action(Of T))
        ' Exceptions thrown inside the queued callback do not reach the test directly, so one is
        ' kept here and rethrown once `click` returns.
        Dim failure As Exception = Nothing
        Dim seen As Boolean = False
        ' `BeginInvoke` queues `act` on the dialog's own message loop, so it runs after the dialog
        ' is showing. `f.Close` then ends the modal loop, which lets `click` return.
        UI.OnModal = Sub(f) f.BeginInvoke(Sub()
                                              seen = True
                                              Try
                                                  act(CType(f, T))
                                              Catch ex As Exception
                                                  failure = ex
                                              End Try
                                              f.Close()
                                          End Sub)
        click()
        UI.OnModal = Nothing
        ' Fails the test when the click opened no dialog, because then `act` never ran and nothing
        ' was checked.
        Assert.True(seen)
        If failure IsNot Nothing Then Throw failure
    End Sub

    ' On the UI thread: the main window on the database, its Management tab (the dialogs' buttons) shown.
    Private Shared Function MainOnManagement() As frmSelectionPanel
        Dim m = Session.MainWindow(Db)
        ' `PerformClick` does nothing on a button that cannot be selected, so the tab holding the
        ' dialog buttons must be the one shown.
        m.TabControl3.SelectedTab = m.TabManagement
        Return m
    End Function

    Private Shared Function Names(n As TreeNode) As List(Of String)
        Return n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Text).ToList()
    End Function

    ''' <summary>
    ''' Joins each row's fields with spaces and then the rows with spaces. One matching database
    ''' gives "dd_d2"; no rows gives "".
    ''' </summary>
    Private Shared Function Rows(db As String, sql As String) As String
        Return String.Join(" ", Maria.Rows(db, sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    <Fact>
    Public Sub New_database_creates_it_and_an_empty_name_does_nothing()
        Maria.FreshDb(Db)
        ' Drops `dd_d2` first, so creating it in the dialog cannot collide with a copy left from
        ' an earlier run.
        Maria.Exec("", "DROP DATABASE IF EXISTS dd_d2")
        UI.Run(Sub()
                   Dim main = MainOnManagement()
                   InDialog(Of db_new)(AddressOf main.btnAddDb.PerformClick,
                       Sub(d)
                           ' Clicking Add with the name box empty must show no message at all.
                           Dim count = UI.Messages.Count
                           d.btnAdd.PerformClick()
                           Assert.Equal(count, UI.Messages.Count)
                           d.txtdatabase.Text = "dd_d2"
                           d.btnAdd.PerformClick()
                           Assert.Equal("New database info|New database 'dd_d2' was added", UI.LastMessage())
                           d.btnRefresh.PerformClick()
                           ' Node 0 is the tree's root, and its children are the database names
                           ' read on refresh.
                           Assert.Contains("dd_d2", Names(d.TreeView1.Nodes(0)))
                       End Sub)
               End Sub)
        ' Checks directly against the server, after the UI has closed, that the database exists.
        Assert.Equal("dd_d2", Rows("", "SHOW DATABASES LIKE 'dd_d2'"))
    End Sub

    <Fact>
    Public Sub New_database_from_the_login_window_on_a_first_run_uses_the_login()
        Maria.Exec("", "DROP DATABASE IF EXISTS m17_first")
        ' Empties the connection settings file, giving the login window the first-run case this
        ' test needs; the test then waits for its new-database button to show.
        IO.File.WriteAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "My settings", "Cfg", "NORVEDEX_Cnn.ini"), "")
        UI.Run(Sub()
                   Dim login = Session.LoginWindow()
                   UI.WaitFor(Function() login.btnAddDb.Visible)
                   InDialog(Of db_new)(AddressOf login.btnAddDb.PerformClick,
                       Sub(d)
                           d.txtdatabase.Text = "m17_first"
                           d.btnAdd.PerformClick()
                       End Sub)
                   login.Hide()
               End Sub)
        Assert.Equal("m17_first", Rows("", "SHOW DATABASES LIKE 'm17_first'"))
    End Sub

    <Fact>
    Public Sub Delete_database_drops_another_database_after_Yes()
        Maria.FreshDb(Db)
        Maria.FreshDb("dd_d2")
        UI.Run(Sub()
                   Dim main = MainOnManagement()
                   InDialog(Of db_delete)(AddressOf main.btnDeleteDb.PerformClick,
                       Sub(d)
                           d.btnRefresh.PerformClick()
                           ' Picks `dd_d2` among the root's children after a refresh, so the
                           ' delete acts on that database and not on `dd_main`.
                           d.TreeView1.SelectedNode = d.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "dd_d2")
                           d.btnDelete.PerformClick()
                       End Sub)
                   ' The last two messages must be the confirmation question followed by the
                   ' deletion notice, in that order.
                   Assert.Equal({"Delete database|Do you want to delete database 'dd_d2'?", "Delete database info|Database 'dd_d2' was deleted"}, UI.Messages.Skip(UI.Messages.Count - 2))
               End Sub)
        ' An empty result means the server no longer lists `dd_d2`.
        Assert.Equal("", Rows("", "SHOW DATABASES LIKE 'dd_d2'"))
    End Sub

    <Fact>
    Public Sub Delete_table_drops_the_table_picked_in_its_tree()
        Maria.FreshDb(Db, "CREATE TABLE t1 (id INT)", "CREATE TABLE t3 (id INT)")
        UI.Run(Sub()
                   Dim main = MainOnManagement()
                   InDialog(Of table_delete)(AddressOf main.btnDeleteTable.PerformClick,
                       Sub(d)
                           d.btnRefresh.PerformClick()
                           d.TreeView1.SelectedNode = d.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "t3")
                           d.btnDelete.PerformClick()
                       End Sub)
                   Assert.Equal("Delete table info|Table 't3' was deleted", UI.LastMessage())
               End Sub)
        ' Only `t1` remains, so the drop removed exactly the table picked in the tree.
        Assert.Equal("t1", Rows(Db, "SHOW TABLES"))
    End Sub

    <Fact>
    Public Sub Advanced_pane_runs_typed_SQL_and_shows_the_servers_cause()
        Maria.FreshDb(Db)
        UI.Run(Sub()
                   Dim main = MainOnManagement()
                   InDialog(Of table_delete)(AddressOf main.btnDeleteTable.PerformClick,
                       Sub(d)
                           ' Opens the advanced pane, which holds the SQL box and the Execute
                           ' button.
                           d.btnAdvanced.PerformClick()
                           d.RichTextBox1.Text = "CREATE TABLE t5 (id INT)"
                           d.btnExecute.PerformClick()
                           Assert.Equal("Execute info|SQL statement was executed", UI.LastMessage())
                           d.RichTextBox1.Text = "DROP TABLE nosuch"
                           d.btnExecute.PerformClick()
                           ' A failed statement reports the "Execute info" title, then the error
                           ' text, a new line and "Cause : " followed by the server's error. The
                           ' server's error names the missing table in both the message and
                           ' `txtresult`.
                           Assert.StartsWith("Execute info|Error executing SQL statement" & vbNewLine & "Cause : ", UI.LastMessage())
                           Assert.Contains("nosuch", UI.LastMessage())
                           Assert.Contains("nosuch", d.txtresult.Text)
                       End Sub)
               End Sub)
        ' `t5` exists because the first statement ran; the failed `DROP` changed nothing.
        Assert.Equal("t5", Rows(Db, "SHOW TABLES"))
    End Sub

    <Fact>
    Public Sub Update_table_adds_and_drops_a_column_of_the_table_last_opened()
        Maria.FreshDb(Db, "CREATE TABLE t1 (id INT)")
        UI.Run(Sub()
                   Dim main = MainOnManagement()
                   ' Opening `t1` makes it the table last opened, which the update dialog shows in
                   ' brackets as its current table.
                   Session.OpenTable(main, "t1")
                   InDialog(Of table_update)(AddressOf main.btnUpdateTable.PerformClick,
                       Sub(d)
                           Assert.Equal("[t1]", d.txtcurrenttable.Text)
                           ' `RadioButton1` with Select chooses adding a column. Name, type and
                           ' length are filled in, then Preview, Add1 and Execute are clicked in
                           ' that order. The `[nvarchar]` of length 30 shows up on the server as
                           ' `varchar(30)`.
                           d.RadioButton1.Checked = True
                           d.btnSelect.PerformClick()
                           d.txtcolumn.Text = "note"
                           d.ComboBox1.Text = "[nvarchar]"
                           d.txtlength.Text = "30"
                           d.btnPreview.PerformClick()
                           d.btnAdd1.PerformClick()
                           d.btnExecute.PerformClick()
                           Assert.Equal("New table info|Column 'note' was updated", UI.LastMessage())
                           Assert.Contains("note varchar(30)", Rows(Db, "SHOW COLUMNS FROM t1"))
                           ' `RadioButton2` with Select chooses dropping a column. The tree is
                           ' refreshed so it lists `t1`'s columns, including the new `note`,
                           ' before `note` is picked.
                           d.RadioButton2.Checked = True
                           d.btnSelect.PerformClick()
                           d.btnRefresh.PerformClick()
                           d.TreeView1.SelectedNode = d.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "note")
                           d.btnPreview.PerformClick()
                           d.btnAdd1.PerformClick()
                           d.btnExecute.PerformClick()
                           Assert.Equal("New table info|Column 'note' was updated", UI.LastMessage())
                       End Sub)
               End Sub)
        ' The column list of `t1` no longer contains `note` once the dialog has closed.
        Assert.DoesNotContain("note", Rows(Db, "SHOW COLUMNS FROM t1"))
    End Sub
End Class
