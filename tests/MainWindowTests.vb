' The main window: the tree search box, the Top-100 column view of StatusStrip1, the side panel, the
' find box and the colour menu.
Public Class MainWindowTests
    Private Shared Sub MakeDb()
        ' numbers gets 150 rows, (1,'n1') through (150,'n150'), so a top-100 view has more rows
        ' than it keeps.
        Dim values = String.Join(",", Enumerable.Range(1, 150).Select(Function(i) "(" & i & ",'n" & i & "')"))
        ' alpha and alpine share the prefix alp and numbers does not, so a search for alp must
        ' mark exactly two of the tables.
        Maria.FreshDb("p3_main", "CREATE TABLE alpha (id INT)", "CREATE TABLE alpine (id INT)",
                      "CREATE TABLE numbers (id INT, label VARCHAR(20))", "INSERT INTO numbers VALUES " & values)
    End Sub

    Private Shared Function Item(items As ToolStripItemCollection, text As String) As ToolStripItem
        ' Single fails the test if no item, or more than one, carries the text.
        Return items.Cast(Of ToolStripItem).Single(Function(i) i.Text = text)
    End Function

    <Fact>
    Public Sub Typing_in_the_tree_search_box_marks_the_matching_tables()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Session.MainWindow("p3_main")
                   ' The tree's refresh button: loading it at start needs "My settings\db16.ico", which Mono does not find.
                   f.ToolStripButton5.PerformClick()
                   ' The search box must belong to this window.
                   Assert.Same(f, f.txtTest.FindForm())
                   Dim tables = f.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).ToList()
                   Assert.Equal(3, tables.Count)
                   f.txtTest.Text = "alp"
                   ' Matches are marked orange, and tables that do not match keep their colour.
                   Assert.Equal({"alpha", "alpine"}, tables.Where(Function(n) n.BackColor = Color.Orange).Select(Function(n) n.Text).OrderBy(Function(s) s).ToArray())
                   Assert.True(f.btnEsc.Visible)
                   f.btnEsc.PerformClick()
                   ' Esc must set every table back to WhiteSmoke and empty the box.
                   Assert.True(tables.All(Function(n) n.BackColor = Color.WhiteSmoke))
                   Assert.Equal("", f.txtTest.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Top_100_of_a_column_loads_100_rows_of_it()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Session.MainWindow("p3_main")
                   Session.OpenTable(f, "numbers")
                   Dim top100 = CType(Item(f.ToolStripDropDownButton1.DropDownItems, "Top 100"), ToolStripMenuItem)
                   Dim columns = CType(Item(top100.DropDownItems, "Columns"), ToolStripMenuItem)
                   ' The column combo is the first entry under Top 100, then Columns.
                   Dim combo = CType(columns.DropDownItems(0), ToolStripComboBox)
                   combo.SelectedItem = "label"
                   Dim grid = CType(f.TabControl2.SelectedTab.Controls(0), DataGridView)
                   ' Only 100 of the 150 rows must be bound.
                   Assert.Equal(100, CType(grid.DataSource, BindingSource).Count)
                   Assert.Equal("label", grid.Columns.Cast(Of DataGridViewColumn).Single().Name)
               End Sub)
    End Sub

    ' The side-panel buttons over a web page tab (F1), and the grid menu's find box over an
    ' empty table, which has no current cell.
    <Fact>
    Public Sub Side_panel_buttons_work_over_a_web_page_and_the_find_box_over_an_empty_table()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Session.MainWindow("p3_main")
                   ' F1 goes through the form's KeyDown handler and must select a tab that holds a
                   ' WebBrowser.
                   UI.CallPrivate(f, "frmSelectionPanel_KeyDown", f, New KeyEventArgs(Keys.F1))
                   Assert.IsType(Of WebBrowser)(f.TabControl2.SelectedTab.Controls(0))
                   ' The two side-panel buttons hide and then show the tree, even while the web
                   ' tab is in front.
                   f.ToolStripButton1.PerformClick()
                   Assert.False(f.TreeView1.Visible)
                   f.ToolStripButton2.PerformClick()
                   Assert.True(f.TreeView1.Visible)
                   f.TabControl2.SelectedIndex = 0
                   Session.OpenTable(f, "alpha")
                   ' alpha has no rows, so its grid has no current cell.
                   Assert.Null(CType(f.TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell)
                   ' Clicking the find box with no current cell must not throw, and the box must
                   ' stay empty.
                   f.txtFindMenu.PerformClick()
                   Assert.Equal("", f.txtFindMenu.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Each_colour_item_recolours_the_window_and_is_the_only_one_checked()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Session.MainWindow("p3_main")
                   ' The colours follow the order of the menu items once Default has moved to the
                   ' end, so White belongs to Default.
                   Dim colours = {Color.LightGray, Color.LightGreen, Color.LightYellow, Color.FloralWhite, Color.LightBlue,
                                  Color.SkyBlue, Color.Pink, Color.DeepPink, Color.Violet, Color.Orange, Color.White}
                   Dim items = f.AdvancedToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).ToList()
                   ' Default comes last: it starts checked, so the first click on it would uncheck it.
                   items.Add(items(0))
                   ' Default is removed from the front after being appended to the end.
                   items.RemoveAt(0)
                   For i = 0 To items.Count - 1
                       items(i).PerformClick()
                       Assert.Equal(colours(i), f.BackColor)
                       ' After each click, only the item just clicked may be checked.
                       Assert.Equal({items(i).Text}, items.Where(Function(m) m.Checked).Select(Function(m) m.Text).ToArray())
                   Next
               End Sub)
    End Sub
End Class
