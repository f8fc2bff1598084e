Imports System.Data.SqlClient
Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the column names of the user table whose name is the selected TreeView node's text.
    ''' The names come from sysobjects joined to syscolumns, sorted by name. The same list is loaded
    ''' into ComboBox1, eight toolstrip combos and cboRemoveDuplicates. It uses the shared con and
    ''' adap fields rather than locals.
    ''' </summary>
    Private Sub Fill_AllCombos()
        Try
            con = New SqlConnection(txthidecnn.Text)
            Dim cmdstr As String = "select syscolumns.name as [Column] from sysobjects, syscolumns where(sysobjects.id = syscolumns.id)and   sysobjects.xtype = 'u'and   sysobjects.name = @name order by syscolumns.name"
            ' With no node selected, SelectedNode is Nothing and this throws before any combo is
            ' cleared, so every list keeps its previous contents.
            Dim tableName As String = TreeView1.SelectedNode.Text
            con.Open()
            Dim ds As New DataSet
            adap = New SqlDataAdapter(cmdstr, con)
            ' The table name goes in as the @name parameter. Only rows whose xtype is 'u' match,
            ' so a name that is not a user table gives no rows.
            adap.SelectCommand.Parameters.AddWithValue("@name", tableName)
            Dim table As DataTable
            Dim row As DataRow
            adap.Fill(ds, "CustomTable")
            ' The connection is closed as soon as the rows are in memory; the loops below need no
            ' open connection.
            con.Close()
            table = ds.Tables(0)

            ' All ten lists are cleared before refilling, so a second call replaces the lists
            ' rather than appending to them. A table with columns Id and Name leaves every combo
            ' holding exactly Id, Name.
            ToolStripComboBox12.Items.Clear()
            ToolStripComboBox14.Items.Clear()
            ToolStripComboBox11.Items.Clear()
            ToolStripComboBox13.Items.Clear()
            ToolStripComboBox5.Items.Clear()
            ToolStripComboBox6.Items.Clear()
            ToolStripComboBox7.Items.Clear()
            ToolStripComboBox8.Items.Clear()
            ComboBox1.Items.Clear()
            cboRemoveDuplicates.Items.Clear()
            ' Clearing the text means no column name from the previously selected table stays
            ' shown in ComboBox1.
            ComboBox1.Text = ""

            For Each row In table.Rows
                ' Item(0) is the [Column] alias from the query.
                ComboBox1.Items.Add(row.Item(0))

                ToolStripComboBox12.Items.Add(row.Item(0))
                ToolStripComboBox14.Items.Add(row.Item(0))
                ToolStripComboBox11.Items.Add(row.Item(0))
                ToolStripComboBox13.Items.Add(row.Item(0))
                ToolStripComboBox5.Items.Add(row.Item(0))
                ToolStripComboBox6.Items.Add(row.Item(0))
                ToolStripComboBox7.Items.Add(row.Item(0))
                ToolStripComboBox8.Items.Add(row.Item(0))
                cboRemoveDuplicates.Items.Add(row.Item(0))
            Next

        Catch ex As Exception
            ' The error is swallowed here with no message, unlike the other two methods, which
            ' report through MsgBox.
            If con IsNot Nothing Then con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the SQL data type of the column selected in ComboBox1 and leaves it in
    ''' txthidesearch.Text for later use.
    ''' </summary>
    Private Sub datatype()
        ComboBox1.Text = ""
        Try

            con = New SqlConnection(txthidecnn.Text)
            Dim cmdstr As String
            ' txthidetable1.Text is placed verbatim after TABLE_NAME =, so it must already hold a
            ' complete SQL string literal, such as 'Orders' with its quotes. Only the column name
            ' is passed as a parameter.
            cmdstr = "select DATA_TYPE from INFORMATION_SCHEMA.COLUMNS IC where TABLE_NAME =" + txthidetable1.Text + " and COLUMN_NAME =@col"
            ' If nothing is selected, ToString on Nothing throws and the message box in the Catch
            ' below reports it.
            Dim columnName As String = ComboBox1.SelectedItem.ToString
            con.Open()
            Dim ds As New DataSet
            ' This local adap shadows the shared field that Fill_AllCombos sets, so calling this
            ' method does not replace that field.
            Dim adap As SqlDataAdapter
            adap = New SqlDataAdapter(cmdstr, con)
            adap.SelectCommand.Parameters.AddWithValue("@col", columnName)
            Dim table As DataTable
            Dim row As DataRow
            adap.Fill(ds, "CustomTable")
            table = ds.Tables(0)
            ' Each row overwrites the text box, so the last row wins. A Price column declared
            ' decimal leaves "decimal". With no matching row, txthidesearch.Text keeps its earlier
            ' value.
            For Each row In table.Rows
                txthidesearch.Text = row.Item(0)
            Next
            con.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a filtered SELECT on txthidetable.Text for the ComboBox1 column, compared with
    ''' txtvalor.Text using the operator chosen in ComboBox2. The six branches are identical except
    ''' for the operator. Each binds the rows to the grid on the current tab of TabControl2 and to
    ''' BindingNavigator1, then records the SQL in txthidecustom.Text.
    ''' </summary>
    Private Sub Op()

        Try
            ' If ComboBox2 has no selection, ToString throws and the empty outer Catch ignores it.
            ' An operator other than these six matches no branch and nothing runs.
            If ComboBox2.SelectedItem.ToString = "=" Then
                Try

                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The value is always sent as a quoted literal with single quotes doubled, so
                    ' O'Brien becomes 'O''Brien'. The column name is bracketed so names containing
                    ' spaces still work.
                    Dim cmd As String = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]= '" + txtvalor.Text.Replace("'", "''") + "'"
                    Dim adap As New SqlDataAdapter(cmd, con)
                    ' This replaces the shared ds field, so other members that read ds now see
                    ' this result set.
                    ds = New DataSet
                    adap.Fill(ds, "CustomTable")

                    ' The whole result is fetched at once, so the label always starts at 1. For 25
                    ' rows it reads "1 - 25 of 25 rows fetched", and for none "1 - 0 of 0 rows
                    ' fetched".
                    lblAllCount.Text = (1) & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim table As DataTable = ds.Tables(0)
                    ' This assumes the first control on the selected tab is a DataGridView;
                    ' otherwise DirectCast throws and the Catch below reports it.
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = table
                    Dim bsource As New BindingSource
                    bsource.DataSource = table
                    BindingNavigator1.BindingSource = bsource
                    ' The grid is rebound to the same BindingSource as the navigator, so both
                    ' share one current position.
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
                    setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    ' The SQL is stored only after the grid is bound, so it always matches the
                    ' rows shown.
                    txthidecustom.Text = cmd
                Catch ex As Exception
                    ' Binding happens only after Fill succeeds, so a failed query leaves the
                    ' previous grid contents in place.
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "<>" Then
                Try

                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Under SQL Server's default ANSI_NULLS behaviour, rows whose column is NULL
                    ' match neither = nor <>.
                    Dim cmd As String = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]<> '" + txtvalor.Text.Replace("'", "''") + "'"
                    Dim adap As New SqlDataAdapter(cmd, con)
                    ds = New DataSet
                    adap.Fill(ds, "CustomTable")

                    lblAllCount.Text = (1) & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim table As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = table
                    Dim bsource As New BindingSource
                    bsource.DataSource = table
                    BindingNavigator1.BindingSource = bsource
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
                    setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))

                    all_handler()
                    txthidecustom.Text = cmd
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = ">" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The quoted value is compared by the column's type. On a numeric column '9' >
                    ' '10' is false, but on a text column it is true, because text compares
                    ' character by character.
                    Dim cmd As String = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]> '" + txtvalor.Text.Replace("'", "''") + "'"
                    Dim adap As New SqlDataAdapter(cmd, con)
                    ds = New DataSet
                    adap.Fill(ds, "CustomTable")

                    lblAllCount.Text = (1) & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim table As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = table
                    Dim bsource As New BindingSource
                    bsource.DataSource = table
                    BindingNavigator1.BindingSource = bsource
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
                    setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))

                    all_handler()
                    txthidecustom.Text = cmd
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "<" Then
                Try

                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' This uses the same type-dependent ordering as the > branch.
                    Dim cmd As String = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]< '" + txtvalor.Text.Replace("'", "''") + "'"
                    Dim adap As New SqlDataAdapter(cmd, con)
                    ds = New DataSet
                    adap.Fill(ds, "CustomTable")

                    lblAllCount.Text = (1) & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim table As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = table
                    Dim bsource As New BindingSource
                    bsource.DataSource = table
                    BindingNavigator1.BindingSource = bsource
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
                    setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))

                    all_handler()
                    txthidecustom.Text = cmd
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = ">=" Then
                Try

                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Unlike >, rows equal to the value are also returned.
                    Dim cmd As String = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]>= '" + txtvalor.Text.Replace("'", "''") + "'"
                    Dim adap As New SqlDataAdapter(cmd, con)
                    ds = New DataSet
                    adap.Fill(ds, "CustomTable")

                    lblAllCount.Text = (1) & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim table As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = table
                    Dim bsource As New BindingSource
                    bsource.DataSource = table
                    BindingNavigator1.BindingSource = bsource
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
                    setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))

                    all_handler()
                    txthidecustom.Text = cmd
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "<=" Then
                Try

                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Unlike <, rows equal to the value are also returned.
                    Dim cmd As String = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]<= '" + txtvalor.Text.Replace("'", "''") + "'"
                    Dim adap As New SqlDataAdapter(cmd, con)
                    ds = New DataSet
                    adap.Fill(ds, "CustomTable")

                    lblAllCount.Text = (1) & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim table As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = table
                    Dim bsource As New BindingSource
                    bsource.DataSource = table
                    BindingNavigator1.BindingSource = bsource
                    DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bsource
                    setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = cmd
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            End If
        Catch ex As Exception

        Finally

        End Try
    End Sub
End Class
