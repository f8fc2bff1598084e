' Provides the right-click and menu actions for the DataGridView that is the first control of
' TabControl2's selected tab: copy, paste, clearing cells, toggling the sort, exporting to text,
' loading a table, showing cell errors and applying colour themes. MenuCell_Click attaches
' ContenuData to that grid and wires contextmenu_click, which routes each menu item to the helpers
' below. Paste reads the clipboard text through ClipBoardValues and uses GetStartCell to find
' where the block starts. Most routines look up the grid again through TabControl2.SelectedTab
' rather than keeping a reference, so they act on whichever tab is current when they run.
' dgv_DataError puts error text on cells and hooks dgv_CellEndEdit to clear it when editing ends.
Imports System.Collections.Generic
Imports System.IO

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    'Copier et coller les données d'un dgv par clique droit → menu contextuel
    Private Sub contextmenu_click(sender As Object, e As ToolStripItemClickedEventArgs)
        Try
            Dim SelectedSheetText As String = ""
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected = True Then
                Select Case e.ClickedItem.Text
                    Case "Copy"
                        CopyToClipboard()
                        ' Copy, Paste and Delete close the menu after the action. The navigation
                        ' items rely on the strip closing itself after the click.
                        ContenuData.Close()
                    Case "Paste"
                        PasteClipboardValue()
                        ContenuData.Close()
                    Case "Delete"
                        For Each cell As DataGridViewCell In CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells
                            ' Cells are set to DBNull.Value, the null value used by ADO.NET
                            ' tables, rather than to an empty string. A bound column that rejects
                            ' nulls reports through the grid's DataError event.
                            cell.Value = DBNull.Value
                        Next
                        ContenuData.Close()
                    Case "Import to ELRANEX SQL"
                        import_to_data()
                    Case "Move first row"
                        ' Clicks the binding navigator's own buttons, so the move follows that
                        ' navigator's current position.
                        BindingNavigatorMoveFirstItem.PerformClick()
                    Case "Move last row"
                        BindingNavigatorMoveLastItem.PerformClick()
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Appeler le menu contextuel lors du clique sur la cell
    Private Sub MenuCell_Click(sender As System.Object, e As System.EventArgs)
        ' Like most routines in this class, this casts the current tab's first control to
        ' DataGridView; a tab whose first control is anything else throws InvalidCastException.
        If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected = True Then
            ' The menu is attached only after a click on a selected cell, so before that a
            ' right-click on the grid shows no menu.
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).ContextMenuStrip = ContenuData
            ' Removing the handler before adding it keeps exactly one subscription. Without this,
            ' each click on a cell would add another handler, and a single menu choice would run
            ' its action several times. Removing a handler that is not attached does nothing.
            RemoveHandler ContenuData.ItemClicked, AddressOf contextmenu_click
            AddHandler ContenuData.ItemClicked, New ToolStripItemClickedEventHandler(AddressOf contextmenu_click)
        End If
    End Sub
    'Copier les données d'un dgv
    Private Sub CopyToClipboard()
        ContenuData.Close()
        ' GetClipboardContent is only called when at least one cell is selected.
        If (CType(TabControl2.SelectedTab.Controls(0), DataGridView).GetCellCount(DataGridViewElementStates.Selected) > 0) Then
            Try
                ' The grid builds the data object from its selection according to its
                ' ClipboardCopyMode. The tab-separated text it produces is the format that
                ' ClipBoardValues parses.
                Clipboard.SetDataObject(CType(TabControl2.SelectedTab.Controls(0), DataGridView).GetClipboardContent)
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' ExternalException is what the clipboard raises when it cannot be opened, for
                ' example while another process holds it. The notice goes to the grid's Text
                ' property instead of a dialog.
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Text = "The Clipboard could not be accessed. Please try again."
            End Try
        End If
    End Sub
    'Coller les données d'un dgv dans un autre dgv
    Private Sub PasteClipboardValue()
        ContenuData.Close()
        ' This guard matters because GetStartCell returns Nothing on an empty selection, and
        ' startCell.RowIndex below would then throw.
        If CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count = 0 Then
            MessageBox.Show("Please select a cell", "Paste", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' The block is anchored at the top-left of the selection. For example, with rows 3 to 5
        ' and columns 1 to 2 selected, the paste starts at column 1, row 3.
        Dim startCell As DataGridViewCell = GetStartCell(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
        Dim clipboardValue As Dictionary(Of Integer, Dictionary(Of Integer, String)) = ClipBoardValues(Clipboard.GetText())
        ' iRowIndex moves down one grid row for each clipboard line, and iColumnIndex goes back to
        ' the anchor column at the start of each line.
        Dim iRowIndex As Integer = startCell.RowIndex
        For Each rowKey As Integer In clipboardValue.Keys
            Dim iColumnIndex As Integer = startCell.ColumnIndex
            For Each cellKey As Integer In clipboardValue(rowKey).Keys
                ' Values that fall past the last column or row are skipped, so a paste never adds
                ' rows or columns. For example, a 3-by-3 block pasted at column 4 of a 5-column
                ' grid writes only column 4 and drops the other two values on each line.
                ' Rows.Count includes the new-row placeholder when user row adding is on.
                If iColumnIndex <= CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count - 1 AndAlso iRowIndex <= CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count - 1 Then
                    Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView)(iColumnIndex, iRowIndex)
                    cell.Value = clipboardValue(rowKey)(cellKey)
                End If
                iColumnIndex += 1
            Next
            iRowIndex += 1
        Next
    End Sub
    'Récupérer la cellule de début de sélection
    Private Function GetStartCell(ByVal dgView As DataGridView) As DataGridViewCell
        ' Returns Nothing when no cell is selected; PasteClipboardValue checks for this before
        ' calling.
        If dgView.SelectedCells.Count = 0 Then
            Return Nothing
        End If
        ' Both values start at the last row and column so that any selected cell can only lower
        ' them.
        Dim rowIndex As Integer = dgView.Rows.Count - 1
        Dim colIndex As Integer = dgView.Columns.Count - 1
        ' The row minimum and the column minimum are tracked separately. For cells at (column 2,
        ' row 1) and (column 0, row 4), the result is (column 0, row 1), even though that cell
        ' itself is not selected.
        For Each dgvCell As DataGridViewCell In dgView.SelectedCells
            If dgvCell.RowIndex < rowIndex Then
                rowIndex = dgvCell.RowIndex
            End If
            If dgvCell.ColumnIndex < colIndex Then
                colIndex = dgvCell.ColumnIndex
            End If
        Next
        ' The DataGridView indexer takes the column first and the row second.
        Return dgView(colIndex, rowIndex)
    End Function
    'Récupérer les données du presse-papier
    Private Function ClipBoardValues(ByVal clipboardValue As String) As Dictionary(Of Integer, Dictionary(Of Integer, String))
        ' The outer key is the line number and the inner key is the column number, both counted
        ' from 0.
        Dim copyValues As New Dictionary(Of Integer, Dictionary(Of Integer, String))
        ' LF or CR LF separates rows and Tab separates cells. For "a<Tab>b<LF>c" the result is
        ' {0:{0:"a",1:"b"}, 1:{0:"c"}}. A final line break adds no row.
        Dim splitValues As String() = clipboardValue.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split(New Char() {vbLf})
        Dim i As Integer
        Dim values As String()
        Dim j As Integer
        ' An empty clipboard still gives one line, because Split on an empty string returns one
        ' empty element. The result is one row with one empty cell, and pasting it clears the
        ' anchor cell.
        For i = 0 To splitValues.Length - 1
            copyValues(i) = New Dictionary(Of Integer, String)
            ' Each line's trailing CR is removed so that CR LF line endings do not leave a
            ' carriage return in the last cell of the line.
            values = splitValues(i).TrimEnd(ControlChars.Cr).Split(New Char() {vbTab})
            If values.Length = 0 Then
                copyValues(i)(0) = String.Empty
            Else
                For j = 0 To values.Length - 1
                    copyValues(i)(j) = values(j)
                Next
            End If
        Next
        Return copyValues
    End Function
    'Exporter un dgv sous format texte
    Private Sub export_to_text(ByVal dgv As DataGridView)
        ' Writes a header line of column HeaderText values and then one line per row, with values
        ' joined by ", ".
        ContenuData.Close()
        ' The emptiness check reads the selected tab's grid. The only caller passes that same grid
        ' as dgv.
        If CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count = 0 Or CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count = 0 Then
            Exit Sub
        End If
        Dim numColumn As Integer = dgv.ColumnCount
        ' RowCount minus one, used as the loop bound below, skips the last grid row, which is the
        ' new-row placeholder when user row adding is on. For example, with RowCount 5, rows 0 to
        ' 3 are written.
        Dim numRow As Integer = dgv.RowCount - 1
        Dim sFD As New SaveFileDialog

        sFD.FileName = "ELRANEX SQL"
        sFD.DefaultExt = ".txt"
        sFD.Filter = "ELRANEX SQL (*.txt)|*.txt"
        sFD.RestoreDirectory = True

        ' Choosing Cancel returns before any file is created or overwritten.
        If sFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' StreamWriter replaces any existing file at the chosen path and writes UTF-8 by default.
        Dim sw As TextWriter = New StreamWriter(sFD.FileName)

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        For i = 0 To numColumn - 1
            sw.Write(dgv.Columns(i).HeaderText)
            If i <> numColumn - 1 Then
                sw.Write(", ")
            End If
        Next
        sw.WriteLine()
        For j = 0 To numRow - 1
            For k = 0 To numColumn - 1
                ' Write(Object) writes the value's ToString text. Nothing writes no text, and
                ' DBNull writes an empty string, so empty cells show up as nothing between
                ' separators.
                sw.Write(dgv.Rows(j).Cells(k).Value)
                If k <> numColumn - 1 Then
                    sw.Write(", ")
                End If
            Next
            sw.WriteLine()
        Next
        ' Closing flushes the buffered text to the file and releases it.
        sw.Close()

        ' The message names the table from txttableshow.Text, not from the grid.
        MsgBox("The current table " & txttableshow.Text & " has been saved to " & sFD.FileName, MsgBoxStyle.Information, "Export info")
    End Sub
    ''' <summary>
    ''' Does the same as export_to_text but leaves out the header line. It uses the same row bound,
    ''' which skips the last grid row.
    ''' </summary>
    Private Sub export_to_text_without(ByVal dgv As DataGridView)
        ContenuData.Close()
        If CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count = 0 Or CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count = 0 Then
            Exit Sub
        End If
        Dim numColumn As Integer = dgv.ColumnCount
        Dim numRow As Integer = dgv.RowCount - 1
        Dim sFD As New SaveFileDialog

        sFD.FileName = "ELRANEX SQL"
        sFD.DefaultExt = ".txt"
        sFD.Filter = "ELRANEX SQL (*.txt)|*.txt"
        sFD.RestoreDirectory = True

        If sFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        Dim sw As TextWriter = New StreamWriter(sFD.FileName)
        Dim i As Integer
        Dim j As Integer
        For i = 0 To numRow - 1
            For j = 0 To numColumn - 1
                sw.Write(dgv.Rows(i).Cells(j).Value)
                If j <> numColumn - 1 Then
                    sw.Write(", ")
                End If
            Next
            sw.WriteLine()
        Next
        sw.Close()

        MsgBox("The current table " & txttableshow.Text & " has successfully been saved to " & sFD.FileName, MsgBoxStyle.Information, "Export info")
    End Sub
    'Importer une table de différentes formats en SQL
    Private Sub import_to_data()
        ContenuData.Close()
        Dim filename As String
        Dim ofd As New OpenFileDialog
        With ofd
            .FileName = ""
            .Filter = "Excel files (*.xlsx)|*.xlsx|CSV Files (*.csv)|*.csv|Text Files (*.txt)|*.txt"
            ' Several files can be picked, but only FileName is read, and it holds the first
            ' selection.
            .Multiselect = True
        End With
        If ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If ofd IsNot Nothing Then
            ' add_table runs before the data is loaded, and the result is bound to addgv.
            add_table()
            Dim fi As New IO.FileInfo(ofd.FileName)
            Dim strFileName As String = ofd.FileName
            filename = fi.FullName
            ' The rows come from the connection string in txthidecnn.Text, through a query on the
            ' object named [Sheet1$].
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            adap = New SqlClient.SqlDataAdapter("Select * From [Sheet1$]", con)
            ds = New DataSet()
            ' Fill opens the connection itself when it is closed and then closes it again. The
            ' DataSet table is named "[Sheet1$]", brackets included, and DataMember must match
            ' that name exactly.
            adap.Fill(ds, "[Sheet1$]")
            addgv.DataSource = ds
            addgv.DataMember = "[Sheet1$]"
            con.Close()
        End If
    End Sub
    'Ascending and descending
    Private Sub tsmiAsc_Click(sender As System.Object, e As System.EventArgs)
        ' Both the Asc and the Desc items call the same toggle, so the resulting direction depends
        ' on the current sort and not on which item was clicked.
        asc_dsc_col()
    End Sub
    Private Sub cmsExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmsExcel.Click
        ' The Excel item routes to faster_export.
        faster_export()
    End Sub
    Private Sub tsmiDesc_Click(sender As System.Object, e As System.EventArgs)
        asc_dsc_col()
    End Sub
    'Changer le type de trier en ASC puis en DESC sur un dgv
    Private Sub asc_dsc_col()
        Try
            Dim dir As System.ComponentModel.ListSortDirection
            Dim col As DataGridViewColumn
            ' A column counts as selected only when exactly one column is selected. Whole columns
            ' can be selected only in a column-based SelectionMode, so in cell or row selection
            ' mode col stays Nothing.
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.GetColumnCount(DataGridViewElementStates.Selected) = 1 Then
                col = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedColumns.Item(0)
            Else
                col = Nothing
            End If
            Dim oldCol As DataGridViewColumn = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SortedColumn
            If (Not (oldCol Is Nothing)) Then
                ' Toggles the sort. The same column already sorted ascending becomes descending;
                ' anything else becomes ascending. For example, three clicks on one column give
                ' ascending, then descending, then ascending again. When the column changes, the
                ' old column's sort arrow is cleared.
                If (oldCol Is col AndAlso CType(TabControl2.SelectedTab.Controls(0), DataGridView).SortOrder = SortOrder.Ascending) Then
                    dir = System.ComponentModel.ListSortDirection.Descending
                Else
                    dir = System.ComponentModel.ListSortDirection.Ascending
                    oldCol.HeaderCell.SortGlyphDirection = SortOrder.None
                End If
            Else
                dir = System.ComponentModel.ListSortDirection.Ascending
            End If
            If (col Is Nothing) Then
                ' Without a single selected column, only this message is shown, but the row
                ' numbering and handler refresh below still run.
                MessageBox.Show("Select a single column and try again.", "Error: Invalid Selection", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Any exception from Sort, for example on a data source that cannot sort, goes to
                ' the empty Catch, leaving the grid unsorted.
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Sort(col, dir)
                If (dir = System.ComponentModel.ListSortDirection.Ascending) Then
                    col.HeaderCell.SortGlyphDirection = SortOrder.Ascending
                Else
                    col.HeaderCell.SortGlyphDirection = SortOrder.Descending
                End If
            End If
            ' Row numbering and the handlers are set again after the rows are reordered.
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
            all_handler()
        Catch ex As Exception
        End Try
    End Sub
    'Fenetre d'affichage lors du changement de serveur
    Private Sub cnn_dialog_show()
        Try
            ' On Yes, the saved connection settings are emptied and the login form is shown.
            Dim ch As Windows.Forms.DialogResult = MessageBox.Show("Do you want to change server?", "Server connection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ch = Windows.Forms.DialogResult.Yes Then
                ' The relative path is resolved against the process's current directory. Writing
                ' an empty string leaves the file with no content and creates it if it does not
                ' exist.
                Using file As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    file.Write("")
                    file.Close()
                End Using
                ' This form is hidden, not closed, so it stays loaded while the new login form is
                ' open.
                Me.Hide()
                Dim login As New frmlogin1
                login.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    'Exportation en format texte avec header et sans header des tables
    Private Sub WithHeaderColumnToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WithHeaderColumnToolStripMenuItem.Click
        ' Passes the current tab's grid to the export with a header line.
        export_to_text(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
    End Sub
    Private Sub WithoutHeaderColumnsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WithoutHeaderColumnsToolStripMenuItem.Click
        ' Passes the current tab's grid to the export without a header line.
        export_to_text_without(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
    End Sub
    'Traitement d'erreurs lors de la modification de données dans un dgv
    Private Sub dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        ' Each context test compares the value with =. Context is a flags value, so a combined
        ' context such as Parsing Or Commit matches none of these branches and leaves no message.
        ' A matched branch puts the message on the cell and subscribes dgv_CellEndEdit. That
        ' handler only empties ErrorText, so running it more than once gives the same result.
        Try
            If e.Context = DataGridViewDataErrorContexts.Commit Then
                ' The message ends with the context's number and name. For the Parsing context, it
                ' reads "256 - Parsing".
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error: the value cannot be added to this column" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.ClipboardContent Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error: he value cannot be converted to a string" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.Display Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error: the value cannot be displayed or is missing" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.Formatting Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error:: the value needs to be updated o changed" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error:: current cell change" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.InitialValueRestoration Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error:: the initial value is missing or deleted" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.Parsing Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error: the value cannot be parsed" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = "Update error: leave control" & vbCrLf & "Additional information: " & CInt(e.Context) & " - " + e.Context.ToString()
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If

            ' A ConstraintException, such as a duplicate key in a bound DataTable, marks both the
            ' row and the cell of the sender grid. It sets ThrowException to False so the grid
            ' does not throw the exception again.
            If TypeOf (e.Exception) Is ConstraintException Then
                Dim view As DataGridView = CType(sender, DataGridView)
                view.Rows(e.RowIndex).ErrorText = "Please retype data and try again"
                view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "other error"
                e.ThrowException = False
                AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CellEndEdit
            End If
            Return
        Catch ex As Exception
        Finally
        End Try
    End Sub
    'Fin e fonction ne génération d'erreurs
    Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Clears only the edited cell's text on the current tab's grid. A row-level ErrorText set
        ' for a ConstraintException stays in place.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ErrorText = String.Empty
    End Sub
    'Présentation des entetes de dgv en couleurs
    'BlackWhite 1
    Private Sub BlackWhiteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BlackWhiteToolStripMenuItem.Click
        ' Uses single cell borders, green text, orange selection with black text, and black rows
        ' alternating with white.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.Single
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.ForestGreen
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.Orange
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.Black
        ' Creates a new Verdana 8-point font on each click.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.Black
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.White
        ' The other theme items are unchecked only when this item reads as checked after the
        ' click, which makes the themes behave like one choice among several.
        If BlackWhiteToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem1.Checked = False
            RougeYellowToolStripMenuItem.Checked = False
            SkyBlueWhiteToolStripMenuItem.Checked = False
            GrayWhiteToolStripMenuItem.Checked = False
            OrangeBlackToolStripMenuItem.Checked = False
            VioletLightPinkToolStripMenuItem.Checked = False
        End If
    End Sub
    'RougeYellow 2
    Private Sub RougeYellowToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RougeYellowToolStripMenuItem.Click
        ' Uses horizontal-only borders, black text, blue-violet selection with white text, and red
        ' rows alternating with yellow.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.Black
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.BlueViolet
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.White
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.Red
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.Yellow
        ' When this item is checked, the other theme items are unchecked, so only one theme shows
        ' as chosen.
        If RougeYellowToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem1.Checked = False
            BlackWhiteToolStripMenuItem.Checked = False
            SkyBlueWhiteToolStripMenuItem.Checked = False
            GrayWhiteToolStripMenuItem.Checked = False
            OrangeBlackToolStripMenuItem.Checked = False
            VioletLightPinkToolStripMenuItem.Checked = False
        End If
    End Sub
    'SkyBlueWhite 3
    Private Sub SkyBlueWhiteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SkyBlueWhiteToolStripMenuItem.Click
        ' Uses raised borders, gray text, yellow selection with black text, and sky-blue rows
        ' alternating with white-smoke.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.Raised
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.Gray
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.Yellow
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.Black
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.SkyBlue
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        ' This list also unchecks BlackWhite, so choosing this theme leaves it as the only checked
        ' theme item.
        If SkyBlueWhiteToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem1.Checked = False
            RougeYellowToolStripMenuItem.Checked = False
            GrayWhiteToolStripMenuItem.Checked = False
            OrangeBlackToolStripMenuItem.Checked = False
            VioletLightPinkToolStripMenuItem.Checked = False
            BlackWhiteToolStripMenuItem.Checked = False
        End If
    End Sub
    'GrayWhite  4
    Private Sub GrayWhiteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GrayWhiteToolStripMenuItem.Click
        ' Uses sunken borders, black text, red selection with yellow text, and gray rows
        ' alternating with white.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.Sunken
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.Black
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.Red
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.Yellow
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.Gray
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.White
        ' As with the other themes, the unchecking runs only when this item is checked after the
        ' click.
        If GrayWhiteToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem1.Checked = False
            RougeYellowToolStripMenuItem.Checked = False
            SkyBlueWhiteToolStripMenuItem.Checked = False
            OrangeBlackToolStripMenuItem.Checked = False
            VioletLightPinkToolStripMenuItem.Checked = False
            BlackWhiteToolStripMenuItem.Checked = False
        End If
    End Sub
End Class
