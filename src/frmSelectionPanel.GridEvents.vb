Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.IO

Partial Public Class frmSelectionPanel
    Inherits Form

#Region "Theme Business"
    Private Sub OrangeBlackToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OrangeBlackToolStripMenuItem.Click
        ' Each tab is expected to hold its grid as its first control. The cast fails for any other
        ' control type.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.SunkenHorizontal

        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.White
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.White
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.Green
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.Orange
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.Black
        ' Other items are unchecked only when this one ends up checked. Unchecking it leaves the
        ' rest as they are.
        If OrangeBlackToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem1.Checked = False
            RougeYellowToolStripMenuItem.Checked = False
            SkyBlueWhiteToolStripMenuItem.Checked = False
            GrayWhiteToolStripMenuItem.Checked = False
            VioletLightPinkToolStripMenuItem.Checked = False
            BlackWhiteToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub VioletLightPinkToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VioletLightPinkToolStripMenuItem.Click
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.None
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.Black
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.Orange
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.White
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.Violet
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.Pink
        If VioletLightPinkToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem1.Checked = False
            RougeYellowToolStripMenuItem.Checked = False
            SkyBlueWhiteToolStripMenuItem.Checked = False
            GrayWhiteToolStripMenuItem.Checked = False
            OrangeBlackToolStripMenuItem.Checked = False
            BlackWhiteToolStripMenuItem.Checked = False
        End If
    End Sub

    Private Sub DefaultToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem1.Click
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellBorderStyle = DataGridViewCellBorderStyle.Single
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).ForeColor = Color.Black
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionBackColor = Color.RoyalBlue
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.SelectionForeColor = Color.White
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).DefaultCellStyle.Font = New Font("Verdana", 8, FontStyle.Regular)
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsDefaultCellStyle.BackColor = Color.Gainsboro
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).AlternatingRowsDefaultCellStyle.BackColor = Color.White
        If DefaultToolStripMenuItem1.Checked = True Then
            RougeYellowToolStripMenuItem.Checked = False
            SkyBlueWhiteToolStripMenuItem.Checked = False
            GrayWhiteToolStripMenuItem.Checked = False
            OrangeBlackToolStripMenuItem.Checked = False
            VioletLightPinkToolStripMenuItem.Checked = False
            BlackWhiteToolStripMenuItem.Checked = False
        End If
    End Sub

#End Region

