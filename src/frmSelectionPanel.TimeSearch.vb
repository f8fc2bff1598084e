Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs one time-of-day query against the current table and shows the result in the selected
    ''' tab's grid. ComboBox2's text picks the filter, ComboBox1 gives the column, and txtvalor
    ''' gives the bound x. A branch that succeeds builds its SQL, fills the form's ds, binds the
    ''' grid and then leaves the method, so at most one branch's query reaches the grid. A ComboBox2
    ''' text that matches no branch leaves the grid as it was.
    ''' </summary>
    Private Sub hour()
        ' With no item selected in ComboBox2, SelectedItem.ToString throws here, and this outer
        ' handler ends the method without a message. Errors inside a branch are reported by that
        ' branch's own handler instead.
        Try
            If ComboBox2.SelectedItem.ToString = "Now" Then
                Try
                    ' Every query builds a new connection from the string kept in txthidecnn. It
                    ' is stored in the shared con field so the branch's Catch can close it.
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Convert(time, getdate()) is the SQL Server clock's time of day, so this
                    ' keeps only rows whose column equals that instant exactly. For example,
                    ' 14:05:09.123 matches a stored 14:05:09.123 but not 14:05:09. QuoteColumn
                    ' brackets the column name, while the table text goes in as it stands.
                    Dim customquery2 As String = "SELECT * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "= Convert(time, getdate())"
                    Dim da2 As New SqlDataAdapter(customquery2, con)
                    ds = New DataSet
                    ' The rows land in a table named CustomTable inside a fresh DataSet held in
                    ' the form's ds. The paging handler later clears that DataSet and refills it.
                    da2.Fill(ds, "CustomTable")
                    ' Both counts are the number of rows just fetched. For example, 7 rows gives
                    ' "1 - 7 of 7 rows fetched", and zero rows gives "1 - 0 of 0 rows fetched".
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    ' The DataSet already holds every fetched row, so the connection can close
                    ' before binding.
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    ' The selected tab's first control must be a DataGridView. Otherwise the
                    ' conversion throws, and the branch shows its error message.
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    ' The grid and BindingNavigator1 share one BindingSource, so moving, adding or
                    ' deleting through the navigator acts on these rows. The direct DataTable
                    ' binding above is replaced by this source on the next line.
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    ' setrownumber and all_handler run only after the final data source is set, so
                    ' they work on the new rows.
                    Call setrownumber(grid)
                    Call all_handler()
                    ' Keeping the query text lets the T-SQL pane's open_query load the SQL behind
                    ' this grid.
                    Me.txthidecustom.Text = customquery2
                    Exit Sub
                Catch ex As Exception
                    ' Closes the connection when the failure came after it was opened, for example
                    ' a column name the server rejects.
                    If con IsNot Nothing Then con.Close()
                    ' Any failure in the branch, from connecting through binding, ends the method
                    ' with this message and the exception's text.
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try


            End If
            ' Keeps rows from now up to x: the column must be at least the current time and at
            ' most txtvalor. If x is earlier than now, for example now 15:00 and x 09:00, no row
            ' can pass and the grid comes back empty.
            If ComboBox2.SelectedItem.ToString = "Now To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' txtvalor is sent as a quoted literal with each single quote doubled, so
                    ' 10:30 becomes '10:30' and SQL Server converts it to the column's type. Text
                    ' it cannot convert makes the query fail into the Catch below.
                    Dim customquery4 As String = "SELECT * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + ">= Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " <= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da4 As New SqlDataAdapter(customquery4, con)
                    ds = New DataSet
                    da4.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery4
                    Exit Sub
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try


            End If
            ' The reverse range keeps rows from x up to now. For example, x 08:00 and now 11:30
            ' keeps 08:00 through 11:30 inclusive.
            If ComboBox2.SelectedItem.ToString = "From (x) To Now" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery6 As String = "SELECT * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "<= Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " >= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da6 As New SqlDataAdapter(customquery6, con)
                    ds = New DataSet
                    da6.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery6
                    Exit Sub
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try

            End If
            ' Keeps rows whose value is at most x and drops any row equal to the current time of
            ' day. There is no lower bound.
            If ComboBox2.SelectedItem.ToString = "From the End To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery15 As String = "SELECT * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "<> Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " <= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da15 As New SqlDataAdapter(customquery15, con)
                    ds = New DataSet
                    da15.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery15
                    Exit Sub
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try


            End If
            ' Mirrors the branch above: rows at or after x, again without a row equal to the
            ' current time. Being the last branch, it needs no Exit Sub, and control falls to End
            ' Sub.
            If ComboBox2.SelectedItem.ToString = "From (x) To the End" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery17 As String = "SELECT * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "<> Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " >= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da17 As New SqlDataAdapter(customquery17, con)
                    ds = New DataSet
                    da17.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery17
                    Exit Sub
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                End Try

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Uses the same five filters as hour, but each query adds TOP with the count chosen in cbotop,
    ''' so 50 gives SELECT TOP 50 *. With no ORDER BY, SQL Server decides which matching rows make
    ''' up that count.
    ''' </summary>
    Private Sub hourcbo()
        ' As in hour, an empty ComboBox2 ends the method here without a message.
        Try
            If ComboBox2.SelectedItem.ToString = "Now" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' cbotop's item text goes into the SQL unquoted. With nothing selected, its
                    ' ToString throws and the branch shows the error message.
                    Dim customquery2 As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "= Convert(time, getdate())"
                    Dim da2 As New SqlDataAdapter(customquery2, con)
                    ds = New DataSet
                    da2.Fill(ds, "CustomTable")
                    ' The label counts only the rows returned, so TOP 50 over 500 matching rows
                    ' reads "1 - 50 of 50 rows fetched".
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery2
                    Exit Sub
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try


            End If
            ' This is the now-to-x range, capped at the cbotop count.
            If ComboBox2.SelectedItem.ToString = "Now To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery4 As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + ">= Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " <= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da4 As New SqlDataAdapter(customquery4, con)
                    ds = New DataSet
                    da4.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery4
                    Exit Sub
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try


            End If
            ' This is the x-to-now range, capped at the cbotop count.
            If ComboBox2.SelectedItem.ToString = "From (x) To Now" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery6 As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "<= Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " >= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da6 As New SqlDataAdapter(customquery6, con)
                    ds = New DataSet
                    da6.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery6
                    Exit Sub
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try

            End If
            ' Values at most x, without the current time of day, capped at the cbotop count.
            If ComboBox2.SelectedItem.ToString = "From the End To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery15 As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "<> Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " <= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da15 As New SqlDataAdapter(customquery15, con)
                    ds = New DataSet
                    da15.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()

                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    Me.txthidecustom.Text = customquery15
                    Exit Sub
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    Exit Sub
                End Try


            End If
            ' Values at least x, without the current time of day, capped at the cbotop count.
            If ComboBox2.SelectedItem.ToString = "From (x) To the End" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    Dim customquery17 As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " * FROM " & txthidetable.Text + "where " + QuoteColumn(ComboBox1.SelectedItem.ToString) + "<> Convert(time, getdate()) and " + QuoteColumn(ComboBox1.SelectedItem.ToString) + " >= '" + txtvalor.Text.Replace("'", "''") + "'"

                    Dim da17 As New SqlDataAdapter(customquery17, con)
                    ds = New DataSet
                    da17.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()

                    Dim mydatatable As DataTable = ds.Tables(0)
                    Dim tabpage As TabPage = TabControl2.SelectedTab
                    Dim grid As DataGridView = tabpage.Controls.Item(0)
                    grid.DataSource = mydatatable
                    Dim bs As New BindingSource
                    bs.DataSource = mydatatable
                    BindingNavigator1.BindingSource = bs
                    grid.DataSource = bs
                    Call setrownumber(grid)
                    Call all_handler()
                    ' As the last branch, it lets control fall through to End Sub.
                    Me.txthidecustom.Text = customquery17
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                End Try

            End If
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Wraps a name in square brackets for T-SQL and doubles any closing bracket inside it, so it
    ''' cannot end the identifier early. For example, Order Date becomes [Order Date] and a]b
    ''' becomes [a]]b]. A Nothing name throws.
    ''' </summary>
    Private Function QuoteColumn(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Walks every node at every depth. Nodes whose text starts with strNode, ignoring case, turn
    ''' black on orange; all others turn dark blue on white smoke. Each match sets the tree's
    ''' selection, so the last match in top-down order stays selected. An empty strNode matches
    ''' every node.
    ''' </summary>
    Private Sub FindInTreeView(ByVal tncoll As TreeNodeCollection, ByVal strNode As [String])

        ' Any error stops the walk without a message and keeps the colors already set.
        Try
            Dim tn As TreeNode

            For Each tn In tncoll
                If tn.Text.ToLower().StartsWith(strNode.ToLower()) Then
                    tn.ForeColor = System.Drawing.Color.Black
                    tn.BackColor = System.Drawing.Color.Orange
                    tn.TreeView.SelectedNode = tn
                Else
                    tn.ForeColor = System.Drawing.Color.DarkBlue
                    tn.BackColor = System.Drawing.Color.WhiteSmoke
                End If

                ' Children are searched whether or not the parent matched, so a matching child
                ' under a non-matching parent is still highlighted.
                FindInTreeView(tn.Nodes, strNode)

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each call creates and shows a new modeless frmchart window, so repeated clicks open several
    ''' windows.
    ''' </summary>
    Private Sub btnChart_Click(sender As System.Object, e As System.EventArgs)
        Dim frm As New frmchart
        frm.Show()
    End Sub
End Class
