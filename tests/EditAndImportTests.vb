Imports System.IO

' The main window: editing and saving, copy/paste/search/replace,
' text export and import, sign-out and change of server or database, row templates and colours.
Public Class EditAndImportTests
    ''' <summary>
    ''' Every test in this class rebuilds this database through MakeDb, so no test depends on
    ''' another's edits or on the order they run in.
    ''' </summary>
    Private Const Db As String = "jb_jobs"

    Private Shared Sub MakeDb()
        ' items has a primary key and nokey has none; the save test relies on that difference, and
        ' the three items rows (ids 1-3) are what Names reads back in id order.
        Maria.FreshDb(Db, "CREATE TABLE items (id INT PRIMARY KEY, name VARCHAR(30), qty INT, price DECIMAL(8,2), born DATE, at_time TIME, active BIT)",
                      "INSERT INTO items VALUES (1,'apple',10,1.50,'2024-01-05','08:30:00',1),(2,'banana',20,0.25,'2024-02-10','12:00:00',0),(3,'cherry',30,3.75,'2024-03-15','18:45:00',1)",
                      "CREATE TABLE nokey (name VARCHAR(30))", "INSERT INTO nokey VALUES ('x')")
    End Sub

    ' On the UI thread: the main window on jb_jobs with the table open.
    Private Shared Function Opened(Optional table As String = "items") As frmSelectionPanel
        Dim f = Session.MainWindow(Db)
        Session.OpenTable(f, table)
        Return f
    End Function

    ' Types into a cell as a user does and leaves the row, which commits it.
    Private Shared Sub TypeIn(g As DataGridView, col As Integer, row As Integer, text As String)
        ' BeginEdit works on the current cell, so the cell is made current first; otherwise
        ' EditingControl would be Nothing.
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.EndEdit()
        ' EndEdit on the grid only commits the cell, while the BindingSource's EndEdit also ends
        ' the row edit, so the row change is in the table Save reads.
        CType(g.DataSource, BindingSource).EndEdit()
    End Sub

    Private Shared Function Names() As String()
        Return Maria.Rows(Db, "SELECT name FROM items ORDER BY id").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Fact>
    Public Sub Edits_are_saved_undone_reloaded_and_rows_added_and_deleted()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   ' Column 1 is name and row 0 is apple, so this single change gives "Updated
                   ' records: 1".
                   TypeIn(g, 1, 0, "apricot")
                   UI.CallPrivate(f, "btnSave_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"apricot", "banana", "cherry"}, Names())
                   Assert.Contains("Updated records: 1", UI.LastMessage())

                   ' qty of banana becomes 99 and is not saved, so the rollback has to bring back
                   ' 20.
                   TypeIn(g, 2, 1, "99")
                   UI.CallPrivate(f, "btnRollBack_Click", Nothing, EventArgs.Empty)
                   Assert.Equal(20, CInt(g(2, 1).Value))

                   ' The empty row is row index 3; the tuples give a column index and its text,
                   ' and column 6 (active) is left empty.
                   f.AddOneRowToolStripMenuItem.PerformClick()
                   For Each c In {(0, "4"), (1, "date"), (2, "40"), (3, "2.5"), (4, "2024-04-20"), (5, "07:15:00")}
                       TypeIn(g, c.Item1, 3, c.Item2)
                   Next
                   g.CurrentCell = g(0, 1)
                   ' Row 1 is banana, so after the save the names read back are apricot, cherry,
                   ' date.
                   f.DeleteOnlySelectedRowToolStripMenuItem.PerformClick()
                   UI.CallPrivate(f, "btnSave_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({"apricot", "cherry", "date"}, Names())
                   ' at_time is cast to text so it compares as "07:15:00".
                   Dim added = Maria.Rows(Db, "SELECT qty, price, born, CAST(at_time AS CHAR) FROM items WHERE id = 4").Rows(0)
                   ' The invariant culture keeps the decimal point, so DECIMAL(8,2) reads "2.50"
                   ' whatever the machine's culture.
                   Assert.Equal({"40", "2.50", "2024-04-20", "07:15:00"}, {added(0).ToString, CDec(added(1)).ToString("0.00", Globalization.CultureInfo.InvariantCulture), CDate(added(2)).ToString("yyyy-MM-dd"), CStr(added(3))})

                   ' The row is changed on the server behind the grid, so only a reload can show
                   ' "elder".
                   Maria.Exec(Db, "UPDATE items SET name = 'elder' WHERE id = 3")
                   UI.CallPrivate(f, "btnReload_Click", Nothing, EventArgs.Empty)
                   ' The pending new row in the BindingSource is skipped, leaving just the three
                   ' loaded rows.
                   Assert.Equal({"apricot", "elder", "date"}, CType(g.DataSource, BindingSource).Cast(Of DataRowView).Where(Function(r) Not r.IsNew).Select(Function(r) r("name").ToString).ToArray())
               End Sub)
    End Sub

    ' Runs the main window's handler with its file dialog answered with the path.
    Private Shared Sub WithFile(f As frmSelectionPanel, handler As String, path As String)
        ' Every modal form the handler opens is answered with this path.
        UI.OnModal = Sub(m) UI.AnswerFileDialog(m, path)
        Try
            UI.CallPrivate(f, handler, Nothing, EventArgs.Empty)
        Finally
            ' Cleared in Finally, so even when the handler throws a later dialog is not answered
            ' with a stale path.
            UI.OnModal = Nothing
        End Try
    End Sub

    Private Shared Function Shown(g As DataGridView) As String
        ' Cells are joined with ";" and rows with "|", leaving out the grid's new-row line; two
        ' imported rows give "7;seven|8;eight".
        Return String.Join("|", g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(";", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
    End Function

    <Fact>
    Public Sub The_grid_is_exported_to_text_and_a_csv_file_imported()
        MakeDb()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "jb_export.txt")
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "jb_import.csv")
        ' Old outputs are deleted so the lines read below can only come from this run.
        File.Delete(path)
        File.Delete(path & "2.txt")
        ' Line breaks are LF only.
        File.WriteAllText(csv, "code,label" & vbLf & "7,seven" & vbLf & "8,eight")
        UI.Run(Sub()
                   Dim f = Opened()
                   f.cbHeaderCol.Checked = True
                   WithFile(f, "btnExportTxt_Click", path)
                   Dim lines = File.ReadAllLines(path)
                   ' Header names are joined with ", "; four lines means the header plus the three
                   ' rows.
                   Assert.Equal("id, name, qty, price, born, at_time, active", lines(0))
                   Assert.Equal(4, lines.Length)
                   Assert.StartsWith("2, banana, 20, 0.25, ", lines(2))
                   f.cbWithoutHeader.Checked = True
                   WithFile(f, "btnExportTxt_Click", path & "2.txt")
                   ' The second export must equal the first without its header line.
                   Assert.Equal(lines.Skip(1).ToArray(), File.ReadAllLines(path & "2.txt"))

                   f.cbHeaderImport.Checked = True
                   f.cbCommaImport.Checked = True
                   WithFile(f, "btnImportCSV_Click", csv)
                   ' With the header box checked, the file's first line names the grid's columns.
                   Assert.Equal({"code", "label"}, Grid(f).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToArray())
                   Assert.Equal("7;seven|8;eight", Shown(Grid(f)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Import_splits_on_the_chosen_delimiter_and_names_columns_without_a_header()
        Dim txt = IO.Path.Combine(IO.Path.GetTempPath(), "jb_import.txt")
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "jb_point.csv")
        ' The text file holds commas and a point, so the chosen delimiter decides where each line
        ' splits.
        File.WriteAllText(txt, "7,se.ven" & vbLf & "8,eight")
        ' The header line "a.b" splits on the point into the columns a and b.
        File.WriteAllText(csv, "a.b" & vbLf & "1,5.2")
        MakeDb()
        ' Import also adds the rows to the open table, here one of two text columns.
        Maria.Exec(Db, "CREATE TABLE pair (a VARCHAR(30), b VARCHAR(30))")
        UI.Run(Sub()
                   Dim f = Opened("pair")
                   ' Each tuple holds: header?, comma?, handler, file, expected headers, expected
                   ' rows. Splitting "7,se.ven" on a point gives "7,se" and "ven"; "8,eight" has
                   ' no point, so its second cell is empty, hence "8,eight;". Under the CSV
                   ' import, "1,5.2" gives "1,5" and "2".
                   For Each c In {(False, True, "btnImportText_Click", txt, "Column0|Column1", "7;se.ven|8;eight"),
                                  (False, False, "btnImportText_Click", txt, "Column0|Column1", "7,se;ven|8,eight;"),
                                  (True, False, "btnImportCSV_Click", csv, "a|b", "1,5;2")}
                       ' Both boxes of each pair are set, opposite to each other, so only one
                       ' option of a pair is on.
                       f.cbHeaderImport.Checked = c.Item1
                       f.cbWithoutHeaderImport.Checked = Not c.Item1
                       f.cbCommaImport.Checked = c.Item2
                       f.cbPointImport.Checked = Not c.Item2
                       WithFile(f, c.Item3, c.Item4)
                       Assert.Equal(c.Item5, String.Join("|", Grid(f).Columns.Cast(Of DataGridViewColumn).Select(Function(col) col.HeaderText)))
                       Assert.Equal(c.Item6, Shown(Grid(f)))
                   Next
                   ' Unchecking leaves both boxes of a pair clear: neither job runs.
                   f.cbPointImport.Checked = False
                   UI.CallPrivate(f, "btnImportCSV_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Import info|Select at least two options", UI.LastMessage())
                   ' With both header boxes clear, the export refuses to run.
                   f.cbHeaderCol.Checked = False
                   f.cbWithoutHeader.Checked = False
                   UI.CallPrivate(f, "btnExportTxt_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Export info|Select at least one option to export the current table", UI.LastMessage())
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_reports_no_changes_and_a_table_without_a_key()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Opened()
                   ' Nothing was edited yet, so Save finds no changes.
                   UI.CallPrivate(f, "btnSave_Click", Nothing, EventArgs.Empty)
                   Assert.Equal("Save info|No changes found!", UI.LastMessage())
                   Session.OpenTable(f, "nokey")
                   TypeIn(Grid(f), 0, 0, "y")
                   UI.CallPrivate(f, "btnSave_Click", Nothing, EventArgs.Empty)
                   Assert.StartsWith("Save info|The table name [nokey] could not be updated", UI.LastMessage())
                   ' The server still holds x, so the failed save wrote nothing.
                   Assert.Equal("x", Maria.Rows(Db, "SELECT name FROM nokey").Rows(0)(0))
               End Sub)
    End Sub

    ' On the UI thread: signs in again on the login window the main window opened, picks db and
    ' returns the new main window.
    Private Shared Function SignInAgain(old As frmSelectionPanel, database As String) As frmSelectionPanel
        ' The old main window is hidden, not closed.
        Assert.False(old.Visible)
        ' The path is relative, so it resolves against the current directory; the connection file
        ' must be empty at this point.
        Assert.Equal(0L, New FileInfo("My settings/Cfg/NORVEDEX_Cnn.ini").Length)
        ' Earlier login windows may still be open, so the last visible one in OpenForms is used.
        Dim login = Application.OpenForms.OfType(Of frmlogin1).Last(Function(l) l.Visible)
        login.cboServer.Text = "localhost"
        login.CheckBox2.Checked = True
        login.txtuser.Text = Maria.User
        login.txtpass.Text = Maria.Password
        login.btnValidate.PerformClick()
        ' The pause lets the database list fill before a database is picked from it.
        UI.Pump(300)
        login.cboData.SelectedItem = database
        ' Picking the database opens the new main window; the test waits until one is visible,
        ' then gives it time to load.
        UI.WaitFor(Function() Application.OpenForms.OfType(Of frmSelectionPanel).Any(Function(p) p.Visible))
        Dim main = Application.OpenForms.OfType(Of frmSelectionPanel).First(Function(p) p.Visible)
        UI.Pump(500)
        Assert.Equal(database, main.txtdbshow.Text)
        main.ToolStripButton5.PerformClick()
        ' After the refresh, the tree's first child under the root names the chosen database.
        Assert.Equal(database, main.TreeView1.Nodes(0).Nodes(0).Text)
        Return main
    End Function

    <Fact>
    Public Sub Sign_out_and_change_of_server_or_database_open_a_new_main_window()
        MakeDb()
        Maria.FreshDb("jb_other", "CREATE TABLE t (id INT PRIMARY KEY)")
        UI.Run(Sub()
                   ' Any question the program asks on the way is answered Yes.
                   UI.Reply = DialogResult.Yes
                   Dim f = Session.MainWindow(Db)
                   UI.CallPrivate(f, "LinkLabel1_LinkClicked", f.LinkLabel1, Nothing)
                   f = SignInAgain(f, "jb_other")
                   ' Changing server and changing database each lead back to a login. The
                   ' databases alternate, so each new window proves the switch took effect.
                   f.ServerToolStripMenuItem.PerformClick()
                   f = SignInAgain(f, Db)
                   f.DatabaseToolStripMenuItem.PerformClick()
                   f = SignInAgain(f, "jb_other")
               End Sub)
    End Sub

    <Fact>
    Public Sub Copy_paste_search_replace_and_clear_filters()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   ' Cell (1,0) is apple.
                   g.CurrentCell = g(1, 0)
                   ' The Ctrl+C goes straight to the form's KeyDown handler.
                   UI.CallPrivate(f, "frmSelectionPanel_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.C))
                   Assert.Equal("apple", Clipboard.GetText())
                   g.CurrentCell = g(1, 1)
                   ' The cell menu's handler, as its ItemClicked calls it (Mono's PerformClick does not raise ItemClicked).
                   UI.CallPrivate(f, "contextmenu_click", f.ContenuData, New ToolStripItemClickedEventArgs(f.cmsPaste))
                   Assert.Equal("apple", g(1, 1).Value)

                   ' "ERR" matches only "cherry", so the search ignores case and marks just row 2
                   ' orange; the other rows keep Color.Empty.
                   f.txtBuscar.Text = "ERR"
                   UI.CallPrivate(f, "btnSearch_Click", Nothing, EventArgs.Empty)
                   Assert.Equal({Color.Empty, Color.Empty, Color.Orange}, g.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) r.Cells(1).Style.BackColor).ToArray())
                   UI.CallPrivate(f, "btnRefreshtable_Click", Nothing, EventArgs.Empty)
                   ' Refresh resets the mark to White, not back to Empty.
                   Assert.Equal(Color.White, g(1, 2).Style.BackColor)

                   f.txtFindMenu.Text = "cherry"
                   f.txtReplaceMenu.Text = "plum"
                   f.AccpetToolStripMenuItem.PerformClick()
                   ' Row 1 still shows the pasted apple; only cherry matched the find text.
                   Assert.Equal({"apple", "apple", "plum"}, g.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())

                   g.Sort(g.Columns("qty"), ComponentModel.ListSortDirection.Descending)
                   ' The rows come back in their loaded order 10, 20, 30 after the descending
                   ' sort, so clearing filters clears the sort too.
                   f.ClearAllFilterToolStripMenuItem.PerformClick()
                   Assert.Equal({10, 20, 30}, g.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) CInt(r.Cells(2).Value)).ToArray())
                   ' Lines copied from a spreadsheet end in CR LF: in the table opened again, the menu's
                   ' Paste puts one a row, and Ctrl+V at the last row adds the rows the lines need.
                   Session.OpenTable(f, "items")
                   ' The grid is fetched again after the table is reopened.
                   g = Grid(f)
                   ' The trailing CR LF ends the last line and adds no third, empty line.
                   Clipboard.SetText("kiwi" & vbCrLf & "lime" & vbCrLf)
                   g.CurrentCell = g(1, 0)
                   UI.CallPrivate(f, "contextmenu_click", f.ContenuData, New ToolStripItemClickedEventArgs(f.cmsPaste))
                   ' Pasting at row 0 fills rows 0 and 1 and leaves cherry.
                   Assert.Equal({"kiwi", "lime", "cherry"}, g.Rows.Cast(Of DataGridViewRow).Take(3).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
                   g.CurrentCell = g(1, 2)
                   UI.CallPrivate(f, "frmSelectionPanel_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.V))
                   ' At row 2, the last data row, kiwi replaces cherry and lime needs a fourth
                   ' row, so the BindingSource ends with four names.
                   Assert.Equal({"kiwi", "lime", "kiwi", "lime"}, CType(g.DataSource, BindingSource).Cast(Of DataRowView).Select(Function(r) r("name").ToString).ToArray())
               End Sub)
    End Sub

    ' Answers the program's colour or font dialog with its OK button, first picking the given
    ' entries (a font style, a size) in its lists as a user does.
    Friend Shared Sub PressOk(m As Form, ParamArray picks() As String)
        Dim all = New List(Of Control) From {m}
        ' A breadth-first walk: each visited control appends its children to the list it is
        ' walking, and the loop ends when the index catches up with the count, so every nested
        ' control is reached.
        For i = 0 To Integer.MaxValue
            If i >= all.Count Then Exit For
            all.AddRange(all(i).Controls.Cast(Of Control))
        Next
        For Each pick In picks
            ' Takes the first list holding the exact text; First throws when none does.
            Dim list = all.OfType(Of ListBox).First(Function(l) l.FindStringExact(pick) >= 0)
            list.SelectedIndex = list.FindStringExact(pick)
        Next
        ' The "&" of a mnemonic is dropped, so "&OK" matches too.
        all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
    End Sub

    <Fact>
    Public Sub Row_templates_and_cell_and_row_colours_and_fonts()
        MakeDb()
        UI.Run(Sub()
                   Dim f = Opened()
                   Dim g = Grid(f)
                   ' The template items are read once here and then checked after each click.
                   Dim templates = f.SkinToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).ToList()
                   ' The window's colour menu is its own: a template leaves it be, and a chosen colour does not stop a template.
                   f.PinkToolStripMenuItem.PerformClick()
                   For Each item In {f.BlackWhiteToolStripMenuItem, f.SkyBlueWhiteToolStripMenuItem, f.DefaultToolStripMenuItem1}
                       item.PerformClick()
                       ' Exactly one template, the one just clicked, is checked.
                       Assert.Equal({item.Text}, templates.Where(Function(m) m.Checked).Select(Function(m) m.Text).ToArray())
                   Next
                   Assert.True(f.PinkToolStripMenuItem.Checked)
                   f.BlackWhiteToolStripMenuItem.PerformClick()
                   Assert.Equal({Color.Black, Color.White}, {g.RowsDefaultCellStyle.BackColor, g.AlternatingRowsDefaultCellStyle.BackColor})

                   ' With no picks, PressOk just accepts whatever colour or font was preset on the
                   ' dialog below.
                   UI.OnModal = AddressOf PressOk
                   g.CurrentCell = g(1, 0)
                   ' The preset colour is what OK hands back, so cell (1,0) turns red.
                   f.ColorDialog1.Color = Color.Red
                   f.BackcolorCellToolStripMenuItem.PerformClick()
                   UI.Pump() ' lets the kit see the reused dialog close
                   f.ColorDialog1.Color = Color.Blue
                   f.WordColorCellToolStripMenuItem.PerformClick()
                   f.FontDialog1.Font = New Font("Courier New", 12)
                   f.ToolStripMenuItem5.PerformClick()
                   ' Font row twice on another row, a style and size picked in the dialog each time;
                   ' the grid still paints every cell's font.
                   g.CurrentCell = g(0, 1)
                   ' The row is selected as well as made current.
                   g.Rows(1).Selected = True
                   For Each pick In {({"Bold", "11"}), ({"Italic", "14"})}
                       UI.Pump()
                       ' VB gives each For Each pass its own pick, so each handler answers with
                       ' its own style and size.
                       UI.OnModal = Sub(m) PressOk(m, pick)
                       f.ToolStripMenuItem6.PerformClick()
                   Next
                   UI.OnModal = Nothing
                   ' Drawing to a bitmap makes the grid paint with the fonts it was given.
                   g.DrawToBitmap(New Bitmap(g.Width, g.Height), g.ClientRectangle)
                   Assert.Equal(Color.Red.ToArgb, g(1, 0).Style.BackColor.ToArgb)
                   Assert.Equal(Color.Blue.ToArgb, g(1, 0).Style.ForeColor.ToArgb)
                   Assert.Equal(12, CInt(g(1, 0).Style.Font.Size))
                   ' The second pick replaces the first: Italic 14, not Bold 11.
                   Assert.Equal({FontStyle.Italic, 14}, {g(2, 1).Style.Font.Style, CInt(g(2, 1).Style.Font.Size)})
               End Sub)
    End Sub
End Class
