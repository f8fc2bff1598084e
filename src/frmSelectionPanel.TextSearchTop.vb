Imports System.Data.SqlClient
Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Performs the same filtered search as st, but each query starts with SELECT TOP n, where n is
    ''' the text selected in cbotop, so at most n rows are loaded. The locals are declared once at
    ''' the top and used by whichever single branch runs.
    ''' </summary>
    Private Sub stcbo()
        Dim da As SqlDataAdapter
        Dim dt As DataTable
        Dim bs As BindingSource
        Dim query As String
        ' The outer Try, whose exception variable is exx, silently ends the call when the
        ' ComboBox2 checks fail, for example when no item is selected. Those checks are the only
        ' code outside the inner Try blocks.
        Try
            ' Label texts are compared exactly and case-sensitively, and unmatched text runs no
            ' query.
            If ComboBox2.SelectedItem.ToString = "Begins with" Then
                Try
                    ' The connection is opened before the SQL is built. So a failure while
                    ' building the text, such as no item selected in cbotop, reaches the catch
                    ' with an open connection, which the catch then closes.
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' cbotop's text is placed into the SQL unquoted and unescaped, so it must read
                    ' as a row count: with 50 selected, the text begins "SELECT TOP 50 *  FROM".
                    ' An empty cbotop makes SelectedItem Nothing, and ToString throws here, inside
                    ' the inner Try. With no ORDER BY, which n rows come back is up to SQL Server.
                    ' The rest of the clause is the Begins with pattern: the value followed by %.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]like '" + txtvalor.Text.Replace("'", "''") + "%'"
                    da = New SqlDataAdapter(query, con)
                    ' ds is the form-level field, replaced so that Tables(0) holds only this
                    ' result.
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    ' Because TOP caps the rows, the count describes what was loaded, not how many
                    ' rows match. With TOP 50 and 300 matching rows, the label reads "1 - 50 of
                    ' 50". This branch leaves off "rows fetched", while the others add it.
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
                    ' Closed once Fill has copied the rows into the disconnected DataTable.
                    con.Close()
                    dt = ds.Tables(0)
                    ' The selected tab's first control must be a DataGridView. Otherwise CType
                    ' throws and the catch below reports it, after ds and the label have already
                    ' changed.
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    ' BindingNavigator1 and the grid share this new BindingSource, so moving in
                    ' one moves the current row in the other.
                    BindingNavigator1.BindingSource = bs
                    ' Swapping the DataTable for the BindingSource as DataSource is what links the
                    ' grid to BindingNavigator1.
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    ' setrownumber runs only after the grid is bound to the new rows.
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    ' Reached only when every step above succeeded, so txthidecustom keeps the
                    ' last query that fully ran.
                    txthidecustom.Text = query
                Catch ex As Exception
                    ' If the SqlConnection constructor failed, con still references the previous
                    ' connection. Closing it is harmless because Close on a closed SqlConnection
                    ' does nothing.
                    If con IsNot Nothing Then con.Close()
                    ' Shows the cause and returns normally, so the caller gets no signal that the
                    ' search failed.
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Contains" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Contains: % goes on both sides, e.g. TOP 50 with value ab gives like '%ab%'
                    ' and loads at most 50 of the matching rows.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]like '%" + txtvalor.Text.Replace("'", "''") + "%'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Equals" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Equals: an exact = with no wildcard, so a % or _ in txtvalor is a literal
                    ' character here.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]= '" + txtvalor.Text.Replace("'", "''") + "'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Do not Equal" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Do not Equal: <>, which under SQL Server's usual NULL handling also leaves
                    ' out rows whose column is NULL.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]<> '" + txtvalor.Text.Replace("'", "''") + "'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Does not Contain" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Does not Contain: keeps rows without the value anywhere, and TOP then takes
                    ' at most n of them.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]not like '%" + txtvalor.Text.Replace("'", "''") + "%'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Does not Begin with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Does not Begin with: not like with only a trailing %.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]not like '" + txtvalor.Text.Replace("'", "''") + "%'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "Does not end with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Does not end with: not like with only a leading %.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]not like '%" + txtvalor.Text.Replace("'", "''") + "'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf ComboBox2.SelectedItem.ToString = "End with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' End with: a leading % only, so value ab gives like '%ab'.
                    query = "SELECT TOP " + cbotop.SelectedItem.ToString + " *  FROM " + txthidetable.Text + "where[" + ComboBox1.SelectedItem.ToString.Replace("]", "]]") + "]like '%" + txtvalor.Text.Replace("'", "''") + "'"
                    da = New SqlDataAdapter(query, con)
                    ds = New DataSet
                    da.Fill(ds, "CustomTable")
                    lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count & " rows fetched"
                    con.Close()
                    dt = ds.Tables(0)
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
                    bs = New BindingSource
                    bs.DataSource = dt
                    BindingNavigator1.BindingSource = bs
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                    setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                    all_handler()
                    txthidecustom.Text = query
                Catch ex As Exception
                    If con IsNot Nothing Then con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            End If
        Catch exx As Exception
        End Try
    End Sub

End Class
