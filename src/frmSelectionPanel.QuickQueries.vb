' Runs one-off SQL Server queries against the table named in txthidetable, using the connection
' string in txthidecnn. Each result is shown in the DataGridView that is the first control of
' TabControl2's selected tab. Every query method follows the same path: build the SQL text, put a
' new connection into the shared con field, fill a new DataSet into ds through adap, write a row
' count to lblAllCount, bind the first table through a new BindingSource that BindingNavigator1
' also holds, then call setrownumber to style and number the grid. Each method catches its own
' errors and reports them in a message box. The remaining handlers wire keyboard shortcuts, a
' progress-bar timer, tooltips, a tree-node reset and two radio buttons that gate cbotop.
Imports System.Data.SqlClient

Partial Public Class frmSelectionPanel
    Inherits Form

    ''' <summary>
    ''' Runs AVG over the column chosen in ToolStripComboBox14 and shows the single result row in
    ''' the selected tab's grid. Any failure is reported in a message.
    ''' </summary>
    Private Sub avg()
        Dim result As Integer
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Dim tab As String
        tab = TabControl2.SelectedTab.Text
        Try
            ' con, cmd, adap and ds are form-level fields. Every quick query replaces those it
            ' uses, so they hold only the last query's objects.
            con = New SqlConnection(txthidecnn.Text)
            ' The chosen column is wrapped in brackets with each ] doubled, so a column named a]b
            ' becomes [a]]b]. The table text is appended as it stands and must already be valid in
            ' a FROM clause.
            query = "Select AVG([" & ToolStripComboBox14.SelectedItem.ToString.Replace("]", "]]") & "]) from " & txthidetable.Text
            con.Open()
            cmd = New SqlCommand(query, con)
            adap = New SqlDataAdapter(cmd)
            ' ExecuteScalar runs the query once only to convert its value. On an empty table or an
            ' all-NULL column, AVG returns NULL, which arrives as DBNull and makes Convert.ToInt32
            ' throw. The catch then shows the message and the grid keeps what it showed before.
            result = Convert.ToInt32(cmd.ExecuteScalar())
            ds = New DataSet
            ' Fill sends the same SELECT a second time, and its one-row, one-column table is what
            ' the grid displays. The connection is already open here, so Fill leaves it open.
            adap.Fill(ds, "CustomTable")
            ' A single aggregate row gives the text "1 - 1 of 1 rows fetched".
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            ' The DataTable is already filled and needs no open connection, so the command and
            ' connection are released before binding.
            cmd.Dispose()
            con.Close()

            dt = ds.Tables(0)
            ' The selected tab's first control must be a DataGridView; any other control makes
            ' this cast throw into the catch.
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            ' Binding through bsource replaces the DataTable set just above. Because
            ' BindingNavigator1 holds the same BindingSource, its position buttons and the grid's
            ' current row move together.
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            ' setrownumber runs after binding so the rows it numbers already exist; here it labels
            ' the single row 1.
            setrownumber((TabControl2.SelectedTab.Controls(0)))

        Catch ex As Exception
            ' If the New SqlConnection line itself throws, con still holds the previous query's
            ' connection and that one is closed instead. Closing an already closed connection has
            ' no effect.
            If con IsNot Nothing Then con.Close()
            MsgBox("Average cannot be calculated" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Average info")
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as avg, with SUM on ToolStripComboBox12's column.
    ''' </summary>
    Private Sub sum()
        Dim result As Integer
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Dim tab As String
        tab = TabControl2.SelectedTab.Text
        Try
            con = New SqlConnection(txthidecnn.Text)
            query = "Select SUM ([" & ToolStripComboBox12.SelectedItem.ToString.Replace("]", "]]") & "]) from " & txthidetable.Text
            con.Open()
            cmd = New SqlCommand(query, con)
            adap = New SqlDataAdapter(cmd)
            ' A NULL sum from an empty table or an all-NULL column throws on conversion, as in
            ' avg. A total outside the Int32 range, for example 3,000,000,000, raises an overflow
            ' in Convert.ToInt32, which the catch also reports as a failed sum.
            result = Convert.ToInt32(cmd.ExecuteScalar())
            ds = New DataSet
            ' The grid shows the filled row, not the converted result, so a decimal sum keeps its
            ' fraction on screen.
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            cmd.Dispose()
            con.Close()

            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))

        Catch ex As Exception
            ' Same close rule as avg: this can close an older connection if the new one was never
            ' created.
            If con IsNot Nothing Then con.Close()
            MsgBox("Sum cannot be calculated" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Sum info")
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as avg, with MAX on ToolStripComboBox13's column.
    ''' </summary>
    Private Sub max()
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Dim tab As String
        tab = TabControl2.SelectedTab.Text
        Try
            con = New SqlConnection(txthidecnn.Text)
            query = "Select MAX ([" & ToolStripComboBox13.SelectedItem.ToString.Replace("]", "]]") & "]) from " & txthidetable.Text
            con.Open()
            cmd = New SqlCommand(query, con)
            adap = New SqlDataAdapter(cmd)
            ' This method has no ExecuteScalar step. A NULL maximum from an empty table therefore
            ' appears as one row with an empty cell rather than as an error.
            ds = New DataSet
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            cmd.Dispose()
            con.Close()

            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Maximum cannot be found" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Max info")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as max, with MIN on ToolStripComboBox11's column. A NULL minimum likewise shows as
    ''' an empty cell.
    ''' </summary>
    Private Sub min()
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Dim tab As String
        tab = TabControl2.SelectedTab.Text
        Try
            con = New SqlConnection(txthidecnn.Text)
            ' Same bracket quoting as the other aggregates; the table text is used unchanged.
            query = "Select MIN ([" & ToolStripComboBox11.SelectedItem.ToString.Replace("]", "]]") & "]) from " & txthidetable.Text
            con.Open()
            cmd = New SqlCommand(query, con)
            adap = New SqlDataAdapter(cmd)
            ds = New DataSet
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            cmd.Dispose()
            con.Close()
            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Minimum cannot be found" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Min info")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the first 250 rows with every column.
    ''' </summary>
    Private Sub Top250ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Top250ToolStripMenuItem.Click
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim i As Integer = 0
        Dim tab As String
        Dim query As String
        tab = TabControl2.SelectedTab.Text
        Try
            con = New SqlConnection(txthidecnn.Text)
            query = "Select TOP 250 * from " & txthidetable.Text
            ' Given a SQL string and a connection, the adapter builds its own select command, so
            ' the cmd field still holds the last aggregate's command.
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            ' Opening before Fill keeps the connection open until the explicit Close below. Had it
            ' been closed, Fill would open and close it by itself.
            con.Open()
            adap.Fill(ds, "CustomTable")
            ' With fewer than 250 rows, for example 40, the label reads "1 - 40 of 40 rows
            ' fetched". The count never exceeds 250.
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))

            ' Unlike the aggregates, the connection stays open through binding and styling. If
            ' either throws, the catch is what closes it.
            con.Close()

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Top 250 rows cannot be loaded" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Top 250 info")
        End Try
    End Sub

    ''' <summary>
    ''' Loads at most 50 values of the single column chosen in ToolStripComboBox5. There is no ORDER
    ''' BY, so the server decides which rows come back.
    ''' </summary>
    Private Sub top50()
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Try
            con = New SqlConnection(txthidecnn.Text)
            ' For a column named Name this builds "Select TOP 50 [Name] from " followed by the
            ' table text.
            query = "Select TOP 50 " & "[" & ToolStripComboBox5.SelectedItem.ToString.Replace("]", "]]") & "] from " & txthidetable.Text
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            ' The connection is closed right after Fill, before any grid work.
            con.Close()
            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))
            ' Only the single-column top queries call all_handler, after the grid is bound and
            ' numbered. Any exception from it is reported as a failed load, even though the grid
            ' is already filled.
            all_handler()


        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Top 50 values cannot be loaded" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Top 50 info")
        End Try
    End Sub

    ''' <summary>
    ''' Same as top50, with up to 100 rows from ToolStripComboBox6's column.
    ''' </summary>
    Private Sub top100()
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Try
            con = New SqlConnection(txthidecnn.Text)
            query = "Select TOP 100 " & "[" & ToolStripComboBox6.SelectedItem.ToString.Replace("]", "]]") & "] from " & txthidetable.Text
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            ' This label has no " rows fetched" suffix, so a full result reads "1 - 100 of 100".
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
            con.Close()
            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))
            all_handler()

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Top 100 values cannot be loaded" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Top 100 info")
        End Try
    End Sub

    ''' <summary>
    ''' Same as top50, with up to 250 rows from ToolStripComboBox7's column. Unlike the Top 250 menu
    ''' handler, it selects one column and then calls all_handler.
    ''' </summary>
    Private Sub top250()
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Try
            con = New SqlConnection(txthidecnn.Text)
            query = "Select TOP 250 " & "[" & ToolStripComboBox7.SelectedItem.ToString.Replace("]", "]]") & "] from " & txthidetable.Text
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            con.Close()
            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))
            all_handler()

        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Top 250 values cannot be loaded" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Top 250 info")
        End Try
    End Sub

    ''' <summary>
    ''' Same as top50, with up to 1000 rows from ToolStripComboBox8's column.
    ''' </summary>
    Private Sub top1000()
        Dim dt As DataTable
        Dim bsource As BindingSource
        Dim query As String
        Try
            con = New SqlConnection(txthidecnn.Text)
            query = "Select TOP 1000 " & "[" & ToolStripComboBox8.SelectedItem.ToString.Replace("]", "]]") & "] from " & txthidetable.Text
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = "1" & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
            con.Close()
            dt = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt

            bsource = New BindingSource()
            bsource.DataSource = dt
            Me.BindingNavigator1.BindingSource = bsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
            setrownumber((TabControl2.SelectedTab.Controls(0)))
            all_handler()


        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Top 1000 values cannot be loaded" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Top 1000 info")
        End Try
    End Sub

    ''' <summary>
    ''' Each tick advances ProgressBar1 by 8 and hides the search controls while the bar is visible.
    ''' Increment clamps at Maximum, so from 0 the bar reads 96 after 12 ticks and 100 on the 13th.
    ''' At that point the timer stops and the controls come back.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ProgressBar1.Increment(8)
        ProgressBar1.UseWaitCursor = True
        ' Minimum and Maximum are set after Increment, so the first tick uses whatever range the
        ' bar already had.
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100

        txtBuscar.Visible = False
        Panel5.Visible = False
        ' btnRefreshtable is hidden on every tick, but the finishing branch below does not show it
        ' again.
        btnRefreshtable.Visible = False
        btnSearch.Visible = False
        ProgressBar1.Visible = True
        Dim value As Integer = ProgressBar1.Value
        ' The exact test on 100 depends on the clamp. Nothing here resets Value, so if Timer1 is
        ' started again with the bar still at 100, it stops on its first tick.
        If (value = 100) Then
            Timer1.Stop()
            ProgressBar1.Visible = False
            txtBuscar.Visible = True
            btnSearch.Visible = True
            Panel5.Visible = True
        End If


    End Sub
    ''' <summary>
    ''' txtvalor has two KeyDown handlers, this one and txtADVSearch_ESC. Each checks its own key,
    ''' so Enter clicks btnSearching and Escape empties the box.
    ''' </summary>
    Private Sub txtADVSearch_ENTER(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvalor.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSearching.PerformClick()
        End If

    End Sub

    Private Sub txtADVSearch_ESC(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtvalor.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtvalor.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Escape in txtTest clicks btnEsc, which resets the table nodes, clears txtTest and swaps the
    ''' tree search buttons back.
    ''' </summary>
    Private Sub esc_txtsearchtree(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTest.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnEsc.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' txtBuscar also has Search_keydown. This handler reacts only to Escape and leaves Enter to
    ''' the other one.
    ''' </summary>
    Private Sub esc_txtsearch(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtBuscar.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Enter always clicks btnSearch. When the selected tab's text is "Webpage", it first sends
    ''' txtBuscar's text to a web search in that tab's browser.
    ''' </summary>
    Private Sub Search_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TabControl2.SelectedTab.Text = "Webpage" Then
                ' The cast requires the Webpage tab's first control to be a WebBrowser. Any other
                ' control throws here, and this handler has no catch.
                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Navigate("https://www.google.com/?hl=en#hl=en&q=" & txtBuscar.Text)
                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True
            End If
            btnSearch.PerformClick()
        End If

    End Sub


    ''' <summary>
    ''' Enter in TreeView1 does no work itself; it only starts Timer2.
    ''' </summary>
    Private Sub treeview_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Timer2.Start()
        End If
    End Sub


    Private Sub txtCellContent_ESC(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCellContent.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtCellContent.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves BindingNavigator1 to the next record. The navigator follows the BindingSource
    ''' from the most recent query, so it steps through that grid's rows.
    ''' </summary>
    Private Sub txtCellContent_ENTER(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCellContent.KeyDown
        If e.KeyCode = Keys.Enter Then
            BindingNavigatorMoveNextItem.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Clears the selection and txtBuscar, then sets every cell of the selected tab's grid to a
    ''' white background. A cell's own style outranks the row and alternating-row styles from
    ''' setrownumber, so after this call all rows are white instead of alternating. Errors are shown
    ''' as a bare message.
    ''' </summary>
    Private Sub refresh1()
        Try
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).ClearSelection()
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).Refresh()
            txtBuscar.Clear()
            ' y indexes rows and x indexes columns. With 3 columns, x walks 0, 1, 2 and is reset
            ' to 0 before y moves to the next row.
            Dim y As Integer = 0
            Dim x As Integer = 0
            Dim row As DataGridViewRow
            Dim column As DataGridViewColumn
            Dim cell As DataGridViewCell
            ' The grid is cast again on every access, so the first control of the selected tab
            ' must stay a DataGridView for the whole loop.
            For Each row In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                For Each column In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                    cell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Item(y).Cells(x)
                    cell.Style.BackColor = Color.White
                    x += 1
                Next
                x = 0
                y += 1
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the shared ToolTip1 timing and look, then gives each toolbar button a tip made of a
    ''' title line, a description, a separator line and an F1 hint.
    ''' </summary>
    Private Sub tooltips()

        ' Delays are in milliseconds: 400 before a tip appears, 5000 before it hides, and 200
        ' before the next tip when the pointer moves between controls.
        ToolTip1.AutoPopDelay = 5000
        ToolTip1.InitialDelay = 400
        ToolTip1.ReshowDelay = 200
        ToolTip1.BackColor = Color.Yellow
        ToolTip1.ForeColor = Color.Black
        ToolTip1.ToolTipTitle = "ELRANEX SQL Pro Plus Edition"
        ' ShowAlways lets tips appear even when the form is not the active window.
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(btnSave, _
                       "Save function" & vbCrLf & "Saves your changes made in the current table." & vbCrLf & _
                "____________________________________________" & vbCrLf & _
                           "For more help, please press F1")
        ToolTip1.SetToolTip(btnRollBack, _
                "Roll back function" & vbCrLf & "Goes back to all changes made since the current table was loaded or it was last saved." & vbCrLf & _
                "____________________________________________" & vbCrLf & _
                           "For more help, please press F1")
        ToolTip1.SetToolTip(btnReload, _
                   "Reload function" & vbCrLf & "Loads latest changes made in the current table." & vbCrLf & _
                   "____________________________________________" & vbCrLf & _
                             "For more help, please press F1")
        ToolTip1.SetToolTip(btnAddUser, _
                "Add User function" & vbCrLf & "Adds a new login and a user for it to the current database." & vbCrLf & _
                "____________________________________________" & vbCrLf & _
                          "For more help, please press F1")
        ToolTip1.SetToolTip(btnDeleteUser, _
                 "Delete User function" & vbCrLf & "Deletes a user of the current database and its login." & vbCrLf & _
                 "____________________________________________" & vbCrLf & _
                           "For more help, please please press F1")
        ToolTip1.SetToolTip(btnAddDb, _
                 "Add Database function" & vbCrLf & "Adds new database to the current server." & vbCrLf & _
                 "____________________________________________" & vbCrLf & _
                      "For more help, please press F1")
        ToolTip1.SetToolTip(btnDeleteDb, _
                "Delete Database function" & vbCrLf & "Deletes database in the current server." & vbCrLf & _
               "____________________________________________" & vbCrLf & _
                      "For more help, please press F1")
        ToolTip1.SetToolTip(btnSearch, _
            "Search function " & vbCrLf & "Searches whole word for each cell in current table." & vbCrLf & _
                  "____________________________________________" & vbCrLf & _
                      "For more help, please press F1")
        ToolTip1.SetToolTip(btnRefreshtable, _
                "Refresh search function" & vbCrLf & "Refreshes any search performed in current table." & vbCrLf & _
                  "____________________________________________" & vbCrLf & _
                      "For more help, please press F1")
        ToolTip1.SetToolTip(btnNewTable, _
             "Add table function" & vbCrLf & "Adds a new table to the current database and enables you to select how many columns and data type into it." & vbCrLf & _
                  "____________________________________________" & vbCrLf & _
             "For more help, please press F1")
        ToolTip1.SetToolTip(btnDeleteTable, _
                "Delete table function" & vbCrLf & "Deletes a table in the current database." & vbCrLf & _
                  "____________________________________________" & vbCrLf & _
                   "For more help, please press F1")
        ToolTip1.SetToolTip(btnUpdateTable, _
                "Update table function" & vbCrLf & "Updates by adding, removing or changing a single column or multiple columns in the current table." & vbCrLf & _
                  "____________________________________________" & vbCrLf & _
                    "For more help, please press F1")
        ToolTip1.SetToolTip(btnSearching, _
           "Advanced search function" & vbCrLf & "Enables you to perform an advanced search in the current table" & vbCrLf & _
                    "____________________________________________" & vbCrLf & _
                    "For more help, please press F1")
        ' Both export buttons share one text, as do the two import buttons and btnUpdates and
        ' btnUpdate below.
        ToolTip1.SetToolTip(btnExportExcel, _
        "Export function" & vbCrLf & "Enables you to export data of the current table" & vbCrLf & _
                    "____________________________________________" & vbCrLf & _
                    "For more help, please press F1")
        ToolTip1.SetToolTip(btnExportTxt, _
        "Export function" & vbCrLf & "Enables you to export data of the current table" & vbCrLf & _
                     "____________________________________________" & vbCrLf & _
                     "For more help, please press F1")
        ToolTip1.SetToolTip(btnImportCSV, _
        "Import function" & vbCrLf & "Enables you to import data to the current table" & vbCrLf & _
                     "____________________________________________" & vbCrLf & _
                     "For more help, please press F1")
        ToolTip1.SetToolTip(btnImportText, _
        "Import function" & vbCrLf & "Enables you to import data to the current table" & vbCrLf & _
                     "____________________________________________" & vbCrLf & _
                     "For more help, please press F1")
        ToolTip1.SetToolTip(btnAbout, _
          "About Button" & vbCrLf & "Enables you to know data from the program" & vbCrLf & _
                     "____________________________________________" & vbCrLf & _
                    "For more help, please press F1")
        ToolTip1.SetToolTip(btnDonate, _
        "Donate Button" & vbCrLf & "Enables you to donate helping to developer of the program" & vbCrLf & _
                    "____________________________________________" & vbCrLf & _
                      "For more help, please press F1")
        ToolTip1.SetToolTip(btnELearning, _
        "E-Learning Button" & vbCrLf & "Enables you to watch video tutorials about the program" & vbCrLf & _
                    "____________________________________________" & vbCrLf & _
                      "For more help, please press F1")
        ToolTip1.SetToolTip(btnUpdates, _
        "Update Function" & vbCrLf & "Enables you to check for the latest updates of the program" & vbCrLf & _
                    "____________________________________________" & vbCrLf & _
                    "For more help, please press F1")
        ToolTip1.SetToolTip(btnUpdate, _
       "Update Function" & vbCrLf & "Enables you to check for the latest updates of the program" & vbCrLf & _
                   "____________________________________________" & vbCrLf & _
                   "For more help, please press F1")

    End Sub

    ''' <summary>
    ''' Opens a new frmdebug as a modal dialog. ShowDialog blocks the caller until that window
    ''' closes.
    ''' </summary>
    Private Sub get_pro()
        Dim frmdebug As New frmdebug
        frmdebug.ShowDialog()
    End Sub


    'Styles the grid and sets the row headers to 1,2,3,4....
    Private Sub setrownumber(ByVal dgv As DataGridView)
        ' A new header style and font are built on each call and assigned to the column headers.
        Dim _HeaderCustomStyle As New DataGridViewCellStyle
        Dim row As DataGridViewRow
        _HeaderCustomStyle.BackColor = Color.Gainsboro
        _HeaderCustomStyle.Font = New Font("Verdana", 9, FontStyle.Bold)
        With dgv
            .ColumnHeadersDefaultCellStyle = _HeaderCustomStyle
            ' AutoResizeColumns sizes the columns once, to the cells visible now. AutoSizeRowsMode
            ' below keeps resizing rows as the data changes.
            .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            .ColumnHeadersHeight = 30
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised

            .GridColor = Color.Black
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .BackgroundColor = Color.WhiteSmoke

            .DefaultCellStyle.SelectionBackColor = Color.RoyalBlue
            .DefaultCellStyle.SelectionForeColor = Color.White
            .DefaultCellStyle.Font = New Font("Verdana", 9, FontStyle.Regular)

            ' Rows default to Gainsboro and alternate with white, so rows 1 and 2 differ in color;
            ' refresh1 later overrides this per cell.
            .RowsDefaultCellStyle.BackColor = Color.Gainsboro
            .AlternatingRowsDefaultCellStyle.BackColor = Color.White
        End With
        ' Header numbers are 1-based: the row at Index 0 shows 1 and the row at Index 9 shows 10.
        ' Only rows present now are numbered, so rows added later have blank headers until this
        ' runs again.
        For Each row In dgv.Rows
            row.HeaderCell.Value = (row.Index + 1).ToString
            row.HeaderCell.ToolTipText = (row.Index + 1).ToString
        Next
    End Sub

    ''' <summary>
    ''' Restores every node under the first child of the first root to dark blue on white smoke with
    ''' Tag "Select table". It then clears txtTest and shows btnSearchInTree in place of btnEsc.
    ''' </summary>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click

        Try
            Dim count As Integer = 0
            ' If the tree has no first root or that root has no first child, Nodes(0) throws. The
            ' empty catch then skips everything, leaving txtTest and both buttons unchanged.
            For Each n As TreeNode In TreeView1.Nodes(0).Nodes(0).Nodes
                n.ForeColor = Color.DarkBlue
                n.BackColor = Color.WhiteSmoke
                n.Tag = "Select table"
                count += 1
            Next
            txtTest.Clear()
            btnEsc.Visible = False
            btnSearchInTree.Visible = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Checking RadioButton4 disables and empties cbotop; unchecking it does nothing here.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            cbotop.Enabled = False
            cbotop.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Checking RadioButton2 enables cbotop and unchecks RadioButton4. That fires RadioButton4's
    ''' handler with Checked False, so cbotop stays enabled.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            cbotop.Enabled = True
            RadioButton4.Checked = False
        End If
    End Sub

End Class
