' The main window: start, loading and paging a table, the advanced filter,
' the status strips' column views and aggregates, and removing duplicates.
Public Class LoadAndFilterTests
    ' ja_goods: 120 rows; qty = id mod 10, price = id + 0.50, made = 2024-01-01 + id days,
    ' at = id * 10 minutes, active for every third id.
    Private Shared Function MainOnGoods() As frmSelectionPanel
        ' Row 7, for example, becomes (7,'item7',7,7.50,2024-01-08,SEC_TO_TIME(4200),0); active is
        ' 1 only when the id divides by 3, which gives 40 active rows (ids 3 to 120) and 80
        ' inactive rows, the lowest being id 1.
        Dim values = String.Join(",", Enumerable.Range(1, 120).Select(Function(i) String.Format(
            "({0},'item{0}',{1},{0}.50,DATE_ADD('2024-01-01', INTERVAL {0} DAY),SEC_TO_TIME({0}*600),{2})", i, i Mod 10, If(i Mod 3 = 0, 1, 0))))
        ' The database is dropped and rebuilt on every call, so each test starts from all 120
        ' goods rows. ja_dups gets four rows, and two of them, (1,'x'), are identical.
        Maria.FreshDb("ja_jobs", "CREATE TABLE ja_goods (id INT PRIMARY KEY, name VARCHAR(30), qty INT, price DECIMAL(8,2), made DATE, at TIME, active BIT)",
                      "INSERT INTO ja_goods VALUES " & values,
                      "CREATE TABLE ja_dups (a INT, b VARCHAR(5))", "INSERT INTO ja_dups VALUES (1,'x'),(1,'x'),(2,'y'),(2,'z')")
        ' MainWindow disposes any main window still open, logs in again and picks ja_jobs.
        ' OpenTable then refreshes the tree and opens ja_goods, so ja_goods becomes the table that
        ' was opened last.
        Dim f = Session.MainWindow("ja_jobs")
        Session.OpenTable(f, "ja_goods")
        Return f
    End Function

    ' The rows the grid is bound to.
    Private Shared Function Shown(f As frmSelectionPanel) As DataTable
        ' The cast holds only while the grid is bound through a BindingSource over a DataTable.
        ' The table holds only what the program bound, such as the 50 rows of a first page, not
        ' the whole database table.
        Return CType(CType(Grid(f).DataSource, BindingSource).DataSource, DataTable)
    End Function

    ' The state of the connection the main window last opened.
    Private Shared Function ConState(f As frmSelectionPanel) As ConnectionState
        ' The private field con is read by reflection and cast to SqlConnection. If the field is
        ' renamed, GetField returns Nothing and the call fails with a NullReferenceException
        ' rather than a clear message.
        Return CType(GetType(frmSelectionPanel).GetField("con", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), SqlClient.SqlConnection).State
    End Function

    ' Picks column, operator and value as a user does, "All" or "Only 50", and presses Search.
    Private Shared Function Filter(f As frmSelectionPanel, col As String, op As String, value As String, top As Boolean) As DataTable
        ' Setting SelectedItem raises the combos' change events just as a user's pick does.
        f.ComboBox1.SelectedItem = col
        f.ComboBox2.SelectedItem = op
        f.txtvalor.Text = value
        ' The picker is set on every call. Text and number operators ignore it. In 2024, the 31
        ' days of January and 29 of February add up to 60, so March 1 is the made date of id 60.
        f.DateTimePicker1.Value = New Date(2024, 3, 1)
        ' The radio buttons alone decide whether the top-N box can be edited. The asserts check
        ' that it follows RadioButton2 and RadioButton4.
        If top Then
            f.RadioButton2.Checked = True
            Assert.True(f.cbotop.Enabled)
            f.cbotop.Text = "50"
        Else
            f.RadioButton4.Checked = True
            Assert.False(f.cbotop.Enabled)
        End If
        ' The old binding is cleared first, so the next assert proves that this click bound a
        ' result and did not leave the previous search in place.
        Grid(f).DataSource = Nothing
        ' The handler is invoked directly, with btnSearching as the sender, as its Click event
        ' would do.
        UI.CallPrivate(f, "SearchAdvanced_Click", f.btnSearching, EventArgs.Empty)
        Assert.True(Grid(f).DataSource IsNot Nothing, col & " " & op & ": no search ran")
        Return Shown(f)
    End Function

    <Fact>
    Public Sub Start_loads_the_tree_and_the_first_page_of_the_last_opened_table()
        UI.Run(Sub()
                   ' The first call builds the data and opens ja_goods. The second call closes
                   ' that window and logs in afresh, so the checks below see only what the window
                   ' loads by itself at start.
                   MainOnGoods()
                   Dim f = Session.MainWindow("ja_jobs")
                   Assert.Equal("localhost", f.TreeView1.Nodes(0).Text)
                   Assert.Equal("ja_jobs", f.TreeView1.Nodes(0).Nodes(0).Text)
                   ' Table nodes are sorted before comparing, so the order in which the tree lists
                   ' them does not matter.
                   Assert.Equal({"ja_dups", "ja_goods"}, f.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(s) s).ToArray())
                   Assert.Equal("[ja_goods]", f.txttableshow.Text)
                   ' At the default of 50 rows per page, the first page of 120 rows covers rows 1
                   ' to 50.
                   Assert.Equal("1-50 of 120 rows fetched", f.lblAllCount.Text)
                   Assert.Equal(50, Shown(f).Rows.Count)
                   Assert.Equal("item1", Shown(f).Rows(0)("name"))
                   Assert.Equal("Sign out", f.LinkLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Double_click_loads_the_first_page_and_the_page_number_moves_through_the_rows()
        UI.Run(Sub()
                   Dim f = MainOnGoods()
                   Assert.Equal("1-50 of 120 rows fetched", f.lblAllCount.Text)
                   Assert.Equal(50, Grid(f).Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   ' Page 3 at 50 per page would cover rows 101 to 150. It is cut at 120, so it
                   ' holds 20 rows, starting at id 101.
                   f.NumericUpDown1.Value = 3
                   Assert.Equal("101-120 of 120 rows fetched", f.lblAllCount.Text)
                   Assert.Equal(20, Grid(f).Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                   Assert.Equal(101, Grid(f).Rows(0).Cells("id").Value)
                   ' After the page size changes to 20, page 2 covers rows 21 to 40.
                   f.cboRowPage.SelectedItem = "20"
                   f.NumericUpDown1.Value = 2
                   Assert.Equal("21-40 of 120 rows fetched", f.lblAllCount.Text)
                   Assert.Equal(21, Grid(f).Rows(0).Cells("id").Value)
                   ' MoveLast moves within the bound page only, so the current row is id 40, not
                   ' id 120.
                   f.BindingNavigatorMoveLastItem.PerformClick()
                   Assert.Equal(40, CType(Grid(f).DataSource, BindingSource).Current("id"))
                   ' A table dropped since the tree was filled: opening it says why nothing loads.
                   Maria.Exec("ja_jobs", "DROP TABLE ja_dups")
                   ' The node for ja_dups is still in the tree, because the tree was filled before
                   ' the DROP.
                   f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "ja_dups")
                   UI.CallPrivate(f, "two_clicks")
                   Assert.StartsWith("Table info|The table cannot be loaded", UI.LastMessage())
               End Sub)
    End Sub

    ' Each operator against the same condition asked of MariaDB, over all rows and the top 50.
    <Fact>
    Public Sub Number_and_text_filters_apply_each_operator_over_all_rows_or_the_top_n()
        ' Each case holds the column, the operator as the combo lists it, the value typed, and an
        ' equivalent SQL condition. MariaDB counts that condition directly, so the expected totals
        ' are not written by hand. For example, qty > 7 matches ids ending in 8 or 9, which is 24
        ' rows.
        Dim cases = {({"qty", ">", "7", "qty > 7"}), ({"qty", "<", "7", "qty < 7"}), ({"qty", "=", "7", "qty = 7"}),
                     ({"qty", ">=", "7", "qty >= 7"}), ({"qty", "<=", "7", "qty <= 7"}), ({"qty", "<>", "7", "qty <> 7"}),
                     ({"price", ">", "100", "price > 100"}),
                     ({"name", "Equals", "item1", "name = 'item1'"}), ({"name", "Do not Equal", "item1", "name <> 'item1'"}),
                     ({"name", "Contains", "m1", "name LIKE '%m1%'"}), ({"name", "Does not Contain", "m1", "name NOT LIKE '%m1%'"}),
                     ({"name", "Begins with", "item1", "name LIKE 'item1%'"}), ({"name", "Does not Begin with", "item1", "name NOT LIKE 'item1%'"}),
                     ({"name", "End with", "0", "name LIKE '%0'"}), ({"name", "Does not end with", "0", "name NOT LIKE '%0'"})}
        UI.Run(Sub()
                   Dim f = MainOnGoods()
                   For Each c In cases
                       Dim expected = CInt(Maria.Rows("ja_jobs", "SELECT COUNT(*) FROM ja_goods WHERE " & c(3)).Rows(0)(0))
                       ' A case matching no rows would pass without testing anything, so each
                       ' condition must match at least one row.
                       Assert.True(expected > 0, c(3))
                       Assert.Equal(expected, Filter(f, c(0), c(1), c(2), False).Rows.Count)
                       ' With Only 50, the count is capped. For example, qty <> 7 matches 108 rows
                       ' over All but returns 50 under the top setting.
                       Assert.Equal(Math.Min(expected, 50), Filter(f, c(0), c(1), c(2), True).Rows.Count)
                   Next
               End Sub)
    End Sub

    ' The picker holds 2024/03/01 (id 60), the time box 10:00:00 (id 60); today lies after every date;
    ' every uid holds a "-".
    <Fact>
    Public Sub Date_time_and_bit_filters_take_their_ranges_and_states()
        ' Each case holds the column, the operator, the value, the row count over all rows, and
        ' the lowest id expected. For example, From (x) To Today covers ids 60 to 120, which is 61
        ' rows starting at 60. For time, 10:00:00 is 36000 seconds, which is 60 times 600.
        Dim cases = {({"made", "Today", "", 0, 0}), ({"made", "Today To (x)", "", 0, 0}), ({"made", "From (x) To Today", "", 61, 60}),
                     ({"made", "From the End To (x)", "", 60, 1}), ({"made", "From (x) To the End", "", 61, 60}),
                     ({"at", "From the End To (x)", "10:00:00", 60, 1}), ({"at", "From (x) To the End", "10:00:00", 61, 60}),
                     ({"active", "Checked", "", 40, 3}), ({"active", "No checked", "", 80, 1}), ({"uid", "Contains", "-", 120, 1})}
        UI.Run(Sub()
                   Dim f = MainOnGoods()
                   ' DEFAULT UUID() gives every existing row its own value, and each value
                   ' contains a hyphen.
                   Maria.Exec("ja_jobs", "ALTER TABLE ja_goods ADD uid UUID DEFAULT UUID()")
                   ' The table is reopened so that the new uid column is listed in the filter's
                   ' column combo.
                   Session.OpenTable(f, "ja_goods")
                   For Each c In cases
                       ' The active cases run only over All rows. The other cases run both over
                       ' All and under Only 50.
                       For Each top In If(c(0) = "active", {False}, {False, True})
                           Dim rows = Filter(f, c(0), c(1), c(2), top)
                           ' Under Only 50 the count is capped. For example, From (x) To Today
                           ' expects 50 rows, not 61.
                           Dim count = If(top, Math.Min(c(3), 50), c(3))
                           Assert.True(count = rows.Rows.Count, c(0) & " " & c(1) & " top=" & top & ": " & rows.Rows.Count)
                           ' The lowest id must match the All case even when the result is capped.
                           ' An empty result is skipped, because MIN over no rows gives DBNull.
                           If count > 0 Then Assert.Equal(c(4), rows.Compute("MIN(id)", ""))
                       Next
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub Status_strip_views_and_aggregates_show_their_rows_and_values()
        UI.Run(Sub()
                   Dim f = MainOnGoods()
                   ' Each pair holds a column-view combo and the rows it must bind. The first
                   ' combo yields a page of 50 rows and the second yields all 120.
                   For Each view In {Tuple.Create(f.ToolStripComboBox5, 50), Tuple.Create(f.ToolStripComboBox8, 120)}
                       ' Picking a column raises SelectedIndexChanged, as Mono does for a user's pick (never Click).
                       view.Item1.SelectedItem = "name"
                       ' Picking name must leave only that one column bound.
                       Assert.Equal(view.Item2, Shown(f).Rows.Count)
                       Assert.Equal({"name"}, Shown(f).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
                   Next
                   ' The three All items must bind 50, 100 and all 120 rows, each with all seven
                   ' columns.
                   For Each view In {Tuple.Create(f.AllToolStripMenuItem1, 50), Tuple.Create(f.AllToolStripMenuItem2, 100), Tuple.Create(f.AllToolStripMenuItem4, 120)}
                       view.Item1.PerformClick()
                       Assert.Equal(view.Item2, Shown(f).Rows.Count)
                       Assert.Equal(7, Shown(f).Columns.Count)
                   Next
                   ' A page of an All view comes from that view's rows.
                   f.NumericUpDown1.Value = 2
                   ' This page is computed from the 120 rows of the last All view, so page 2
                   ' covers rows 51 to 100.
                   Assert.Equal("51-100 of 120 rows fetched", f.lblAllCount.Text)
                   Assert.Equal(51, Grid(f).Rows(0).Cells("id").Value)
                   ' Each digit from 0 to 9 appears 12 times in qty, so the sum is 540 and the
                   ' mean is 4.5. Price runs from 1.50 to 120.50. These expected values fix which
                   ' aggregate each combo must run.
                   For Each agg In {Tuple.Create(f.ToolStripComboBox14, "qty", 4.5D), Tuple.Create(f.ToolStripComboBox12, "qty", 540D),
                                    Tuple.Create(f.ToolStripComboBox11, "price", 1.5D), Tuple.Create(f.ToolStripComboBox13, "price", 120.5D)}
                       ' Each aggregate must bind a single one-column row, and Single fails the
                       ' test otherwise.
                       agg.Item1.SelectedItem = agg.Item2
                       Assert.Equal(agg.Item3, CDec(Shown(f).Rows.Cast(Of DataRow).Single()(0)))
                   Next
                   ' Max and Min of a text and of a date column.
                   f.ToolStripComboBox13.SelectedItem = "name"
                   ' Text compares character by character, so item99 is the largest name, ahead of
                   ' item120.
                   Assert.Equal("item99", Shown(f).Rows(0)(0))
                   f.ToolStripComboBox11.SelectedItem = "made"
                   ' The earliest made date belongs to id 1, which is January 1 plus one day.
                   Assert.Equal(New Date(2024, 1, 2), Shown(f).Rows(0)(0))
                   UI.CallPrivate(f, "Fill_AllCombos")
                   ' Refilling the combos must leave the window's connection closed.
                   Assert.Equal(ConnectionState.Closed, ConState(f))
                   ' A quick query that fails says so and closes its connection.
                   Maria.Exec("ja_jobs", "ALTER TABLE ja_goods DROP COLUMN at")
                   ' The combos were filled before the column was dropped, so they still offer at,
                   ' and every query on it now fails.
                   For Each combo In {f.ToolStripComboBox14, f.ToolStripComboBox12, f.ToolStripComboBox13, f.ToolStripComboBox11,
                                      f.ToolStripComboBox5, f.ToolStripComboBox6, f.ToolStripComboBox7, f.ToolStripComboBox8}
                       Dim seen = UI.Messages.Count
                       combo.SelectedItem = "at"
                       ' Each failing pick must show exactly one message.
                       Assert.True(UI.Messages.Count = seen + 1 AndAlso UI.LastMessage().Contains("cannot be"), combo.Name)
                       Assert.Equal(ConnectionState.Closed, ConState(f))
                   Next
                   Maria.Exec("ja_jobs", "DROP TABLE ja_goods")
                   ' Top 250 on the dropped table must fail with its own message and leave the
                   ' connection closed.
                   f.Top250ToolStripMenuItem.PerformClick()
                   Assert.StartsWith("Top 250 info|", UI.LastMessage())
                   Assert.Equal(ConnectionState.Closed, ConState(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub Remove_duplicates_lists_distinct_rows_or_distinct_values_of_one_column()
        UI.Run(Sub()
                   Dim f = MainOnGoods()
                   Session.OpenTable(f, "ja_dups")
                   ' For All, whole duplicate rows collapse, so (1,'x') twice, (2,'y') and (2,'z')
                   ' leave 3 rows.
                   f.rbForAll.Checked = True
                   UI.CallPrivate(f, "btnExecuteDuplicates_Click", f.btnExecuteDuplicates, EventArgs.Empty)
                   Assert.Equal(3, Shown(f).Rows.Count)
                   Assert.Equal("1-3 of 3 rows fetched", f.lblAllCount.Text)
                   f.rbForColumn.Checked = True
                   ' By column a, only the values 1 and 2 remain.
                   f.cboRemoveDuplicates.SelectedItem = "a"
                   UI.CallPrivate(f, "btnExecuteDuplicates_Click", f.btnExecuteDuplicates, EventArgs.Empty)
                   Assert.Equal({1, 2}, Shown(f).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("a"))).OrderBy(Function(a) a).ToArray())
                   ' ja_dups still has its four rows, so the action only lists distinct rows and
                   ' does not delete any.
                   Assert.Equal(4, CInt(Maria.Rows("ja_jobs", "SELECT COUNT(*) FROM ja_dups").Rows(0)(0)))
               End Sub)
    End Sub
End Class