#Region "All_handlers"
    ''' <summary>
    ''' Handlers attach to whichever grid is on the selected tab at the time of the call. Each is
    ''' removed first, so a grid (or the tab control) holds one subscription however often this
    ''' runs.
    ''' </summary>
    Private Sub all_handler()
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellPainting, AddressOf dgv_CellPainting
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellPainting, AddressOf dgv_CellPainting

        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellMouseClick, AddressOf MenuCell_Click
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellMouseClick, AddressOf MenuCell_Click

        ' This one goes on the tab control itself, not on the grid.
        RemoveHandler TabControl2.MouseDown, AddressOf cTabControl2_Mousedown
        AddHandler TabControl2.MouseDown, AddressOf cTabControl2_Mousedown

        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataError, AddressOf dgv_DataError
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataError, AddressOf dgv_DataError

        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellMouseEnter, AddressOf CurrentCell_To_TxtContent
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellMouseEnter, AddressOf CurrentCell_To_TxtContent
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectionChanged, AddressOf dgv_SelectionChanged
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectionChanged, AddressOf dgv_SelectionChanged
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).MouseClick, AddressOf dgv_RowHeaderClick
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).MouseClick, AddressOf dgv_RowHeaderClick
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CommitEdit
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellEndEdit, AddressOf dgv_CommitEdit

        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellValueNeeded, AddressOf dgv_CellValueNeeded
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellValueNeeded, AddressOf dgv_CellValueNeeded
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellValuePushed, AddressOf dgv_CellValuePushed
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).CellValuePushed, AddressOf dgv_CellValuePushed
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).NewRowNeeded, AddressOf dgv_NewRowNeeded
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).NewRowNeeded, AddressOf dgv_NewRowNeeded
        RemoveHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsAdded, AddressOf dgv_RowsAdded
        AddHandler CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowsAdded, AddressOf dgv_RowsAdded

    End Sub
#End Region

#Region "ToolStripComboBox9"
    Private Sub ToolStripComboBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim countText As String = ToolStripComboBox9.SelectedText
            Dim selectedIndex As Integer = ToolStripComboBox9.SelectedIndex
            ' The bound is inclusive, so an entry of 3 adds four rows. An empty or non-numeric
            ' entry throws here and the Catch below ignores it, so no row is added.
            For i As Integer = 0 To Convert.ToInt32(countText)
                BindingNavigatorAddNewItem.PerformClick()
                ' Renumbering after each addition keeps the row headers in step with the new row
                ' count.
                setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
            Next
            ToolStripComboBox9.Text = ""
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "ToolStripComboBox10"

    Private Sub ToolStripComboBox10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox10.Click, ToolStripComboBox10.SelectedIndexChanged
        Try
            ' The bound is inclusive, so index 2 adds three rows, and index -1 (nothing selected)
            ' adds none. Each row is added as Add one row adds it.
            For i As Integer = 0 To ToolStripComboBox10.SelectedIndex
                AddOneRowToolStripMenuItem_Click(sender, e)
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "sub Menu Export To Excel"
    Private Sub tsmExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExportExcel.Click

        faster_export()

    End Sub
#End Region

#Region "sub Menu Export To Flat File"
    Private Sub WithHeaderColumnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WithHeaderColumnsToolStripMenuItem.Click
        export_to_text(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
    End Sub


    Private Sub WithoutHeaderColumnsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WithoutHeaderColumnsToolStripMenuItem1.Click
        export_to_text_without(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
    End Sub
#End Region

#Region "sub Menu Add and Remove Tables"
    Private Sub tsmAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAdd.Click
        add_table()
    End Sub
    Private Sub tsmRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRemove.Click
        remove_table()
    End Sub
#End Region


#Region "Faster Export To Excel solution"

    Private Sub faster_export()
        Try
            ' An empty grid returns before the save dialog opens.
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count = 0 Or _
              CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count = 0 Then

                Exit Sub
            End If


            Dim savedlg As New SaveFileDialog

            With savedlg
                .FileName = "ELRANEX SQL"
                .DefaultExt = ".xlsx"
                .Filter = "ELRANEX SQL (*.xlsx)|*.xlsx"
                .RestoreDirectory = True
            End With

            ContenuData.Close()
            If savedlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then

                Exit Sub
            End If


            Me.Cursor = Cursors.AppStarting

            Dim exportData As New DataSet

            ' create a new datatable
            exportData.Tables.Add()

            '' create the required header columns
            For indCol As Integer = 0 To CType(TabControl2.SelectedTab.Controls(0), DataGridView).ColumnCount - 1

                ' Column names come from the header text, so two columns with the same header make
                ' this Add throw. The Catch then reports the error and nothing is exported.
                exportData.Tables(0).Columns.Add(CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns(indCol).HeaderText)
            Next

            '' do this for all Rows
            Dim mRow As DataRow
            For indRow As Integer = 0 To CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount - 1
                mRow = exportData.Tables(0).NewRow

                '' Populate the row with the Cell values
                For indCol As Integer = 0 To CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count - 1

                    mRow(indCol) = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(indRow).Cells(indCol).Value

                Next

                '' now add the new row to the datatable
                exportData.Tables(0).Rows.Add(mRow)
            Next

            '' Export it to the Excel
            Dim missingType As Object = Type.Missing
            Dim app As New Excel.Application
            Dim wb As Excel.Workbook = app.Workbooks.Add(missingType)
            Dim ws As Excel.Worksheet = DirectCast(wb.ActiveSheet, Excel.Worksheet)

            '' creating the style for header for existing work-book                
            Dim hdrStyle As Excel.Style = ws.Application.ActiveWorkbook.Styles.Add("NewStyle", missingType)

            '' set the interior color
            hdrStyle.Interior.Color = ColorTranslator.ToOle(Color.Gainsboro)

            Dim dtTable As DataTable = exportData.Tables(0)

            Dim colIndex As Integer = 0
            Dim rowIndex As Integer = 0

            For Each dc As DataColumn In dtTable.Columns
                colIndex = colIndex + 1
                ' Headers go on sheet row 2. app.Cells writes to the active sheet, which is ws
                ' here.
                app.Cells(2, colIndex) = dc.ColumnName

                app.Cells(2, colIndex).Style = "NewStyle"
                '' format all header cell
                app.Cells(2, colIndex).Font.Size = 12
                app.Cells(2, colIndex).Font.Bold = True
                app.Cells(2, colIndex).Borders.Color = ColorTranslator.ToOle(Color.Blue)

                '' merge test data
                app.Cells(1, 15).Font.Color = ColorTranslator.ToOle(Color.Chocolate)
                app.Cells(1, 15).Font.Bold = True
                app.Cells(1, 15).Font.Size = 20
                app.Cells(1, 15).MergeArea.Value = "ELRANEX SQL - Export"
            Next

            For Each dr As DataRow In dtTable.Rows
                rowIndex = rowIndex + 1
                colIndex = 0
                For Each dc As DataColumn In dtTable.Columns
                    colIndex = colIndex + 1
                    ' Data starts at sheet row 3: the first DataRow has rowIndex 1, and 1 + 2 = 3.
                    app.Cells(rowIndex + 2, colIndex) = dr(dc.ColumnName)
                Next
            Next
            ''Excel autofit
            ws.Columns.AutoFit()
            ' OpenWrite creates the file if it is missing and throws if the path is locked or not
            ' writable, so an unusable target fails here, before anything is saved. After it
            ' succeeds, the Exists test below is always true and the file is deleted, so SaveAs
            ' writes to a path that no longer exists.
            Dim temp As FileStream = IO.File.OpenWrite(savedlg.FileName)
            temp.Close()

            'verification de l'existence du fichier
            If System.IO.File.Exists(savedlg.FileName) = True Then
                '####suppression du fichier
                System.IO.File.Delete(savedlg.FileName)
            End If

            wb.SaveAs(savedlg.FileName, _
              missingType, missingType, missingType, missingType, missingType, _
              Excel.XlSaveAsAccessMode.xlNoChange, missingType, _
              missingType, missingType, missingType, missingType)

            wb.Close(True, Type.Missing, Type.Missing)
            app.Quit()

            releaseObject(ws)
            releaseObject(wb)
            releaseObject(app)
            GC.Collect()

            MsgBox("The current table " & txttableshow.Text & " has successfully been exported to " & savedlg.FileName, MsgBoxStyle.Information, "Export info")
            ' The cursor is restored on both the success and error paths.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("Error exporting to Excel" & vbCrLf & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Export info")
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


#Region "Menu Contextuel"

#Region "Accept Orders By And Where Filter For Menu"
    Private Sub AcceptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Start_ As Integer = Convert.ToInt32(Me.txtStartRowMenu.Text)
            Dim End_ As Integer = Convert.ToInt32(Me.txtMaxRowMenu.Text)
            ' Clearing first drops the rows already loaded so the fill does not add to them. Bad
            ' text in either box throws during the conversions above, before this line, so the
            ' current data stays.
            ds.Clear()
            ' The second argument is a zero-based start record and the third a maximum count, not
            ' an end index. For example, 100 and 50 load records 100 to 149, and a count of 0
            ' loads every record from the start onward.
            adap.Fill(ds, Start_, End_, "CustomTable")
            Dim mydatatable_ As DataTable = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = mydatatable_

            Dim bindings_ As New BindingSource
            bindings_.DataSource = mydatatable_
            ' The navigator and the grid share one BindingSource, so adding a row through the
            ' navigator adds it to the same table the grid shows. This replaces the DataSource set
            ' a few lines above.
            BindingNavigator1.BindingSource = bindings_
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bindings_
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
            all_handler()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AcceptToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcceptToolStripMenuItem.Click
        Try
            Dim Start_ As Integer = Convert.ToInt32(Me.txtStartRowMenu.Text)
            Dim End_ As Integer = Convert.ToInt32(Me.txtMaxRowMenu.Text)
            ds.Clear()
            adap.Fill(ds, Start_, End_, "CustomTable")
            Dim mydatatable_ As DataTable = ds.Tables(0)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = mydatatable_

            Dim bindings_ As New BindingSource
            bindings_.DataSource = mydatatable_
            BindingNavigator1.BindingSource = bindings_
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bindings_
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
            all_handler()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Add Row Context Menu "
    Private Sub AddRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BindingNavigatorAddNewItem.PerformClick()
        setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
    End Sub
#End Region

#Region "Delete All Selected Rows Context Menu "
    Private Sub DeleteAllSelectedRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllSelectedRowsToolStripMenuItem.Click

        Try
            ' The selected rows' data items are taken first: Mono's grid clears the selection when
            ' the current row goes, and a grid row's item is looked up by its index, which shifts
            ' as rows go. Each item is deleted, as Rows.Remove does on Windows (Mono's Rows.Remove
            ' drops grid rows only).
            Dim selected = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)).ToArray()
            For Each item In selected
                item.Delete()
            Next
        Catch ex As Exception
        Finally

        End Try

    End Sub
#End Region

    ' A row header click makes that row current, as it does on Windows (Mono's grid leaves the
    ' current row where it was). Setting CurrentCell clears the selection, so it is kept.
    Private Sub dgv_RowHeaderClick(sender As Object, e As MouseEventArgs)
        Dim g = CType(sender, DataGridView), hit = g.HitTest(e.X, e.Y)
        If hit.Type <> DataGridViewHitTestType.RowHeader OrElse g.Rows(hit.RowIndex).IsNewRow Then Exit Sub
        Dim selected = g.SelectedRows.Cast(Of DataGridViewRow).ToArray()
        g.CurrentCell = g(0, hit.RowIndex)
        Array.ForEach(selected, Sub(r) r.Selected = True)
    End Sub

    ' A cell edit is committed to its row when it ends. Mono's grid otherwise cancels a row typed
    ' into its new-row line while it moves on after the edit, and fails there.
    Private Sub dgv_CommitEdit(sender As Object, e As DataGridViewCellEventArgs)
        Dim bs = TryCast(CType(sender, DataGridView).DataSource, BindingSource)
        If bs IsNot Nothing Then bs.EndEdit()
    End Sub

    ' Once its new-row line was clicked, Mono's grid binds without a new row and shows the last
    ' data row as one; a pending row is added then, as that click adds one. The grid is bound to
    ' a BindingSource (a table opened or reloaded) or to a DataTable (an import).
    Private Sub add_pending_row(g As DataGridView)
        Dim list = TryCast(If(TryCast(g.DataSource, DataTable)?.DefaultView, g.DataSource), ComponentModel.IBindingList)
        If list IsNot Nothing AndAlso g.Rows.Count = list.Count Then list.AddNew()
    End Sub

#Region "On Mouse Over Helping Cell"
    Private Sub dgv_MouseOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            'If the mouse is over a cell with data, fill the
            'cell's ToolTipText with combined string data.
            If e.ColumnIndex > -1 AndAlso e.RowIndex > -1 AndAlso _
            CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).Value IsNot Nothing Then
                ' The numbers shown are one-based: the cell at column index 0, row index 4 shows
                ' "Column 1, Row 5".
                CType(TabControl2.SelectedTab.Controls(0), DataGridView)(e.ColumnIndex, e.RowIndex).ToolTipText = String.Format("Column {0},  Row {1}", _
                e.ColumnIndex + 1, CStr(e.RowIndex + 1) & vbCrLf & "For more help, press F1")
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub CurrentCell_To_TxtContent(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

            ' A property can carry only one binding, so the old "Text" binding must go before a
            ' new one is added. Mono keeps a cleared binding writing into its old cell, so it is
            ' set to Never first.
            For Each old As Binding In txtCellContent.DataBindings
                old.DataSourceUpdateMode = DataSourceUpdateMode.Never
            Next
            txtCellContent.DataBindings.Clear()
            ' The box binds to the grid's current cell, not to the cell under the mouse.
            ' OnPropertyChanged writes each keystroke straight back into that cell's Value. It is
            ' set after Add: Mono writes the text it puts in the box back into the cell.
            txtCellContent.DataBindings.Add("Text", CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell, "Value", True, DataSourceUpdateMode.Never).DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
            txtCellContent.ReadOnly = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.ReadOnly

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_CellValidating(ByVal sender As Object, _
 ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        ' The row's error text is reset first so it reflects only this validation.
        CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).ErrorText = ""

        Dim newInteger As Integer
        Dim newDecimal As Decimal

        Dim heightdecimal As String = Nothing


        ' Every check sits inside this branch, so text that does not parse as an Int32, such as
        ' "abc" or "2.5", passes without an error.
        If Integer.TryParse(e.FormattedValue.ToString(), newInteger) Then
            ' This is a valid integer type (Int32).
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).IsNewRow Then
                Return
            End If

            ' Ensure that the value meets a minimum value.
            If newInteger < 0 Then
                ' Cancelling keeps the edit in the cell until the value is changed.
                e.Cancel = True
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).ErrorText = _
                    "The value must be a non-negative integer"

            ElseIf Not Decimal.TryParse(e.FormattedValue.ToString(), newDecimal) OrElse _
    CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).IsNewRow Then

                ' Ensure that the value does not exceed 250 characters.
                If heightdecimal.Length > 250 Then
                    e.Cancel = True
                    CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).ErrorText = _
                        "The value must be less than 250 characters"
                End If
            ElseIf CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).IsNewRow _
            AndAlso newDecimal > 250 Then
                ' Values larger than 250 are not allowed on the new row.
                e.Cancel = True
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(e.RowIndex).ErrorText = _
                    "The value must be less than 250 characters"
            End If
        End If

    End Sub


#End Region

#Region "AutoNumber Header"

    Private Sub dgv_CellValueNeeded(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

        ' Values already pushed for a row index are returned as stored. Other rows get a value
        ' computed on demand. Only a grid in virtual mode asks: Mono asks a bound grid too.
        If Not CType(sender, DataGridView).VirtualMode Then Exit Sub
        If store.ContainsKey(e.RowIndex) Then
            ' Use the existing value in Store. 
            e.Value = store(e.RowIndex)


        Else
            ' Set this to a new value.
            If newRowNeeded AndAlso e.RowIndex = numberOfRows Then

                ' Display the new row as asterisk.
                If CType(TabControl2.SelectedTab.Controls(0), DataGridView).IsCurrentCellInEditMode Then
                    e.Value = -1
                Else
                    e.Value = System.String.Empty
                End If


            Else
                ' Give the cell a new ID number.
                e.Value = e.RowIndex
            End If
        End If
    End Sub

    Private Sub dgv_CellValuePushed(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs)

        ' CInt throws if the pushed value cannot be converted to an integer. A row pushed again
        ' replaces its value.
        store(e.RowIndex) = CInt(e.Value)

    End Sub


    Private Sub dgv_NewRowNeeded(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

        newRowNeeded = True

    End Sub
    Private Sub dgv_RowsAdded(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)

        ' The count grows only for a row that follows NewRowNeeded, so other row additions leave
        ' it unchanged.
        If newRowNeeded Then
            newRowNeeded = False
            numberOfRows = numberOfRows + 1
        End If

    End Sub

#End Region

#Region "Button Refresh Table  "
    Private Sub btnRefreshtable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefreshtable.Click
        Try
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).ClearSelection()
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).Refresh()
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).GridColor = Color.Black
            ' These indices advance alongside the two For Each loops to address the same cell
            ' directly.
            Dim currentRowIndex As Integer = 0
            Dim currentCellIndex As Integer = 0
            For Each row As DataGridViewRow In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows ' etant donnée qu'on a pas determiner une ligne et une colonne specifique avec le ienumerable ,dons tous les lignes et les colonnes vont être impléments par les deux foreach s'en suivent.
                Dim currentCell As DataGridViewCell
                For Each column As DataGridViewColumn In CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns
                    currentCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows(currentRowIndex).Cells(currentCellIndex)
                    ' A style set on a cell takes precedence over RowsDefaultCellStyle and
                    ' AlternatingRowsDefaultCellStyle, so after this pass the theme's row colours
                    ' no longer show on these cells.
                    currentCell.Style.BackColor = Color.White
                    currentCell.Style.ForeColor = Color.Black
                    currentCellIndex = currentCellIndex + 1
                Next
                currentCellIndex = 0
                currentRowIndex = currentRowIndex + 1
            Next
            ' The search button comes back in place of this one once the colours are reset.
            btnRefreshtable.Visible = False
            btnSearch.Visible = True
            txtBuscar.Clear()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Adding and deleting database in treeview"
    Private Sub ServerToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerToolStripMenuItem.Click
        cnn_dialog_show()
    End Sub

    Private Sub DatabaseToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatabaseToolStripMenuItem.Click
        cnn_dialog_show()
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cnn_dialog_show()
    End Sub

    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cnn_dialog_show()
    End Sub

    Private Sub btnAddDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDb.Click
        Dim newd As New db_new
        newd.ShowDialog(Me)
    End Sub

    Private Sub btnDeleteDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDb.Click
        Dim deletedb As New db_delete
        deletedb.ShowDialog(Me)
    End Sub

#End Region

#Region "Creating last Tsql command and linked in saving proccess sub"
    Private Sub btnTsql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTsql.Click
        open_tsql()
    End Sub

    Private Sub btnTsql1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTsql1.Click
        close_tsql()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        save_changes_table()
    End Sub

#End Region

End Class
