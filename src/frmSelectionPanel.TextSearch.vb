Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

#Region "Advance_Search"
    ''' <summary>
    ''' Runs a filtered query against the table named in txthidetable, using the connection string
    ''' in txthidecnn. ComboBox1 supplies the column, ComboBox2 the comparison and txtvalor the
    ''' value. Every branch takes the same steps in the same order: open, build the SQL, fill a new
    ''' DataSet, set the count label, close, bind the grid on the selected tab through a new
    ''' BindingSource shared with BindingNavigator1, call setrownumber and all_handler, then keep
    ''' the SQL text in txthidecustom. The branches differ only in the WHERE clause.
    ''' </summary>
    Private Sub st()
        ' The outer Try catches whatever is raised outside the inner ones. The clearest case is a
        ' NullReferenceException from ToString when ComboBox2 has no selected item, and it ends
        ' the call with no message.
        Try
            ' The comparison is exact and case-sensitive. Text that matches none of the seven
            ' labels falls through every branch, so no query runs and no control changes.
            If ComboBox2.SelectedItem.ToString = "Begins with" Then
                Try
                    ' con is a form-level field, so each search replaces the reference that other
                    ' members see. The catch below relies on that same field.
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Begins with: the value gets a trailing %. Doubling ] keeps the column name
                    ' one bracketed identifier, so a column a]b becomes [a]]b]. Doubling ' keeps
                    ' the value inside its literal, so O'Br becomes like 'O''Br%'. A % or _ typed
                    ' into txtvalor is not escaped and acts as a LIKE wildcard.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]like '" & txtvalor.Text.Replace("'", "''") & "%'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ' ds is also form-level and is replaced rather than refilled, so Tables(0)
                    ' below holds only this search's rows and none from an earlier one.
                    ds = New DataSet
                    ' Fill adds the result as the DataSet's first table, named CustomTable, which
                    ' is why Tables(0) is read next.
                    da.Fill(ds, "CustomTable")
                    ' The first and last numbers are both the full row count, since the whole
                    ' result is shown. For example, 25 rows give "1 - 25 of 25 rows fetched", and
                    ' no rows give "1 - 0 of 0 rows fetched".
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    ' The connection can be closed straight after Fill because the DataTable is a
                    ' disconnected copy, and nothing below reads from the server.
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    ' Controls(0) of the selected tab must be a DataGridView. Otherwise DirectCast
                    ' throws InvalidCastException and the catch shows its message, leaving ds and
                    ' lblAllCount already updated while the grid keeps its old rows.
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    ' A new BindingSource is made for each search. Giving the same instance to
                    ' BindingNavigator1 and to the grid keeps the navigator's position and count
                    ' in step with the grid's current row.
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    ' setrownumber is called only once the BindingSource is in place, so it
                    ' receives the grid already showing the new rows.
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    ' This is assigned last, so txthidecustom only ever holds SQL that ran and
                    ' bound without error. Any failure above leaves the previous text in place.
                    txthidecustom.Text = sql
                Catch ex As Exception
                    ' con is Nothing only if no connection was ever assigned. When the
                    ' SqlConnection constructor itself fails on a bad connection string, con still
                    ' points at the previous search's connection, and closing an already closed
                    ' SqlConnection does nothing.
                    If con IsNot Nothing Then con.Close()
                    ' The message gives ex.Message as the cause. The method then returns normally,
                    ' so the caller cannot tell a failed search from a good one.
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Contains" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Contains: % goes on both sides, so a value ab becomes like '%ab%' and
                    ' matches any text with ab anywhere in it.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]like '%" & txtvalor.Text.Replace("'", "''") & "%'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Equals" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Equals: a plain = with no wildcard, so a % in txtvalor is compared as a
                    ' literal character.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]= '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Do not Equal" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Do not Equal uses <>. Under SQL Server's usual NULL handling, rows whose
                    ' column is NULL are returned by neither this branch nor the Equals branch.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]<> '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Does not Contain" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Does not Contain: not like '%ab%' keeps only rows with no ab anywhere in the
                    ' column.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]not like '%" & txtvalor.Text.Replace("'", "''") & "%'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    ' This label and the next two end after the count, e.g. "1 - 7 of 7", with no
                    ' "rows fetched" text.
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Does not Begin with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Does not Begin with: the value keeps only its trailing %, so rows starting
                    ' with it are dropped.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]not like '" & txtvalor.Text.Replace("'", "''") & "%'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Does not end with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Does not end with: only a leading %, the End with pattern negated.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]not like '%" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "End with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' End with: a leading % only, so a value ab becomes like '%ab' and matches
                    ' column text whose last characters are ab.
                    Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]like '%" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New SqlDataAdapter(sql, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                    Dim bs As New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                    setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = sql
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Bitrow"
    ''' <summary>
    ''' Filters a column chosen in ComboBox1 against true or false, picked in ComboBox2 as Checked
    ''' or No checked, with the same load, count, bind and store steps as st. There is no outer Try
    ''' here, so a ComboBox2 with nothing selected raises NullReferenceException to the caller
    ''' instead of being dropped.
    ''' </summary>
    Private Sub bit()
        If ComboBox2.SelectedItem.ToString = "Checked" Then
            Try
                con = New SqlConnection(txthidecnn.Text)
                con.Open()
                ' The compared value is the literal 1, and txtvalor is not read. Only the column
                ' name is escaped, by doubling ].
                Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where [" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "] = 1"
                Dim da As New SqlDataAdapter(sql, con)
                ds = New DataSet
                da.Fill(ds, "CustomTable")
                lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                con.Close()
                Dim dt As DataTable = ds.Tables(0)
                DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                Dim bs As New BindingSource
                bs.DataSource = dt
                BindingNavigator1.BindingSource = bs
                DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                all_handler()
                txthidecustom.Text = sql
            Catch ex As Exception
                If con IsNot Nothing Then con.Close()
                MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
            End Try
        ElseIf ComboBox2.SelectedItem.ToString = "No checked" Then
            Try
                con = New SqlConnection(txthidecnn.Text)
                con.Open()
                ' Compares with 0. Rows where the column is NULL match neither this branch nor the
                ' Checked branch.
                Dim sql As String = "SELECT * FROM " & txthidetable.Text & "where [" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "] = 0"
                Dim da As New SqlDataAdapter(sql, con)
                ds = New DataSet
                da.Fill(ds, "CustomTable")
                lblAllCount.Text = "1 - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                con.Close()
                Dim dt As DataTable = ds.Tables(0)
                DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = dt
                Dim bs As New BindingSource
                bs.DataSource = dt
                BindingNavigator1.BindingSource = bs
                DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView).DataSource = bs ' This is line which matters (showing the bindingsource on the datagridview)
                setrownumber(DirectCast(TabControl2.SelectedTab().Controls(0), DataGridView))
                all_handler()
                txthidecustom.Text = sql
            Catch ex As Exception
                If con IsNot Nothing Then con.Close()
                MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, vbExclamation, "Advanced Search info")
            End Try

        End If
    End Sub

#End Region

End Class
