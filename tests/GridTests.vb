Imports System.Reflection

' The main window's grid as a user drives it with the mouse (issue 15): moving over and clicking
' cells, the cell-content box, Add one row, deleting selected rows, reopening and reloading, import.
Public Class GridTests
    Private Const Db As String = "g15_grid"

    ' On the UI thread: the main window with table t (ids 1-5, names one-five) open.
    Private Shared Function Opened() As frmSelectionPanel
        Maria.FreshDb(Db, "CREATE TABLE t (id INT PRIMARY KEY, name VARCHAR(30))",
                      "INSERT INTO t VALUES (1,'one'),(2,'two'),(3,'three'),(4,'four'),(5,'five')")
        Dim f = Session.MainWindow(Db)
        Session.OpenTable(f, "t")
        Return f
    End Function

    Private Shared Function Grid(f As frmSelectionPanel) As DataGridView
        Return CType(f.TabControl2.SelectedTab.Controls(0), DataGridView)
    End Function

    ' The grid's own mouse handler at the middle of a cell (column -1: the row header).
    Private Shared Sub Mouse(g As DataGridView, handler As String, col As Integer, row As Integer, Optional clicks As Integer = 0)
        Dim r = g.GetCellDisplayRectangle(col, row, False)
        Dim e As New MouseEventArgs(If(clicks = 0, MouseButtons.None, MouseButtons.Left), clicks, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        GetType(DataGridView).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {e})
    End Sub

    ' Moves the mouse onto the cell and clicks it.
    Private Shared Sub Click(g As DataGridView, col As Integer, row As Integer)
        Mouse(g, "OnMouseMove", col, row)
        Mouse(g, "OnMouseDown", col, row, 1)
        Mouse(g, "OnMouseUp", col, row, 1)
        Mouse(g, "OnMouseClick", col, row, 1)
        UI.Pump(50)
    End Sub

    ' Presses a key in the grid as its keyboard handling gets it.
    Private Shared Sub Key(g As DataGridView, k As Keys)
        GetType(DataGridView).GetMethod("ProcessDialogKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {k})
        UI.Pump(50)
    End Sub

    ' Clicks the cell and types the text.
    Private Shared Sub TypeIn(g As DataGridView, col As Integer, row As Integer, text As String)
        Click(g, col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
    End Sub

    Private Shared Function Table() As String
        Return String.Join("|", Maria.Rows(Db, "SELECT id, name FROM t ORDER BY id").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ";" & r(1)))
    End Function

    Private Const Five As String = "1;one|2;two|3;three|4;four|5;five"

    Private Shared Sub Save(f As frmSelectionPanel)
        f.btnSave.PerformClick()
        UI.Pump(100)
    End Sub

    <Fact>
    Public Sub Moving_over_and_clicking_cells_changes_nothing_and_the_box_edits_the_current_cell()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   For Each c In {(1, 1), (0, 2), (1, 2), (1, 3)}
                       Click(g, c.Item1, c.Item2)
                   Next
                   Save(f)
                   Assert.Equal("Save info|No changes found!", UI.LastMessage())
                   ' The box takes the current cell when the mouse enters the next cell.
                   Mouse(g, "OnMouseMove", 0, 0)
                   Assert.Equal("four", f.txtCellContent.Text)
                   f.txtCellContent.Text = "FOUR"
                   Click(g, 0, 0)
                   Click(g, 1, 4)
                   Save(f)
                   Assert.Equal("1;one|2;two|3;three|4;FOUR|5;five", Table())
               End Sub)
    End Sub

    <Fact>
    Public Sub Add_one_row_shows_an_empty_row_that_is_saved_when_filled()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   f.RemoveRowsToolStripMenuItem.PerformClick()
                   Assert.Equal(New Point(0, 5), g.CurrentCellAddress)
                   TypeIn(g, 0, 5, "6")
                   Key(g, Keys.Tab)
                   TypeIn(g, 1, 5, "six")
                   Click(g, 1, 0)
                   Assert.Equal("one|two|three|four|five|six|", String.Join("|", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).FormattedValue)))
                   Save(f)
                   Assert.Equal(Five & "|6;six", Table())
               End Sub)
    End Sub

    ' A row header clicked selects that row; another row joins the selection as a Ctrl+click adds it.
    <Fact>
    Public Sub Deleting_selected_rows_deletes_exactly_those_rows()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   Click(g, 1, 3)
                   Click(g, -1, 1)
                   f.DeleteOnlySelectedRowToolStripMenuItem.PerformClick()
                   Click(g, 1, 2)
                   Click(g, -1, 0)
                   g.Rows(2).Selected = True
                   f.RemoveAllSelectedRowsToolStripMenuItem.PerformClick()
                   Click(g, -1, 0)
                   f.DeleteAllSelectedRowsToolStripMenuItem.PerformClick()
                   Save(f)
                   Assert.Equal("5;five", Table())
               End Sub)
    End Sub

    Private Shared Function Shown(g As DataGridView) As String
        Return String.Join("|", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).FormattedValue & ";" & r.Cells(1).FormattedValue))
    End Function

    ' Reloading shows the table's rows once; after a click into the new-row line, opening the
    ' table again or reloading shows all its 5 rows.
    <Fact>
    Public Sub Opening_and_reloading_show_every_row_once()
        UI.Run(Sub()
                   Dim f = Opened()
                   f.btnReload.PerformClick()
                   Assert.Equal(Five & "|;", Shown(Grid(f)))
                   Click(Grid(f), 1, 5)
                   Session.OpenTable(f, "t")
                   Assert.Equal("1-5 of 5 rows fetched", f.lblAllCount.Text)
                   Assert.Equal(Five & "|;", Shown(Grid(f)))
                   Click(Grid(f), 1, 5)
                   f.btnReload.PerformClick()
                   Assert.Equal(Five & "|;", Shown(Grid(f)))
                   Save(f)
                   Assert.Equal("Save info|No changes found!", UI.LastMessage())
               End Sub)
    End Sub

    ' Import CSV (with a header) and Import Text (without), answered in their file dialogs, then Save.
    <Fact>
    Public Sub Imported_rows_are_saved_into_the_current_table()
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "g15_import.csv")
        Dim txt = IO.Path.Combine(IO.Path.GetTempPath(), "g15_import.txt")
        IO.File.WriteAllText(csv, "id,name" & vbLf & "6,six" & vbLf & "7,seven")
        IO.File.WriteAllText(txt, "8,eight")
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim ribbon = CType(f.TabData.Parent, TabControl)
                   Dim main = ribbon.SelectedTab
                   ribbon.SelectedTab = f.TabData
                   For Each c In {(True, f.btnImportCSV, csv), (False, f.btnImportText, txt)}
                       f.cbHeaderImport.Checked = c.Item1
                       f.cbWithoutHeaderImport.Checked = Not c.Item1
                       f.cbCommaImport.Checked = True
                       UI.OnModal = Sub(m) UI.AnswerFileDialog(m, c.Item3)
                       c.Item2.PerformClick()
                       UI.OnModal = Nothing
                   Next
                   ribbon.SelectedTab = main
                   Save(f)
                   Assert.Equal(Five & "|6;six|7;seven|8;eight", Table())
               End Sub)
    End Sub
End Class
