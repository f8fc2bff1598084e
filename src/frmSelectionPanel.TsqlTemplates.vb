' Handles the selection form's grid tabs and its T-SQL editor. The All handlers load up to 100,
' 250 or 1000 distinct rows of the table named in txthidetable into the grid of the current tab,
' using the form fields con, adap, ds and dt. The adapter from the last load is reused by the page
' selector to recount and refetch pages, so paging only works after a load. Search, highlight and
' replace handlers walk every cell of that grid, which is always reached as the first control of
' TabControl2's selected tab. Template items overwrite RichTextBox1 with T-SQL skeletons, and most
' Try blocks end a failure by leaving the handler silently.
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO.Directory
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Bound to both Click and SelectedIndexChanged, so top50 runs on a plain click as well as on
    ''' each change of selection, and can run twice for one pick.
    ''' </summary>
    Private Sub ToolStripComboBox5_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox5.Click, ToolStripComboBox5.SelectedIndexChanged
        Dim myindex As Integer = ToolStripComboBox5.SelectedIndex
        top50()
    End Sub

    ''' <summary>
    ''' Loads up to 100 distinct rows, then binds them to the navigator and to the current tab's
    ''' grid.
    ''' </summary>
    Private Sub AllToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles AllToolStripMenuItem2.Click
        Try
            Dim mybindingsource As BindingSource
            ' Each load builds a new connection from the hidden connection text and stores it in
            ' the form field con, so the catch below can close it.
            con = New SqlConnection(txthidecnn.Text)
            ' The table name is concatenated as typed. DISTINCT is applied before TOP, so
            ' duplicate whole rows collapse, and a table with repeats can return fewer than 100
            ' rows.
            Dim sql_cmd = "Select Distinct TOP 100 * from " & txthidetable.Text
            ' adap stays in the form field after this handler ends, and
            ' NumericUpDown1_ValueChanged reruns its command for paging.
            adap = New System.Data.SqlClient.SqlDataAdapter(sql_cmd, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            ' Both numbers are the fetched row count. For example, 73 rows give "1 - 73 of 73".
            lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
            dt = New DataTable()
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            dt = ds.Tables(0)
            mybindingsource = New BindingSource()
            mybindingsource.DataSource = dt
            ' The navigator and the grid share one BindingSource, so its add, delete and position
            ' buttons act on the grid's rows. Paging later rebinds the grid to this same source.
            BindingNavigator1.BindingSource = mybindingsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = mybindingsource
            ' Row numbers are set after the grid is bound, because they depend on the rows now
            ' shown.
            setrownumber(TabControl2.SelectedTab.Controls(0))
            all_handler()
            con.Close()
        Catch ex As Exception
            ' Also covers a failure in Fill after Open. The form's con may still hold an earlier
            ' connection if the constructor threw.
            If con IsNot Nothing Then con.Close()
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Fires on click and on selection change, as with ToolStripComboBox5, and runs top100.
    ''' </summary>
    Private Sub ToolStripComboBox6_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox6.Click, ToolStripComboBox6.SelectedIndexChanged
        Dim myindex As Integer = ToolStripComboBox6.SelectedIndex
        top100()
    End Sub

    ''' <summary>
    ''' Works like AllToolStripMenuItem2_Click_1, but the query is limited to 250 distinct rows.
    ''' </summary>
    Private Sub AllToolStripMenuItem3_Click_1(sender As Object, e As EventArgs) Handles AllToolStripMenuItem3.Click
        Try
            Dim mybindingsource As BindingSource
            con = New SqlConnection(txthidecnn.Text)
            Dim sql_cmd = "Select Distinct TOP 250 * from " & txthidetable.Text
            adap = New System.Data.SqlClient.SqlDataAdapter(sql_cmd, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
            dt = New DataTable()
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            dt = ds.Tables(0)
            mybindingsource = New BindingSource()
            mybindingsource.DataSource = dt
            BindingNavigator1.BindingSource = mybindingsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = mybindingsource
            setrownumber(TabControl2.SelectedTab.Controls(0))
            all_handler()
            con.Close()
        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fires on click and on selection change, and runs top250.
    ''' </summary>
    Private Sub ToolStripComboBox7_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox7.Click, ToolStripComboBox7.SelectedIndexChanged
        Dim myindex As Integer = ToolStripComboBox7.SelectedIndex
        top250()
    End Sub

    ''' <summary>
    ''' Works like AllToolStripMenuItem2_Click_1, but the query is limited to 1000 distinct rows.
    ''' </summary>
    Private Sub AllToolStripMenuItem4_Click_1(sender As Object, e As EventArgs) Handles AllToolStripMenuItem4.Click
        Try
            Dim mybindingsource As BindingSource
            con = New SqlConnection(txthidecnn.Text)
            Dim sql_cmd = "Select Distinct TOP 1000 * from " & txthidetable.Text
            adap = New System.Data.SqlClient.SqlDataAdapter(sql_cmd, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
            dt = New DataTable()
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            dt = ds.Tables(0)
            mybindingsource = New BindingSource()
            mybindingsource.DataSource = dt
            BindingNavigator1.BindingSource = mybindingsource
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = mybindingsource
            setrownumber(TabControl2.SelectedTab.Controls(0))
            all_handler()
            con.Close()
        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Fires on click and on selection change, and runs top1000.
    ''' </summary>
    Private Sub ToolStripComboBox8_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox8.Click, ToolStripComboBox8.SelectedIndexChanged
        Dim myindex As Integer = ToolStripComboBox8.SelectedIndex
        top1000()
    End Sub

    ''' <summary>
    ''' Adds SelectedIndex + 1 rows, because the loop runs from 0 to the index inclusive. Index 2
    ''' adds 3 rows. With no selection the index is -1, and the loop runs zero times.
    ''' </summary>
    Private Sub ToolStripComboBox9_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox9.Click, ToolStripComboBox9.SelectedIndexChanged
        Dim pos As Integer
        Try
            Dim from = 0
            Dim myindex As Integer = ToolStripComboBox9.SelectedIndex
            Dim till = myindex
            For pos = from To till
                ' New rows go to BindingNavigator1's BindingSource, which the All handlers set to
                ' the grid they last loaded; each is added as Add one row adds it.
                AddOneRowToolStripMenuItem_Click(sender, e)
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Paints orange every cell of the current grid whose text contains txtBuscar's text, ignoring
    ''' case, and swaps the search button for the refresh button.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Try
            If txtBuscar.Text <> "" Then

                Dim find As String = txtBuscar.Text
                Dim i As Integer = 0
                Dim j As Integer = 0
                ' Clears the selection first so that selected cells, drawn in the selection
                ' colour, do not hide the orange.
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).ClearSelection()
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Refresh()
                ' RefreshTableToolStripMenuItem_Click swaps these two buttons back and clears the
                ' colours.
                btnSearch.Visible = False
                btnRefreshtable.Visible = True

                For Each row As DataGridViewRow In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                    For Each col As DataGridViewColumn In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                        ' i and j count rows and columns alongside the For Each pair, so this is
                        ' the cell those loops are on.
                        Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(i).Cells(j)

                        ' Both sides are lowered with the current culture, so "sam" matches
                        ' "SAMPLE". A cell whose Value is Nothing throws here, and the catch ends
                        ' the scan with earlier cells already painted.
                        If cell.Value.ToString.ToLower.Contains(find.ToLower) Then
                            ' The style stays on the cell until
                            ' RefreshTableToolStripMenuItem_Click repaints it white.
                            cell.Style.BackColor = Color.Orange

                        End If
                        j = j + 1
                    Next
                    j = 0
                    i = i + 1

                Next
            End If


        Catch ex As Exception
            Exit Sub
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Replaces the whole value of each matching cell, not only the matched part. With find "ab",
    ''' the cell "xABy" becomes txtReplaceMenu's text.
    ''' </summary>
    Private Sub AccpetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccpetToolStripMenuItem.Click
        Try
            Dim find As String = txtFindMenu.Text
            Dim i As Integer = 0
            Dim j As Integer = 0
            For Each row As DataGridViewRow In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                For Each col As DataGridViewColumn In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                    Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(i).Cells(j)
                    ' An empty find text is contained in every string, so every cell with a value
                    ' is replaced.
                    If cell.Value.ToString.ToLower.Contains(find.ToLower) Then
                        cell.Value = txtReplaceMenu.Text
                    End If
                    j = j + 1
                Next
                j = 0
                i = i + 1
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows the page chosen in NumericUpDown1 by refilling ds with just that page's rows, using
    ''' the adapter from the last All load.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        Try
            Dim ds1 As New DataSet()
            ' Reruns the adapter's full query into a throwaway DataSet, only to learn the total
            ' row count used in the label.
            adap.Fill(ds1)
            ' Keeps page numbers from 1 up, so skip below is never negative.
            NumericUpDown1.Minimum = 1
            ' Page size comes from the combo box text by implicit conversion. Non-numeric text
            ' throws, and the catch leaves the current page shown.
            Dim pageSize As Integer = cboRowPage.Text
            ' Rows skipped before this page. Example: page 3 at 25 rows per page gives skip 50, so
            ' the label reads "51-75 of N" while 75 is below N.
            Dim skip As Integer = Convert.ToInt32((NumericUpDown1.Value - 1) * pageSize)
            ' On the last page the label stops at the row count instead of skip + pageSize. Example:
            ' 60 rows, page 3, 25 per page gives "51-60 of 60 rows fetched".
            If skip + pageSize >= ds1.Tables(0).Rows.Count Then
                lblAllCount.Text = skip + 1 & "-" & ds1.Tables(0).Rows.Count & " of " & ds1.Tables(0).Rows.Count & " rows fetched"
                ' The string is compared to an Integer, which makes VB compare them as numbers.
                ' With 51 rows, page 3 and 25 per page, skip + 1 is 51, so the label reads "51 of
                ' 51 rows fetched".
                If Convert.ToString(skip + 1) >= ds1.Tables(0).Rows.Count Then
                    lblAllCount.Text = ds1.Tables(0).Rows.Count & " of " & ds1.Tables(0).Rows.Count & " rows fetched"
                End If
            Else
                ' Middle pages show the full page range. For example, 100 rows, page 2 and 25 per
                ' page give "26-50 of 100 rows fetched".
                lblAllCount.Text = skip + 1 & "-" & skip + pageSize & " of " & ds1.Tables(0).Rows.Count & " rows fetched"
            End If

            ' Mono's grid does not show rows filled into its bound table after Clear: unbound meanwhile.
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = Nothing
            ds.Clear()
            ' Fill with a start record still runs the full query and throws away the first skip
            ' rows on the client, so later pages cost more to reach. ds.Clear above empties the
            ' tables so rows from the previous page do not stay.
            adap.Fill(ds, skip, pageSize, "CustomTable")
            ' The navigator's BindingSource is the one the All handlers pointed at ds's table, so
            ' the refilled CustomTable rows show through it.
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = BindingNavigator1.BindingSource
            ' Renumbers rows after each page change.
            setrownumber(TabControl2.SelectedTab.Controls(0))
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Renames the current tab on every keystroke, so the tab title follows the box as it is typed.
    ''' </summary>
    Private Sub txtTabRename_TextChanged(sender As Object, e As EventArgs) Handles txtTabRename.TextChanged
        TabControl2.SelectedTab.Text = txtTabRename.Text
    End Sub

    Private Sub txtTabRename_keydown(sender As Object, e As KeyEventArgs) Handles txtTabRename.KeyDown
        ' Not (KeyCode <> Enter) is true only for Enter, which closes the tab context menu holding
        ' this box.
        If Not e.KeyCode <> Keys.Enter Then
            contexTab.Close()
        End If
    End Sub


    ''' <summary>
    ''' Runs add_table first, then fires btnReload's Click handlers at once through PerformClick.
    ''' </summary>
    Private Sub DuplicateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicateToolStripMenuItem.Click
        add_table()
        btnReload.PerformClick()
        Exit Sub
    End Sub

    Private Sub ReloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReloadToolStripMenuItem.Click
        btnReload.PerformClick()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Each template item replaces the whole RichTextBox1 text. Names between dollar signs are left
    ''' in the text for the user to overwrite, and no code here substitutes them.
    ''' </summary>
    Private Sub CreateWindowsAuthenticationToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CreateWindowsAuthenticationToolStripMenuItem.Click
        RichTextBox1.Text = "CREATE LOGIN [$DomainName$\$UserName$] FROM WINDOWS"
    End Sub

    Private Sub CreateSqlAuthenticationToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CreateSqlAuthenticationToolStripMenuItem.Click
        ' The N prefix makes the password a Unicode string literal in T-SQL.
        RichTextBox1.Text = "CREATE LOGIN $LoginName$ WITH PASSWORD = N'$Password_val$'"
    End Sub

    Private Sub CreateDatabaseRoleToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles CreateDatabaseRoleToolStripMenuItem1.Click
        RichTextBox1.Text = "CREATE ROLE $RoleName$"
    End Sub


    Private Sub CreateInlineTableFunctionToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CreateInlineTableFunctionToolStripMenuItem.Click
        ' vbNewLine puts each clause of the function on its own line of the editor.
        RichTextBox1.Text = "CREATE FUNCTION [$SchemaName$].[$FunctionName$] " & vbNewLine & "(" & vbNewLine & "@$Param1$ $Datatype_Param1$," & vbNewLine & "@$Param2$ $Datatype_Param2$" & vbNewLine & ")" & vbNewLine & "RETURNS TABLE AS RETURN" & vbNewLine & "(" & vbNewLine & "SELECT @$Param1$ AS c1," & vbNewLine & "@$Param2$ AS c2" & vbNewLine & ")"
    End Sub

    Private Sub BeginEndToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeginEndToolStripMenuItem.Click
        ' $selected$ and $end$ are plain text here, like the other dollar tokens.
        RichTextBox1.Text = "BEGIN" & vbNewLine & vbNewLine & "$selected$ $end$" & vbNewLine & vbNewLine & "END"
    End Sub

    Private Sub CreateMultiStatementToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles CreateMultiStatementToolStripMenuItem.Click
        RichTextBox1.Text = "CREATE FUNCTION [$SchemaName$].[$FunctionName$]" & vbNewLine & "(" & vbNewLine & "@$Param1$ $Datatype_Param1$," & vbNewLine & "@$Param2$ $Datatype_Param2$" & vbNewLine & ")" & vbNewLine & "RETURNS @$TableVarName$ TABLE" & vbNewLine & "(" & vbNewLine & "[$Column1$] $Datatype_Column1$," & vbNewLine & "[$Column2$] $Datatype_Column2$" & vbNewLine & ")" & vbNewLine & "AS" & vbNewLine & "BEGIN" & vbNewLine & "INSERT @$TableVarName$" & vbNewLine & "SELECT @$Param1$, @$Param2$" & vbNewLine & "RETURN" & vbNewLine & "END"
    End Sub

    Private Sub CreateScalarFunctionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateScalarFunctionToolStripMenuItem.Click
        RichTextBox1.Text = "CREATE FUNCTION [$SchemaName$].[$FunctionName$]" & vbNewLine & "(" & vbNewLine & "@$Param1$ $Datatype_Param1$," & vbNewLine & "@$Param2$ $Datatype_Param2$" & vbNewLine & ")" & vbNewLine & "RETURNS $Returned_datatype$" & vbNewLine & "AS" & vbNewLine & "BEGIN" & vbNewLine & vbNewLine & "RETURN @$Param1$ + @$Param2$" & vbNewLine & vbNewLine & "END"
    End Sub

    Private Sub IfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IfToolStripMenuItem.Click
        RichTextBox1.Text = "IF( $Condition$ )" & vbNewLine & "BEGIN" & vbNewLine & vbNewLine & "$selected$ $end$" & vbNewLine & vbNewLine & "END"
    End Sub

    Private Sub WhileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WhileToolStripMenuItem.Click
        RichTextBox1.Text = "WHILE( $Condition$ )" & vbNewLine & "BEGIN" & vbNewLine & vbNewLine & "$selected$ $end$" & vbNewLine & vbNewLine & "END"
    End Sub

    Private Sub CreateSchemaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CreateSchemaToolStripMenuItem1.Click
        RichTextBox1.Text = "CREATE SCHEMA $SchemaName$"
    End Sub

    Private Sub CreateStoredProcedureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateStoredProcedureToolStripMenuItem.Click
        RichTextBox1.Text = "CREATE PROCEDURE $SchemaName$.$storedprocname$" & vbNewLine & "@$Param1$ $datatype1$ = $DefValue1$," & vbNewLine & "@$Param2$ $datatype2$" & vbNewLine & "AS" & vbNewLine & "SELECT @$Param1$,@$Param2$" & vbNewLine & "RETURN 0 "
    End Sub

    Private Sub CreateStoredProcedureToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles CreateStoredProcedureToolStripMenuItem1.Click
        ' T-SQL requires a cursor output parameter to be declared VARYING OUTPUT, as this template
        ' does.
        RichTextBox1.Text = "CREATE PROCEDURE $SchemaName$.$storedprocname$" & vbNewLine & " @$Param1$ $datatype1$ VARYING OUTPUT" & vbNewLine & " AS" & vbNewLine & " SET @$Param1$ = CURSOR FOR" & vbNewLine & " Select 1" & vbNewLine & " OPEN @$Param1$" & vbNewLine & " RETURN 0"
    End Sub

    Private Sub CreateStoredProcedureToolStripMenuItem2_Click_1(sender As Object, e As EventArgs) Handles CreateStoredProcedureToolStripMenuItem2.Click
        ' The second parameter is OUTPUT, so the SELECT assignment is returned to the caller.
        RichTextBox1.Text = "CREATE PROCEDURE $SchemaName$.$storedprocname$" & vbNewLine & "@$Param1$ $datatype1$ = $DefValue1$," & vbNewLine & "@$Param2$ $datatype2$ OUTPUT" & vbNewLine & "AS" & vbNewLine & "SELECT @$Param2$ = @$Param2$ + @$Param1$" & vbNewLine & "RETURN 0"
    End Sub

    Private Sub CreateSynonymToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CreateSynonymToolStripMenuItem1.Click
        RichTextBox1.Text = "CREATE SYNONYM $DefaultSchemaName$.$SynonymName$" & vbNewLine & "FOR $SchemaName$.$ObjectName$"
    End Sub

    Private Sub CreateTableToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CreateTableToolStripMenuItem1.Click
        RichTextBox1.Text = "CREATE TABLE $SchemaName$.$Tablename$" & vbNewLine & "(" & vbNewLine & "$column1$ $datatype1$," & vbNewLine & "$column2$ $datatype2$" & vbNewLine & ")"
    End Sub

    Private Sub CreateUserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateUserToolStripMenuItem.Click
        ' WITHOUT LOGIN creates a database user that is not mapped to any server login.
        RichTextBox1.Text = "CREATE USER $UserName$" & vbNewLine & "WITHOUT LOGIN" & vbNewLine & "WITH DEFAULT_SCHEMA = $SchemaName$"
    End Sub

    Private Sub CreateViewToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CreateViewToolStripMenuItem1.Click
        RichTextBox1.Text = "CREATE VIEW $SchemaName$.$viewname$" & vbNewLine & "AS" & vbNewLine & "Select * from $SchemaName$.$tablename$"
    End Sub

    ''' <summary>
    ''' Sorts the current grid again by its sorted column, resets that column's header glyph and
    ''' sort mode, then renumbers the rows.
    ''' </summary>
    Private Sub ClearAllFilterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllFilterToolStripMenuItem.Click
        ' With no sorted column, col is Nothing, Sort throws, and the catch leaves the grid
        ' unchanged.
        Dim col As DataGridViewColumn = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SortedColumn
        Dim listDirection As ListSortDirection
        Try
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).Sort(col, listDirection)
            If listDirection = ListSortDirection.Ascending Then
                col.HeaderCell.SortGlyphDirection = SortOrder.Descending
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                col.SortMode = DataGridViewColumnSortMode.Automatic
                ' Row numbers are redone because sorting changed the row order.
                setrownumber(TabControl2.SelectedTab.Controls(0))
            ElseIf listDirection = ListSortDirection.Descending Then
                col.HeaderCell.SortGlyphDirection = SortOrder.Ascending
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                col.SortMode = DataGridViewColumnSortMode.Automatic
                setrownumber(TabControl2.SelectedTab.Controls(0))
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current cell's one-based position into txtColRow.
    ''' </summary>
    Private Sub dgv_SelectionChanged(sender As Object, e As EventArgs)
        Try
            Dim row As Integer = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCellAddress.Y
            Dim column As Integer = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCellAddress.X
            ' The + with a numeric string converts it back and adds numerically. Column index 2
            ' and row index 4 give "C3R5", and with no current cell, both indexes -1 give "C0R0".
            Dim CellAdress As String = String.Format("C{0}R{1}", column.ToString + 1, row.ToString + 1)
            txtColRow.Text = CellAdress
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub txtFindMenu_Click(sender As Object, e As EventArgs) Handles txtFindMenu.Click
        ' Takes the current cell's value as the find text; no current cell or a null value gives none.
        txtFindMenu.Text = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell?.Value?.ToString
    End Sub

    ''' <summary>
    ''' Replaces the whole value of every cell containing ToolStripTextBox1's text, ignoring case,
    ''' with txtCellContent's text.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        Try
            ' An empty replacement text stops the handler before any cell changes. An empty find
            ' text, by contrast, matches every cell.
            If txtCellContent.Text = "" Then
                Exit Sub
            Else
                Dim find As String = ToolStripTextBox1.Text
                Dim i As Integer = 0
                Dim j As Integer = 0

                For Each row As DataGridViewRow In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                    For Each col As DataGridViewColumn In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                        Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(i).Cells(j)
                        ' A Nothing cell value throws, and the empty catch ends the pass without
                        ' any message.
                        If cell.Value.ToString.ToLower.Contains(find.ToLower) Then
                            cell.Value = txtCellContent.Text
                        End If
                        j = j + 1
                    Next
                    j = 0
                    i = i + 1
                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Paints orange every cell containing txtCellContent's text, ignoring case, the same way
    ''' btnSearch_Click does with txtBuscar.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        Try

            ' Nothing is painted and the buttons are not swapped when the text is empty.
            If txtCellContent.Text = "" Then
                Exit Sub
            Else
                Dim find As String = txtCellContent.Text
                Dim i As Integer = 0
                Dim j As Integer = 0
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).ClearSelection()
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Refresh()
                btnSearch.Visible = False
                btnRefreshtable.Visible = True

                For Each row As DataGridViewRow In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                    For Each col As DataGridViewColumn In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                        Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(i).Cells(j)

                        If cell.Value.ToString.ToLower.Contains(find.ToLower) Then
                            cell.Style.BackColor = Color.Orange

                        End If
                        j = j + 1
                    Next
                    j = 0
                    i = i + 1

                Next
            End If


        Catch ex As Exception
            Exit Sub
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Undoes the search colouring by setting every cell back to black on white, then restores the
    ''' search button and clears the search text.
    ''' </summary>
    Private Sub RefreshTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshTableToolStripMenuItem.Click
        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).ClearSelection()
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).Refresh()
            ' The grid lines are also set to black.
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).GridColor = Color.Black
            For Each row As DataGridViewRow In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                For Each col As DataGridViewColumn In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                    Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(i).Cells(j)
                    cell.Style.BackColor = Color.White
                    cell.Style.ForeColor = Color.Black

                    j = j + 1

                Next
                j = 0
                i = i + 1

            Next
            btnRefreshtable.Visible = False
            btnSearch.Visible = True
            txtBuscar.Clear()

        Catch ex As Exception
            ' Unlike the other handlers, a failure here is shown in a message box before leaving.
            MsgBox(ex.Message)
            Exit Sub
        Finally
        End Try
    End Sub

    Private Sub CloseOthersTabsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseOthersTabsToolStripMenuItem.Click
        remove_others_tabs()
        Exit Sub
    End Sub

    Private Sub ToolStripMenuItem3_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' The navigator's delete button removes the current item of its BindingSource, which is
        ' the grid bound by the last load.
        BindingNavigatorDeleteItem.PerformClick()
    End Sub

    Private Sub RemoveAllSelectedRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoveAllSelectedRowsToolStripMenuItem.Click
        Try
            ' Runs only when the current row is selected. With no current row, CurrentRow is
            ' Nothing and the catch ends the handler.
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentRow.Selected = True Then
                ' The same deletion as the grid menu's Delete all selected rows.
                DeleteAllSelectedRowsToolStripMenuItem_Click(sender, e)
            End If

        Catch ex As Exception
            Exit Sub
        Finally

        End Try
    End Sub

    Private Sub ExcelFormatToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExcelFormatToolStripMenuItem1.Click
        faster_export()
    End Sub

    Private Sub NewSearchToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles NewSearchToolStripMenuItem1.Click
        save_querytable()
    End Sub

    Private Sub WithHeaderColumnsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles WithHeaderColumnsToolStripMenuItem1.Click
        ' Passes the current tab's first control, the grid every other handler casts, to
        ' export_to_text.
        export_to_text(TabControl2.SelectedTab.Controls(0))
    End Sub

End Class
