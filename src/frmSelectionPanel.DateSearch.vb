Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a date-based search against SQL Server. The option chosen in ComboBox2 selects one of
    ''' five WHERE clauses on the column named in ComboBox1, built from the server's current date
    ''' and DateTimePicker1. Every branch follows the same steps: build the query, fill the shared
    ''' ds, bind the result to the grid on the selected tab through a BindingSource, then store the
    ''' query text.
    ''' </summary>
    Private Sub time()
        ' If no option is selected in ComboBox2, SelectedItem is Nothing and calling ToString on
        ' it throws a NullReferenceException. The empty outer Catch absorbs it, so the method
        ' silently does nothing.
        Try


            ' getdate() is the database server's clock, not the client's. Converting both sides to
            ' date drops the time part, so a row stamped at any time on the current day matches.
            If ComboBox2.SelectedItem.ToString = "Today" Then
                Try
                    ' con is a form-level field that this method shares with other members. The
                    ' connection string is read from the hidden text box txthidecnn on every call.
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The column name goes inside brackets with each "]" doubled, so a name
                    ' containing spaces or a bracket stays one identifier. For example,
                    ' "Order]Date" becomes [Order]]Date]. The table text from txthidetable is
                    ' appended as it stands.
                    Dim query As String = "SELECT * FROM " + txthidetable.Text + "where Convert(date, [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "])= Convert(date, getdate())"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    ' ds is brand new, so the table filled here is the only one in it. That is why
                    ' the lines below can read it as Tables(0) even though it is named
                    ' CustomTable.
                    dAdapter.Fill(ds, "CustomTable")
                    ' The whole result is loaded at once, so the first and last numbers are both
                    ' the row count. For example, 25 rows gives "1 - 25 of 25 rows fetched", and 0
                    ' rows gives "1 - 0 of 0 rows fetched".
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    ' The filled DataTable keeps its rows after the connection closes, so all the
                    ' binding below runs with no open connection.
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    ' The grid is expected to be the first control on the selected tab. If it is
                    ' not, CType throws an InvalidCastException, which the Catch below reports.
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    ' A single BindingSource is shared by the navigator and the grid. Moving with
                    ' BindingNavigator1 therefore moves the grid's current row, and the grid's
                    ' DataSource ends up as this BindingSource rather than the raw table.
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    ' Both helpers run only after the grid has been rebound, so they work on the
                    ' newly fetched rows.
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    ' The SQL text is saved only after everything above succeeds. A failed search
                    ' leaves the previously stored query in txthidecustom.
                    txthidecustom.Text = query
                Catch ex As Exception
                    ' The guard skips Close when con was never assigned. If the SqlConnection
                    ' constructor throws, for example on a malformed connection string, con still
                    ' holds the earlier connection, and that is the one closed here.
                    If con IsNot Nothing Then con.Close()
                    ' The exception is swallowed after this message, so the caller continues as if
                    ' the search had simply produced no change.
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Today To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Doubling single quotes keeps the picker text one string literal. SQL Server
                    ' parses that literal by its own date settings, so it must be text the server
                    ' can read as a date. A date-only value counts as midnight, so for a datetime
                    ' column, rows later on that day fail the upper bound.
                    Dim query As String = "SELECT * FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]>= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] <= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "From (x) To Today" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Same escaping as the other branches: brackets around the doubled-"]" column
                    ' name, doubled quotes in the picker text.
                    Dim query As String = "SELECT * FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]<= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] >= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "From the End To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' No lower bound is given, so the scan starts from the earliest rows in the
                    ' table.
                    Dim query As String = "SELECT * FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] <= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "From (x) To the End" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Only the direction of the comparison with the picker text differs from the
                    ' "From the End To (x)" query.
                    Dim query As String = "SELECT * FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] >= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Performs the same five date searches as time(), but each query is prefixed with TOP n, where
    ''' n is the value selected in cbotop. Options, escaping, binding and the stored query text are
    ''' otherwise identical.
    ''' </summary>
    Private Sub timecbo()
        ' As in time(), a missing ComboBox2 selection ends up in the empty outer Catch, and
        ' nothing happens.
        Try


            If ComboBox2.SelectedItem.ToString = "Today" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' cbotop's selection is inserted as the row limit. The query has no ORDER BY,
                    ' so which n matching rows SQL Server returns is not defined. If cbotop has
                    ' nothing selected, the NullReferenceException is raised inside the inner Try
                    ' and shown in the message box.
                    Dim query As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where Convert(date, [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "])= Convert(date, getdate())"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    ' The label counts only the fetched rows, not all matches. For example, TOP
                    ' 100 over 250 matching rows shows "1 - 100 of 100 rows fetched".
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    ' The saved text includes the TOP clause, so the stored query reproduces the
                    ' limited result.
                    txthidecustom.Text = query
                Catch ex As Exception
                    ' On failure only the message is shown here, and the grid keeps whatever it
                    ' was bound to before.
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Today To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The range is the same as "Today To (x)" in time(), limited to the first n
                    ' rows the server returns.
                    Dim query As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]>= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] <= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "From (x) To Today" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The range is the same as "From (x) To Today" in time(), with the same
                    ' midnight bound on today for datetime columns, limited to n rows.
                    Dim query As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]<= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] >= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "From the End To (x)" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The range is the same as "From the End To (x)" in time(), limited to n rows.
                    Dim query As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] <= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "From (x) To the End" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The range is the same as "From (x) To the End" in time(). With no upper
                    ' bound and no ORDER BY, the n rows returned can differ between runs.
                    Dim query As String = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "] >= '" & DateTimePicker1.Text.Replace("'", "''") & "'"
                    Dim dAdapter As New SqlDataAdapter(query, con)
                    ds = New DataSet
                    dAdapter.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    Dim dTable As DataTable = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dTable
                    Dim bSource As New BindingSource
                    bSource.DataSource = dTable
                    BindingNavigator1.BindingSource = bSource
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bSource
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    MsgBox("Avdanced search cannot be performed" & ControlChars.NewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
