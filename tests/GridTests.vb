Imports System.Reflection

' The main window's grid as a user drives it with the mouse and keys: moving over
' and clicking cells, the cell-content box, the new-row line, Add one row and Add N rows, deleting
' selected rows, reopening and reloading, import, row fonts and colours.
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
                   f.AddOneRowToolStripMenuItem1.PerformClick()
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

    ' A row typed into the new-row line with Tab and Enter is saved, and so is the next one after the
    ' Save; passing through the line adds nothing.
    <Fact>
    Public Sub New_row_line_takes_a_typed_row_and_passing_through_it_adds_nothing()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   TypeIn(g, 0, 5, "6")
                   Key(g, Keys.Tab)
                   TypeIn(g, 1, 5, "six")
                   Key(g, Keys.Enter)
                   Click(g, 0, g.Rows.Count - 1)
                   Click(g, 1, 0)
                   Save(f)
                   Assert.EndsWith("Updated records: 1", UI.LastMessage())
                   Assert.Equal(Five & "|6;six", Table())
                   ' After the Save the next row typed into the line is saved too.
                   TypeIn(g, 0, 6, "7")
                   Key(g, Keys.Tab)
                   TypeIn(g, 1, 6, "seven")
                   Key(g, Keys.Enter)
                   Click(g, 1, 0)
                   Save(f)
                   Assert.Equal(Five & "|6;six|7;seven", Table())
               End Sub)
    End Sub

    ' After a click into the new-row line and reopening the table, Add one row adds one row, and a
    ' pick of 2 in each Add N rows box (ribbon, grid menu) adds two rows.
    <Fact>
    Public Sub Add_one_row_and_Add_N_rows_add_just_those_rows()
        UI.Run(Sub()
                   Dim f = Opened()
                   Click(Grid(f), 1, 5)
                   Session.OpenTable(f, "t")
                   Dim g = Grid(f)
                   f.AddOneRowToolStripMenuItem.PerformClick()
                   f.ToolStripComboBox9.SelectedIndex = 1
                   f.ToolStripComboBox10.SelectedIndex = 1
                   Assert.Equal(Five & "|;|;|;|;|;|;", Shown(g))
                   For i = 5 To 9
                       TypeIn(g, 0, i, CStr(i + 1))
                   Next
                   Click(g, 1, 0)
                   Save(f)
                   Assert.Equal(Five & "|6;|7;|8;|9;|10;", Table())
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

    ' Backcolor row, Word color row and Font row, with two rows selected by their headers.
    <Fact>
    Public Sub Row_colours_and_font_go_to_every_selected_row()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   Click(g, -1, 1)
                   g.Rows(3).Selected = True
                   UI.OnModal = Sub(m) EditAndImportTests.PressOk(m)
                   f.ColorDialog1.Color = Color.Red
                   f.BackcolorRowToolStripMenuItem2.PerformClick()
                   UI.Pump()
                   f.ColorDialog1.Color = Color.Blue
                   f.WordColorRowToolStripMenuItem.PerformClick()
                   UI.Pump()
                   f.FontDialog1.Font = New Font("Courier New", 12)
                   f.ToolStripMenuItem6.PerformClick()
                   UI.OnModal = Nothing
                   For Each r In {1, 2, 3}
                       For Each c As DataGridViewCell In g.Rows(r).Cells
                           Dim picked = r <> 2
                           Assert.Equal(picked, c.Style.BackColor.ToArgb = Color.Red.ToArgb)
                           Assert.Equal(picked, c.Style.ForeColor.ToArgb = Color.Blue.ToArgb)
                           Assert.Equal(picked, c.Style.Font IsNot Nothing AndAlso CInt(c.Style.Font.Size) = 12)
                       Next
                   Next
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

    ' Import CSV (with a header) and Import Text (without, ending in a line break), answered in their
    ' file dialogs after a click into the new-row line; the grid shows each file's rows; then Save.
    <Fact>
    Public Sub Imported_rows_are_saved_into_the_current_table()
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "g15_import.csv")
        Dim txt = IO.Path.Combine(IO.Path.GetTempPath(), "g15_import.txt")
        IO.File.WriteAllText(csv, "id,name" & vbLf & "6,six" & vbLf & "7,seven")
        IO.File.WriteAllText(txt, "8,eight" & vbLf & "9,nine" & vbLf)
        UI.Run(Sub()
                   Dim f = Opened()
                   Click(Grid(f), 1, 5)
                   Click(Grid(f), 1, 0)
                   Dim ribbon = CType(f.TabData.Parent, TabControl)
                   Dim main = ribbon.SelectedTab
                   ribbon.SelectedTab = f.TabData
                   ribbon.Focus()
                   For Each c In {(True, f.btnImportCSV, csv, "6;six|7;seven|"), (False, f.btnImportText, txt, "8;eight|9;nine|")}
                       f.cbHeaderImport.Checked = c.Item1
                       f.cbWithoutHeaderImport.Checked = Not c.Item1
                       f.cbCommaImport.Checked = True
                       UI.OnModal = Sub(m) UI.AnswerFileDialog(m, c.Item3)
                       c.Item2.PerformClick()
                       UI.OnModal = Nothing
                       Assert.Equal(c.Item4 & ";", Shown(Grid(f)))
                   Next
                   Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("cannot be imported"))
                   ribbon.SelectedTab = main
                   Save(f)
                   Assert.Equal(Five & "|6;six|7;seven|8;eight|9;nine", Table())
               End Sub)
    End Sub
End Class
