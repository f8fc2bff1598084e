' Runs a user-built filtered search against a SQL Server table and shows the results in the grid
' on the currently selected tab. The connection string comes from txthidecnn, the table name from
' txthidetable, the column from ComboBox1, the operator from ComboBox2, the row limit from cbotop
' and the value from txtvalor. Each run replaces the form fields con and ds. It binds one new
' BindingSource to both the grid and BindingNavigator1, then numbers the rows, calls all_handler
' and saves the query text in txthidecustom.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one filtered query against the table in txthidetable and shows the rows in the grid on
    ''' the selected tab. The six branches differ only in the comparison operator. ComboBox2,
    ''' ComboBox1 and cbotop must each have a selected item. Otherwise SelectedItem is Nothing; for
    ''' ComboBox2 the resulting exception is caught by the outer Catch with no message shown, for
    ''' the other two by the inner Catch, which shows the message box.
    ''' </summary>
    Private Sub opcbo()

        ' Only the six operators below are handled. Any other ComboBox2 value, such as "LIKE",
        ' matches no branch, and the method returns without touching the grid or any label.
        Try
            If ComboBox2.SelectedItem.ToString() = "=" Then
                Try
                    ' A new connection is created on every run and stored in the shared field con,
                    ' so the Catch below can close it.
                    con = New System.Data.SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()

                    ' For example, TOP "100", column "Name" and value O'Brien produce the
                    ' condition [Name]= 'O''Brien'. Quotes are doubled only in the value. The
                    ' value is always sent as a quoted string literal, whatever the column type.
                    ' The column name is wrapped in brackets, and the table name is inserted
                    ' exactly as typed.
                    Dim query As String = "SELECT TOP " & cbotop.SelectedItem.ToString() & " *  FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]= '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(query, con)

                    ds = New System.Data.DataSet()
                    ' The connection is already open, so Fill leaves it open. The Close after the
                    ' label update releases it. Because ds is new, Tables(0) is the "CustomTable"
                    ' filled here.
                    da.Fill(ds, "CustomTable")
                    ' Both numbers are the same row count, so 37 rows show "1 - 37 of 37 rows
                    ' fetched" and an empty result shows "1 - 0 of 0 rows fetched".
                    lblAllCount.Text = (1 & " - " & ds.Tables(0).Rows.Count & " of " & (ds.Tables(0).Rows.Count) & " rows fetched")

                    ' UPDATE THE DATAGRID WITH DATASET RECORDS.
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    Dim page As TabPage = TabControl2.SelectedTab
                    Dim bs As New BindingSource()
                    ' The first control on the selected tab must be a DataGridView. Otherwise
                    ' DirectCast throws and the inner Catch reports it. This direct table binding
                    ' is replaced by the BindingSource a few lines later.
                    DirectCast(page.Controls(0), DataGridView).DataSource = dt
                    bs.DataSource = dt

                    ' The navigator and the grid share the same BindingSource, so moving through
                    ' records in one updates the current row in the other.
                    BindingNavigator1.BindingSource = bs
                    DirectCast(page.Controls(0), DataGridView).DataSource = bs

                    ' Row numbering runs after the final binding, so it sees the rows just
                    ' fetched. It reads SelectedTab again rather than using page.
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    ' The query text is stored only after the whole sequence succeeds. After a
                    ' failure, txthidecustom keeps the previous query.
                    txthidecustom.Text = query

                Catch ex As Exception
                    ' If the connection constructor threw, con still refers to the previous run's
                    ' connection. Closing an already closed SqlConnection has no effect. The
                    ' message box is the only feedback, and the grid keeps its earlier contents.
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf ComboBox2.SelectedItem.ToString() = "<>" Then

                Try
                    con = New System.Data.SqlClient.SqlConnection(txthidecnn.Text)

                    con.Open()
                    ' The steps match the "=" branch, and only the operator changes. Rows where
                    ' the column is NULL satisfy neither = nor <> in SQL, so they are returned by
                    ' no branch.
                    Dim query As String = "SELECT TOP " & cbotop.SelectedItem.ToString() & " *  FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]<> '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(query, con)

                    ds = New System.Data.DataSet()
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = (1 & " - " & ds.Tables(0).Rows.Count & " of " & (ds.Tables(0).Rows.Count) & " rows fetched")
                    ' UPDATE THE DATAGRID WITH DATASET RECORDS.
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    Dim page As TabPage = TabControl2.SelectedTab
                    Dim bs As New BindingSource()
                    DirectCast(page.Controls(0), DataGridView).DataSource = dt
                    bs.DataSource = dt

                    BindingNavigator1.BindingSource = bs
                    DirectCast(page.Controls(0), DataGridView).DataSource = bs

                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query

                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf ComboBox2.SelectedItem.ToString() = ">" Then

                Try
                    con = New System.Data.SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The comparison is against a quoted literal. For character columns the result
                    ' follows the column's collation, so '9' sorts after '10'.
                    Dim query As String = "SELECT TOP " & cbotop.SelectedItem.ToString() & " *  FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]> '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(query, con)

                    ds = New System.Data.DataSet()
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = (1 & " - " & ds.Tables(0).Rows.Count & " of " & (ds.Tables(0).Rows.Count) & " rows fetched")
                    ' UPDATE THE DATAGRID WITH DATASET RECORDS.
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    Dim page As TabPage = TabControl2.SelectedTab
                    Dim bs As New BindingSource()
                    DirectCast(page.Controls(0), DataGridView).DataSource = dt
                    bs.DataSource = dt

                    BindingNavigator1.BindingSource = bs
                    DirectCast(page.Controls(0), DataGridView).DataSource = bs

                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query

                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf ComboBox2.SelectedItem.ToString() = "<" Then

                Try
                    con = New System.Data.SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The steps match the "=" branch with the < operator. The TOP limit applies
                    ' without an ORDER BY, so which rows are returned when more than the limit
                    ' qualify is up to the server.
                    Dim query As String = "SELECT TOP " & cbotop.SelectedItem.ToString() & " *  FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]< '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(query, con)

                    ds = New System.Data.DataSet()
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = (1 & " - " & ds.Tables(0).Rows.Count & " of " & (ds.Tables(0).Rows.Count) & " rows fetched")
                    ' UPDATE THE DATAGRID WITH DATASET RECORDS.
                    con.Close()

                    Dim dt As DataTable = ds.Tables(0)
                    Dim page As TabPage = TabControl2.SelectedTab
                    Dim bs As New BindingSource()
                    DirectCast(page.Controls(0), DataGridView).DataSource = dt
                    bs.DataSource = dt

                    BindingNavigator1.BindingSource = bs
                    DirectCast(page.Controls(0), DataGridView).DataSource = bs

                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query

                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf ComboBox2.SelectedItem.ToString() = ">=" Then

                Try
                    con = New System.Data.SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The steps match the "=" branch with the >= operator. A value equal to the
                    ' literal is included here but excluded by ">".
                    Dim query As String = "SELECT TOP " & cbotop.SelectedItem.ToString() & " *  FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]>= '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(query, con)

                    ds = New System.Data.DataSet()
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = (1 & " - " & ds.Tables(0).Rows.Count & " of " & (ds.Tables(0).Rows.Count) & " rows fetched")
                    ' UPDATE THE DATAGRID WITH DATASET RECORDS.
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    Dim page As TabPage = TabControl2.SelectedTab
                    Dim bs As New BindingSource()
                    DirectCast(page.Controls(0), DataGridView).DataSource = dt
                    bs.DataSource = dt

                    BindingNavigator1.BindingSource = bs
                    DirectCast(page.Controls(0), DataGridView).DataSource = bs

                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query

                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf ComboBox2.SelectedItem.ToString() = "<=" Then
                Try
                    con = New System.Data.SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The steps match the "=" branch with the <= operator. An empty txtvalor
                    ' compares against the empty string literal ''.
                    Dim query As String = "SELECT TOP " & cbotop.SelectedItem.ToString() & " *  FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]<= '" & txtvalor.Text.Replace("'", "''") & "'"
                    Dim da As New System.Data.SqlClient.SqlDataAdapter(query, con)

                    ds = New System.Data.DataSet()
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = (1 & " - " & ds.Tables(0).Rows.Count & " of " & (ds.Tables(0).Rows.Count) & " rows fetched")
                    ' UPDATE THE DATAGRID WITH DATASET RECORDS.
                    con.Close()
                    Dim dt As DataTable = ds.Tables(0)
                    Dim page As TabPage = TabControl2.SelectedTab
                    Dim bs As New BindingSource()
                    DirectCast(page.Controls(0), DataGridView).DataSource = dt
                    bs.DataSource = dt

                    BindingNavigator1.BindingSource = bs
                    DirectCast(page.Controls(0), DataGridView).DataSource = bs

                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    ' An error in any branch, whether from connecting, a bad cbotop value, an
                    ' invalid column or table name, or a missing grid, ends here. The inner Catch
                    ' therefore reports the error, and it never reaches the silent outer Catch.
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            End If


        Catch
        Finally
        End Try

    End Sub
End Class
