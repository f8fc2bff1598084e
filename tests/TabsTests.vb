Imports System.IO
Imports System.Reflection

' Result tabs of the main window, saved searches and the custom view window.
Public Class TabsTests
    ''' <summary>
    ''' Each test rebuilds this database through MakeDb, or builds its own tables in it.
    ''' </summary>
    Private Const Db As String = "tb_tabs"

    Private Shared Sub MakeDb()
        ' qty holds 2, 7, 9, 5 and 12, so qty > 5 matches 3 rows: 7, 9 and 12.
        Maria.FreshDb(Db, "CREATE TABLE stock (id INT PRIMARY KEY, item VARCHAR(20), qty INT)", "INSERT INTO stock VALUES (1,'a',2),(2,'b',7),(3,'c',9),(4,'d',5),(5,'e',12)")
    End Sub

    ' On the UI thread: the main window with the table stock opened as a double click in the tree opens it.
    Private Shared Function MainWithStock() As frmSelectionPanel
        Dim main = Session.MainWindow(Db)
        Session.OpenTable(main, "stock")
        Return main
    End Function

    Private Shared Function DataRows(g As DataGridView) As Integer
        ' The grid's placeholder row for new entries is not a data row, so it is not counted.
        Return g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
    End Function

    Private Shared Function OpenCustomView(open As ToolStripItem) As frmCustomView
        open.PerformClick()
        ' Last takes the newest custom view window when an earlier one is still open.
        Dim cv = Application.OpenForms.OfType(Of frmCustomView).Last()
        ' The tests pick from the column combo next, so this waits until it has items. WaitFor
        ' fails after 15 seconds.
        UI.WaitFor(Function() cv.ComboBox1.Items.Count > 0)
        Return cv
    End Function

    <Fact>
    Public Sub New_tab_adds_a_working_grid_and_close_tab_removes_it()
        MakeDb()
        UI.Run(Sub()
                   Dim main = MainWithStock()
                   main.tsmAdd.PerformClick()
                   ' The new tab must hold a grid.
                   Dim grid = Assert.IsType(Of DataGridView)(main.TabControl2.SelectedTab.Controls(0))
                   Assert.Equal("Table 2", main.TabControl2.SelectedTab.Text)
                   ' The new grid must also be stored in the private field addgv.
                   Assert.Same(grid, GetType(frmSelectionPanel).GetField("addgv", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main))
                   ' The tree's selected node is still stock from OpenTable, so the double-click
                   ' handler loads stock into the new grid.
                   UI.CallPrivate(main, "two_clicks")
                   Assert.Equal(5, DataRows(grid))
                   main.tsmAdd.PerformClick()
                   ' Closing the other tabs must leave only the tab just added, Table 3.
                   main.CloseOthersTabsToolStripMenuItem.PerformClick()
                   Assert.Equal({"Table 3"}, main.TabControl2.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
                   main.tsmAdd.PerformClick()
                   main.tsmRemove.PerformClick()
                   ' Two tabs, two removes, and one tab remains, so the count never drops to zero.
                   main.tsmRemove.PerformClick()
                   Assert.Equal(1, main.TabControl2.TabPages.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Saved_search_opens_in_the_custom_view_window_and_reruns()
        MakeDb()
        UI.Run(Sub()
                   Dim main = MainWithStock()
                   main.ComboBox1.SelectedItem = "qty"
                   main.ComboBox2.SelectedItem = ">"
                   main.txtvalor.Text = "5"
                   main.btnSearching.PerformClick()
                   ' The search over qty > 5 must bind the 3 matching rows.
                   Assert.Equal(3, DataRows(CType(main.TabControl2.SelectedTab.Controls(0), DataGridView)))
                   ' The save command opens a modal name dialog. This handler types the name into
                   ' the dialog's first text box and presses OK.
                   UI.OnModal = Sub(f)
                                    f.Controls.OfType(Of TextBox).First().Text = "big qty"
                                    f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                End Sub
                   main.ToolStripMenuItem2.PerformClick()
                   ' The handler is cleared so that it does not answer later modal forms.
                   UI.OnModal = Nothing
                   ' The saved search must appear under its name in the custom view window.
                   Dim cv = OpenCustomView(main.ToolStripMenuItem1)
                   Assert.Equal("big qty", cv.txtcurrentname.Text)
                   cv.RadioButton1.Checked = True
                   ' Rerunning the saved search must return the same three quantities.
                   Assert.Equal({7, 9, 12}, cv.dgv1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells("qty").Value)).OrderBy(Function(q) q))
                   cv.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Open_a_Saved_Search_on_a_first_run_opens_the_custom_view_window()
        MakeDb()
        UI.Run(Sub()
                   ' A fresh settings folder: the one the program ships with, as on a clean checkout.
                   Directory.Delete("My settings", True)
                   ' The shipped settings folder is copied over the deleted one, so the window
                   ' starts from its default contents.
                   FileIO.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src/My settings"), "My settings")
                   Dim main = Session.MainWindow(Db)
                   Dim shown = UI.Messages.Count
                   main.ToolStripMenuItem1.PerformClick()
                   Assert.True(Application.OpenForms.OfType(Of frmCustomView).Single().Visible)
                   ' No message box may appear when the window opens on a first run.
                   Assert.Equal(shown, UI.Messages.Count)
                   Application.OpenForms.OfType(Of frmCustomView).Single().Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Filter_in_the_custom_view_window_fills_the_grid_and_pages()
        MakeDb()
        UI.Run(Sub()
                   Dim main = MainWithStock()
                   Dim cv = OpenCustomView(main.ToolStripMenuItem9)
                   cv.ComboBox1.SelectedItem = "qty"
                   cv.ComboBox2.SelectedItem = ">"
                   cv.txtvalor.Text = "5"
                   cv.btnAvSearch.PerformClick()
                   ' The custom view search over qty > 5 must bind the same 3 rows.
                   Assert.Equal(3, DataRows(cv.dgv1))
                   cv.BindingNavigatorMoveNextItem.PerformClick()
                   ' MoveNext changes the position from 0 to 1. The navigator shows it counted
                   ' from 1, so the text reads 2 of 3.
                   Assert.Equal(1, cv.BindingSource1.Position)
                   Assert.Equal("2 of 3", cv.BindingNavigatorPositionItem.Text & " " & cv.BindingNavigatorCountItem.Text)
                   cv.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Today_search_in_the_custom_view_finds_rows_stamped_during_the_day()
        ' Row 1 is stamped today at 10:00. Row 2 is CURDATE minus 14 hours, which is 10:00
        ' yesterday, so Today must return only id 1.
        Maria.FreshDb(Db, "CREATE TABLE visits (id INT PRIMARY KEY, at DATETIME)", "INSERT INTO visits VALUES (1, CURDATE() + INTERVAL 10 HOUR), (2, CURDATE() - INTERVAL 14 HOUR)")
        UI.Run(Sub()
                   Dim main = Session.MainWindow(Db)
                   Session.OpenTable(main, "visits")
                   Dim cv = OpenCustomView(main.ToolStripMenuItem9)
                   cv.RadioButton2.Checked = True
                   cv.ComboBox1.SelectedItem = "at"
                   cv.ComboBox2.SelectedItem = "Today"
                   cv.btnAvSearch.PerformClick()
                   Assert.Equal({1}, cv.dgv1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells("id").Value)))
                   cv.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_view_that_cannot_be_written_says_so_and_keeps_the_current_view()
        MakeDb()
        UI.Run(Sub()
                   Dim cv = OpenCustomView(MainWithStock().ToolStripMenuItem9)
                   Dim before = cv.txtcurrentname.Text
                   Directory.Move("My settings/Custom", "My settings/Custom.away")
                   ' Moving Custom away makes the save fail. The Finally block puts the folder
                   ' back even if a step throws, so later tests still find it.
                   Try
                       cv.btnOK.PerformClick()
                       cv.txtnameview.Text = "lost"
                       cv.btnSaveView.PerformClick()
                       ' The wait gives the save's failure and its message box time to run.
                       UI.Pump(1500)
                   Finally
                       Directory.Move("My settings/Custom.away", "My settings/Custom")
                   End Try
                   ' A failed save must keep the current view's name.
                   Assert.Equal(before, cv.txtcurrentname.Text)
                   Assert.StartsWith("Save View info|", UI.LastMessage())
                   cv.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub Custom_view_that_cannot_reach_the_server_says_so()
        MakeDb()
        UI.Run(Sub()
                   MainWithStock().ToolStripMenuItem9.PerformClick()
                   Dim cv = Application.OpenForms.OfType(Of frmCustomView).Last()
                   ' The server is gone before the column list is read (no server listens on port 9).
                   cv.txthidecnn.Text = "Data Source=127.0.0.1,9;User ID=sa;Password=x;Connect Timeout=3"
                   ' The wait gives the column read time to fail and show its message.
                   UI.Pump(2000)
                   Assert.StartsWith("Custom View info|", UI.LastMessage())
                   cv.Close()
               End Sub)
    End Sub
End Class
