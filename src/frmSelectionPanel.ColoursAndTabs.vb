' Handles the form's colour menu, font and colour formatting of grid cells, rows and grid
' backgrounds, browser tabs, pasting clipboard text into a grid, and loading and saving a database
' table. Most grid handlers act on the DataGridView that is the first control of TabControl2's
' selected tab, so a browser tab in front makes their cast fail. The form fields adap, ds and con
' are shared: two_clicks builds a new adapter and DataSet for the chosen tree node and binds the
' grid to them, and save_changes_table later writes the grid's edits back through that same
' adapter. Timer2 advances a progress bar and calls two_clicks once the bar reaches 100, while tab
' text ties browser tabs to tab_selected1, since Done names a tab "Webpage" only after its page
' loads.
Imports MySql.Data.MySqlClient
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math
Imports System.NET.Mail

Partial Public Class frmSelectionPanel
    Inherits Form

#Region "Change backcolor"


    ''' <summary>
    ''' Sets the form colour on every click, but clears the other ten colour items only when Violet
    ''' reads as checked at this point; otherwise the check marks are left as they were.
    ''' </summary>
    Private Sub VioletToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VioletToolStripMenuItem.Click
        Me.BackColor = Color.Violet
        If VioletToolStripMenuItem.Checked = True Then
            OrangeToolStripMenuItem.Checked = False
            DefaultToolStripMenuItem.Checked = False
            LightGrayToolStripMenuItem.Checked = False
            LightGreenToolStripMenuItem.Checked = False
            LightYellowToolStripMenuItem.Checked = False
            FloralWhiteToolStripMenuItem.Checked = False
            LightBlueToolStripMenuItem.Checked = False
            SkyBlueToolStripMenuItem.Checked = False
            PinkToolStripMenuItem.Checked = False
            DeepPinkToolStripMenuItem.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Same rule as Violet, with the Orange item kept and the other ten cleared.
    ''' </summary>
    Private Sub OrangeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrangeToolStripMenuItem.Click
        Me.BackColor = Color.Orange
        If OrangeToolStripMenuItem.Checked = True Then
            DefaultToolStripMenuItem.Checked = False
            LightGrayToolStripMenuItem.Checked = False
            LightGreenToolStripMenuItem.Checked = False
            LightYellowToolStripMenuItem.Checked = False
            FloralWhiteToolStripMenuItem.Checked = False
            LightBlueToolStripMenuItem.Checked = False
            SkyBlueToolStripMenuItem.Checked = False
            PinkToolStripMenuItem.Checked = False
            DeepPinkToolStripMenuItem.Checked = False
            VioletToolStripMenuItem.Checked = False
        End If
    End Sub
    ' The single-check rule of the Violet and Orange items: sets the back colour and, when the
    ' click leaves this item checked, unchecks every other colour item.
    Private Sub check_backcolor(item As ToolStripMenuItem, backcolor As Color)
        Me.BackColor = backcolor
        If item.Checked = True Then
            ' The array holds all eleven colour items, the caller's own among them; the reference
            ' test below skips the item passed in, so only it can stay checked.
            For Each other In {DefaultToolStripMenuItem, LightGrayToolStripMenuItem, LightGreenToolStripMenuItem, LightYellowToolStripMenuItem, FloralWhiteToolStripMenuItem,
                               LightBlueToolStripMenuItem, SkyBlueToolStripMenuItem, PinkToolStripMenuItem, DeepPinkToolStripMenuItem, VioletToolStripMenuItem, OrangeToolStripMenuItem}
                If other IsNot item Then other.Checked = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' The Default item paints the form plain White rather than restoring the form's original
    ''' colour.
    ''' </summary>
    Private Sub DefaultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefaultToolStripMenuItem.Click
        check_backcolor(DefaultToolStripMenuItem, Color.White)
    End Sub
    Private Sub LightGrayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightGrayToolStripMenuItem.Click
        check_backcolor(LightGrayToolStripMenuItem, Color.LightGray)
    End Sub
    Private Sub LightGreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightGreenToolStripMenuItem.Click
        check_backcolor(LightGreenToolStripMenuItem, Color.LightGreen)
    End Sub
    Private Sub LightYellowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightYellowToolStripMenuItem.Click
        check_backcolor(LightYellowToolStripMenuItem, Color.LightYellow)
    End Sub
    Private Sub FloralWhiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FloralWhiteToolStripMenuItem.Click
        check_backcolor(FloralWhiteToolStripMenuItem, Color.FloralWhite)
    End Sub
    Private Sub LightBlueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LightBlueToolStripMenuItem.Click
        check_backcolor(LightBlueToolStripMenuItem, Color.LightBlue)
    End Sub
    Private Sub SkyBlueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SkyBlueToolStripMenuItem.Click
        check_backcolor(SkyBlueToolStripMenuItem, Color.SkyBlue)
    End Sub
    Private Sub PinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PinkToolStripMenuItem.Click
        check_backcolor(PinkToolStripMenuItem, Color.Pink)
    End Sub
    Private Sub DeepPinkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeepPinkToolStripMenuItem.Click
        check_backcolor(DeepPinkToolStripMenuItem, Color.DeepPink)
    End Sub
#End Region

#Region "Cell Format"

    ''' <summary>
    ''' Having managed to change the family, style and size of
    ''' cells on Table TabPage
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' Any exception is caught and ignored, so the click does nothing on a tab whose first
        ' control is not a grid, such as a browser tab, or on a grid with no current cell.
        Try
            ' Both labelled branches do the same work, so the tab's text does not change the
            ' result.
            Select Case TabControl2.SelectedTab.Text
                Case Is = "Table 1"
                    ' The font dialog opens only when the current cell is among the selected ones;
                    ' with a selection that leaves the current cell out, nothing happens.
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected Then
                        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Walks the selection from the last index down to 0; with three
                            ' selected cells it visits 2, 1, then 0, and every one gets the same
                            ' font.
                            For i = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count - 1 To 0 Step -1
                                Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells(i)
                                ' Clone gives each cell its own Font copy rather than the dialog's
                                ' instance; Clone returns Object, so the assignment relies on late
                                ' conversion to Font.
                                cell.Style.Font = FontDialog1.Font.Clone
                            Next
                        End If
                    Else
                    End If
                Case Is <> "Table 1"
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected Then
                        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            For i = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count - 1 To 0 Step -1
                                Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells(i)
                                cell.Style.Font = FontDialog1.Font.Clone
                            Next
                        End If
                    Else
                    End If
                Case Else
                    FontDialog1.Dispose()
            End Select
        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Having managed to change the family, style and size of
    ''' cells on Table TabPage
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        ' Any exception, such as from a tab without a grid or a grid with no current row, is
        ' swallowed and the click does nothing.
        Try
            Select Case TabControl2.SelectedTab.Text
                Case Else
                    ' Needs the current row to be selected; every column of each selected row is set.
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentRow.Selected Then
                        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Columns form the outer loop and selected rows the inner one, so
                            ' every cell of each selected row is covered; two selected rows in a
                            ' four-column grid set eight cells.
                            For x = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count - 1 To 0 Step -1
                                For xy = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows.Count - 1 To 0 Step -1
                                    Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows(xy).Cells(x)
                                    cell.Style.Font = FontDialog1.Font.Clone
                                Next
                            Next
                        End If
                    Else
                    End If
            End Select
            ' The dialog is disposed after the Select finishes, whether the user chose a font or
            ' cancelled.
            FontDialog1.Dispose()
        Catch ex As Exception

        Finally
        End Try
    End Sub
#End Region

#Region "Backcolor"

    ''' <summary>
    ''' To change the ackgroudcolor of a cell (Table TabPage)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackcolorCellToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles BackcolorCellToolStripMenuItem.Click
        Try
            Select Case TabControl2.SelectedTab.Text
                Case Else
                    ' Like the cell font handler, this only acts when the current cell is part of
                    ' the selection.
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected Then
                        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            For i = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count - 1 To 0 Step -1
                                Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells(i)
                                ' Only the selected cells' own style changes; the grid's default
                                ' cell style and other cells keep their colour.
                                cell.Style.BackColor = ColorDialog1.Color
                            Next
                        End If
                    Else
                    End If
            End Select
            ColorDialog1.Dispose()
        Catch ex As Exception

        Finally
        End Try
    End Sub


    ''' <summary>
    ''' To change the word color of the selected cells (Table TabPage)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub WordColorCellToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles WordColorCellToolStripMenuItem.Click
        Try
            Select Case TabControl2.SelectedTab.Text
                Case Is = "Table 1"
                    ' ForeColor is the text colour; both labelled branches set it the same way for
                    ' any tab text.
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected Then
                        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            For i = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count - 1 To 0 Step -1
                                Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells(i)
                                cell.Style.ForeColor = ColorDialog1.Color
                            Next
                        End If
                    Else
                    End If
                Case Is <> "Table 1"
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.Selected Then
                        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            For i = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count - 1 To 0 Step -1
                                Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells(i)
                                cell.Style.ForeColor = ColorDialog1.Color
                            Next
                        End If
                    Else
                    End If
                Case Else
                    ColorDialog1.Dispose()
            End Select
        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' To change the backcolor of a row (Table TabPage)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackcolorRowToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles BackcolorRowToolStripMenuItem2.Click
        Try
            Select Case TabControl2.SelectedTab.Text
                Case Else
                    ' Needs the current row to be selected, so a selection of single cells rather
                    ' than whole rows does nothing.
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentRow.Selected Then
                        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            For x = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count - 1 To 0 Step -1
                                For xy = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows.Count - 1 To 0 Step -1
                                    Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows(xy).Cells(x)
                                    ' Each selected row has every column's cell painted, the same
                                    ' loop shape as the row font handler.
                                    cell.Style.BackColor = ColorDialog1.Color
                                Next
                            Next
                        End If
                    Else
                    End If
            End Select
            ColorDialog1.Dispose()
        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' To change the wordcolor of a row (Table TabPage)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub WordColorRowToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles WordColorRowToolStripMenuItem.Click
        Try

            Select Case TabControl2.SelectedTab.Text
                Case Else
                    If CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentRow.Selected Then
                        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            For x = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count - 1 To 0 Step -1
                                For xy = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows.Count - 1 To 0 Step -1
                                    Dim cell As DataGridViewCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedRows(xy).Cells(x)
                                    ' Sets the text colour of every cell in each selected row; the
                                    ' dialog is disposed after the Select finishes, even when
                                    ' cancelled.
                                    cell.Style.ForeColor = ColorDialog1.Color
                                Next
                            Next
                        End If
                    Else
                    End If
            End Select
            ColorDialog1.Dispose()
        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' To change the backcolor of a grid (Table TabPage)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackcolorGridToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackcolorGridToolStripMenuItem.Click
        Try
            Select Case TabControl2.SelectedTab.Text
                Case Is = "Table 1"
                    If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' BackgroundColor paints the area of the grid not covered by cells; the
                        ' cells keep their own colours.
                        CType(TabControl2.SelectedTab.Controls(0), DataGridView).BackgroundColor = ColorDialog1.Color
                    End If
                Case Is <> "Table 1"
                    If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        CType(TabControl2.SelectedTab.Controls(0), DataGridView).BackgroundColor = ColorDialog1.Color
                    End If
                Case Else
                    ColorDialog1.Dispose()
            End Select
        Catch ex As Exception

        Finally
        End Try
    End Sub

#End Region

#Region "Edit Menu"

    ''' <summary>
    ''' To add or remove the Edit StripMenu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddRemoveTableEditToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Flips the strip's visibility; the two branches together amount to setting Visible to its
        ' opposite.
        If StatusStrip6.Visible = True Then
            StatusStrip6.Visible = False
        ElseIf StatusStrip6.Visible = False Then
            StatusStrip6.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' To add or remove the Math Operations StatusStrip
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddRemoveTableMathOperationsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Same toggle as the Edit strip, applied to StatusStrip1.
        If StatusStrip1.Visible = True Then
            StatusStrip1.Visible = False
        ElseIf StatusStrip1.Visible = False Then
            StatusStrip1.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Clicks the navigator's add item and renumbers the rows
    ''' of the Table TabPage
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddOneRowToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Try
            ' The navigator's add item adds the row through its BindingSource, so the grid must
            ' already be bound to it, as two_clicks does; the rows are then renumbered to include
            ' the new one.
            BindingNavigatorAddNewItem.PerformClick()
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region "Webpage"

    ''' <summary>
    ''' Insert new WebBrowser inside a tabpage
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub add_brw()

        ' Any failure while building the tab is swallowed, leaving whatever was added before the
        ' failure in place.
        Try

            Dim mypage As New TabPage
            Dim brwser = New WebBrowser

            mypage.Controls.Add(brwser)
            ' A TabControl's Controls are its tab pages, so nothing is added when TabControl2 has
            ' no page yet.
            If TabControl2.Controls.Count >= 1 Then

                btnBack.Visible = True
                btnForward.Visible = True
                btnHome.Visible = True
                btnRefresh.Visible = True
                btnBuscarWeb.Visible = True
                btnStop.Visible = True

                ' Light grey italic text in the search box serves as a hint for a web search;
                ' tab_selected1 sets the same style with a different hint.
                txtBuscar.ForeColor = Color.LightGray
                txtBuscar.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Italic)
                txtBuscar.Text = "Search for web pages"


                ' The cell-address box and StatusStrip2 belong to table tabs; tab_selected1 shows
                ' them again when a non-web tab is chosen.
                txtColRow.Visible = False
                StatusStrip2.Visible = False

                brwser.Dock = DockStyle.Fill
                ' The page is added and brought to the front before navigation, so the cast below
                ' finds this new browser as the selected tab's first control.
                TabControl2.TabPages.Add(mypage)
                TabControl2.SelectedTab = mypage

                brwser.Navigate("http://www.sample-publisher.example/p/index.html")

                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True

                ' Until Done runs, the new tab has no text, so tab_selected1 treats it as a table
                ' tab; the "Webpage" name it keys on comes only from Done.
                AddHandler brwser.DocumentCompleted, AddressOf Me.Done
                ' Each call adds another copy of this handler, so after several browser tabs it
                ' runs once per copy on every tab change; it sets the same values each time, so
                ' the outcome does not change.
                AddHandler TabControl2.SelectedIndexChanged, New EventHandler(AddressOf tab_selected1)

            Else
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    '''  When the index change
    '''  so the user will select a
    '''  Webpage or Table
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tab_selected1(ByVal sender As Object, ByVal e As System.EventArgs)

        ' A tab counts as a web tab only by its exact text "Webpage", as set by Done.
        If TabControl2.SelectedTab.Text = "Webpage" Then

            btnBack.Visible = True
            btnForward.Visible = True
            btnHome.Visible = True
            btnRefresh.Visible = True
            btnBuscarWeb.Visible = True
            btnStop.Visible = True

            txtBuscar.ForeColor = Color.LightGray
            txtBuscar.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Italic)
            txtBuscar.Text = "Search for web pages"


            txtColRow.Visible = False
            StatusStrip2.Visible = False

            ' The selected browser's address is shown in the same box that holds cell contents on
            ' table tabs.
            txtCellContent.Text = CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Url.ToString
        Else

            btnBack.Visible = False
            btnForward.Visible = False
            btnHome.Visible = False
            btnRefresh.Visible = False
            btnBuscarWeb.Visible = False
            btnStop.Visible = False

            ' Clears the web address so a table tab does not show the last page's URL.
            txtCellContent.Text = ""

            txtBuscar.ForeColor = Color.LightGray
            txtBuscar.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Italic)
            txtBuscar.Text = "Search for words"

            txtColRow.Visible = True
            StatusStrip2.Visible = True

        End If
    End Sub

    Private Sub Loading(sender As Object, e As WebBrowserProgressChangedEventArgs)

        ' Maximum is set before Value so the new value is checked against the browser's current
        ' total; 30 of 120 fills a quarter of the bar.
        ToolStripProgressBar1.Maximum = CInt(e.MaximumProgress)
        ToolStripProgressBar1.Value = CInt(e.CurrentProgress)
    End Sub


    ''' <summary>
    ''' Once the webpage finishes loading,
    ''' the application will name to the tab "Webpage"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Done(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        ' Acts on the page holding the sender, which need not be the tab in front.
        CType(sender, WebBrowser).Parent.Text = "Webpage"
        ' Shows the loaded address in the shared content box, the same one tab_selected1 fills
        ' when a web tab is chosen.
        txtCellContent.Text = CType(sender, WebBrowser).Url.ToString
    End Sub

#End Region

#Region "Copy paste cell content"

    ''' <summary>
    ''' To fill the textbox informantion
    ''' from Clipboard Data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PasteData()
        Try

            ' Trim drops the trailing line break that copied ranges usually end with, so no extra
            ' empty row is counted.
            Dim strBuffer As String = Clipboard.GetText.Trim()
            ' Lines end in LF or CR LF; the CR is dropped from each line below. The TrimStart below
            ' removes any leading spaces or tabs in each pasted value.
            Dim rowTextArray() As String = strBuffer.Split(vbLf)
            Dim currentRow As Integer
            Dim currentCol As Integer
            Dim c3 As Integer
            Dim r3 As Integer
            Dim itemTextArray() As String
            Dim c2 As Integer


            ' Pasting starts at the current cell: Y is its row index and X its column index.
            currentRow = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCellAddress.Y
            currentCol = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCellAddress.X
            ' An unbound grid gets the missing rows added directly; with five lines, four rows and
            ' the current row at 2, two rows are available, so three are added.
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource Is Nothing AndAlso rowTextArray.Length > CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count - currentRow Then
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Add(rowTextArray.Length - (CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count - currentRow))
            End If
            ' A bound grid gets them from its data source, each as Add one row adds it; its new-row
            ' line holds no row.
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource IsNot Nothing Then
                ' The loop runs once for each missing row; with five lines, four rows counting the
                ' new-row line, and the current row at 1, it starts at 2 and runs to 4, adding
                ' three rows, and adds none when enough rows exist.
                For n = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count - If(CType(TabControl2.SelectedTab.Controls(0), DataGridView).AllowUserToAddRows, 1, 0) - currentRow To rowTextArray.Length - 1
                    AddOneRowToolStripMenuItem_Click(Nothing, EventArgs.Empty)
                Next
            End If
            For r3 = 0 To rowTextArray.Length - 1
                ' A blank line is skipped without advancing currentRow, so it leaves no empty row
                ' in the grid.
                If rowTextArray(r3) <> "" Then
                    ' Values within a line are split on the tab character, giving one value per
                    ' column.
                    itemTextArray = rowTextArray(r3).TrimEnd(ControlChars.Cr).Split(Microsoft.VisualBasic.ChrW(9))
                    c2 = currentCol
                    For c3 = 0 To itemTextArray.Length - 1

                        ' Values past the grid's last column are dropped for this line only; the
                        ' next line starts again at the starting column.
                        If c2 > CType(TabControl2.SelectedTab.Controls(0), DataGridView).ColumnCount - 1 Then
                            Exit For
                        ElseIf currentRow > CType(TabControl2.SelectedTab.Controls(0), DataGridView).Rows.Count - 1 Then
                            Exit Sub
                        Else
                            With CType(TabControl2.SelectedTab.Controls(0), DataGridView)
                                .Item(c2, currentRow).Value = itemTextArray(c3).TrimStart
                            End With
                        End If

                        c2 = c2 + 1
                    Next
                    ' Moves down only after a non-blank line has been written.
                    currentRow = currentRow + 1
                End If
            Next
        Catch ex As Exception
            ' Any exception, such as a value that cannot convert to a bound column's type, ends
            ' the paste with this message, and cells written before it keep their new values.
            MsgBox("The data you pasted is in the wrong format for the cell", MsgBoxStyle.MsgBoxHelp, "Copy-paste cell info")
        End Try
    End Sub

#End Region

#Region "btnDonate"

    ''' <summary>
    ''' To donate / Disabled
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim url As String = "http://www.sample-publisher.example/p/donate.html"
        ' Process.Start with a URL hands it to the shell, which opens it in the default browser.
        System.Diagnostics.Process.Start(url)
    End Sub

#End Region

#Region "Save Changes"

    Private Sub save_changes_table()
        Try

            ' The command builder generates insert, update and delete commands from adap's select,
            ' so two_clicks must have set adap and ds first; update and delete also need the table
            ' to have a primary key.
            cmdbl = New SqlCommandBuilder(adap)
            ' A row added with nothing typed into it is not saved: Mono's grid leaves one behind each
            ' time its new-row line is passed through, where Windows cancels it.
            For Each r In ds.Tables(0).Select("", "", DataViewRowState.Added)
                ' Select returns an array, so deleting inside the loop does not disturb it;
                ' deleting a row still in the Added state removes it from the table instead of
                ' marking it for a database delete.
                If r.ItemArray.All(Function(v) IsDBNull(v)) Then r.Delete()
            Next

            ' GetChanges returns Nothing when nothing was added, edited or deleted, which leads to
            ' the "No changes found" branch.
            Dim ds2 As DataSet = ds.GetChanges

            If ds2 IsNot Nothing Then
                ' Update runs on the copy and returns the number of rows affected, which the
                ' message below reports.
                Dim i = adap.Update(ds2, "Customtable")
                ' Update accepts changes only in the copy ds2, so ds is marked unchanged here;
                ' without this, the next save would send the same rows again.
                ds.AcceptChanges()
                ' Mono's grid keeps blank rows of its own after passes through its new-row line, and
                ' a row typed into them goes astray; its rows are then bound anew.
                Dim g = CType(TabControl2.SelectedTab.Controls(0), DataGridView)
                If g.Rows.Count > ds.Tables(0).Rows.Count + 1 Then g.BindingContext = New BindingContext()



                ' Renumbers rows and reattaches handlers after the save, then reports the table
                ' name and updated count.
                setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                all_handler()
                MsgBox("Your changes have been saved on the table " + txthidetable.Text + vbNewLine + "Updated records: " + CStr(i), MsgBoxStyle.Information, "Save info")

            Else
                MsgBox("No changes found!", MsgBoxStyle.Information, "Save info")
            End If


        Catch ex As Exception
            ' On failure AcceptChanges is never reached, so ds keeps its pending changes and a
            ' later save tries them again.
            MsgBox("The table name " + txttableshow.Text + " could not be updated" + vbNewLine + "Cause : " + ex.Message, MsgBoxStyle.Exclamation, "Save info")

        Finally

        End Try
    End Sub

#End Region


#Region "Treview Node Start"

    Private Sub two_clicks()
        Try

            ' These three calls run before the new table is loaded, while the form still holds the
            ' previous table's state.
            Save_table_Binary()
            Fill_AllCombos()

            Write_table_text()
            txtTest.Clear()

            con = New SqlConnection(txthidecnn.Text)
            ' The name is bracket-quoted with each closing bracket doubled, so a node named a]b
            ' gives Select * from [a]]b].
            Dim query As String = "Select * from [" + TreeView1.SelectedNode.Text.Replace("]", "]]") + "]"
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            ' The connection is opened once here so both Fill calls below use it; Fill leaves an
            ' already open connection open.
            con.Open()
            ' cboRowPage.Text must hold an integer. If it does not, Convert throws, the Catch
            ' reports it, and nothing loads.
            Dim pageSize = Convert.ToInt32(cboRowPage.Text)

            ' Loads only the first pageSize rows into the table that gets bound and saved. The
            ' second Fill below reads the whole table just to count its rows.
            adap.Fill(ds, 0, pageSize, "CustomTable")

            Dim ds2 As New DataSet
            ' Reads every row into a separate DataSet only to count them; this copy is not bound
            ' or saved.
            adap.Fill(ds2)


            If ds2.Tables(0).Rows.Count <= pageSize Then
                ' When all rows fit on one page, both numbers are the total. For example, 40 rows
                ' with pageSize = 100 shows "1-40 of 40 rows fetched". With 250 rows it shows
                ' "1-100 of 250 rows fetched".
                lblAllCount.Text = 1 & "-" & ds2.Tables(0).Rows.Count & " of " & ds2.Tables(0).Rows.Count & " rows fetched"
                ' Resets the page-size combo to its fourth entry after pageSize was read, so the
                ' next load uses whatever value that entry holds.
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            Else
                ' Here the table is larger than a page, so the label shows the page size against
                ' the total.
                lblAllCount.Text = 1 & "-" & pageSize & " of " & ds2.Tables(0).Rows.Count & " rows fetched"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            End If


            ' Closed after both fills; on error the Catch closes it instead.
            con.Close()


            dt = New DataTable()
            dt.Locale = Globalization.CultureInfo.InvariantCulture
            ' dt now refers to the table inside ds, so edits made in the grid land in ds, which
            ' save_changes_table reads.
            dt = ds.Tables(0)

            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            ' The query text is stored in txthidecustom alongside the loaded table.
            txthidecustom.Text = query


            ' The displayed name is bracketed without the doubling used in the query.
            txttableshow.Text = "[" + TreeView1.SelectedNode.Text + "]" 'tablename
            txttableshow.ForeColor = Color.Chocolate

            txtdbshow.Text = txthidedb.Text
            txtdbshow.ForeColor = Color.Chocolate


            Dim bs As New BindingSource
            bs.DataSource = dt
            ' The navigator and grid share one BindingSource, so the navigator's add item and
            ' position follow the grid.
            BindingNavigator1.BindingSource = bs
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
            add_pending_row(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))

            all_handler()

            Dim j = 0
            Dim nd As TreeNode
            ' Expects the tree's first root node to have a first child whose children are the
            ' table nodes; each gets the same colours and the Tag "Select table".
            For Each nd In TreeView1.Nodes(0).Nodes(0).Nodes
                nd.ForeColor = Color.DarkBlue
                nd.BackColor = Color.WhiteSmoke

                nd.Tag = "Select table"
                j += 1
            Next

            ' The tab takes the table's name, so it no longer reads "Table 1"; the format handlers
            ' treat any tab text the same way.
            TabControl2.SelectedTab.Text = TreeView1.SelectedNode.Text


            ' The link reads "Sign in" when no user name is shown and "Sign out" otherwise.
            If lblshowuser.Text = "" Then
                LinkLabel1.Text = "Sign in"
            Else
                LinkLabel1.Text = "Sign out"
            End If

            ' The address box restarts at C1R1 for the newly loaded table.
            txtColRow.Text = "C1R1"

        Catch ex As Exception
            ' con is Nothing if the failure came before the connection was created, so it is
            ' checked first.
            If con IsNot Nothing Then con.Close()
            MsgBox("The table cannot be loaded" & vbCrLf & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Table info")
        Finally

        End Try
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' Increment stops at Maximum, so from 0 the bar goes 8, 16 up to 96, then 104 is held at
        ' 100 on the thirteenth tick.
        ToolStripProgressBar1.Increment(8)
        ToolStripProgressBar1.Minimum = 0
        ToolStripProgressBar1.Maximum = 100

        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.Size = New System.Drawing.Size(105, 15)


        Dim pro_bar = ToolStripProgressBar1.Value

        Select Case pro_bar
            ' The timer is stopped before the load so later ticks cannot start it again while
            ' two_clicks runs, since its message boxes let timer events through.
            Case 100
                Timer2.Stop()
                two_clicks()

                ' Resets and hides the bar after the load so the next run starts from 0.
                ToolStripProgressBar1.Value = 0
                ToolStripProgressBar1.Visible = False

            Case Else

        End Select
    End Sub

#End Region

#Region "TabControl2 DrawItem"
    ''' <summary>
    ''' Runs only when the control is owner-drawn; each tab is painted slate grey with white text,
    ''' and the selected tab white with black text.
    ''' </summary>
    Private Sub TabControl2_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl2.DrawItem
        ' Get the item from the collection.
        Dim o_tabItem As TabPage = TabControl2.TabPages(e.Index)

        ' Get the real bounds for the tab rectangle.
        Dim tabBounds As Rectangle = TabControl2.GetTabRect(e.Index)

        Dim _BackgroundBrush As SolidBrush = New SolidBrush(Color.SlateGray)
        Dim _TextBrush As SolidBrush = New SolidBrush(Color.White)
        Dim _stringFlags As StringFormat = New StringFormat()


        ' // Center text and image in the tab
        _stringFlags.Alignment = StringAlignment.Center
        _stringFlags.LineAlignment = StringAlignment.Center

        ' // Draw the selected tab
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then

            _BackgroundBrush.Color = Color.White
            _TextBrush.Color = Color.Black
            ' Inflate grows the selected tab by 2 on each side, so an 80 by 20 tab becomes 84 by
            ' 24 and covers its border.
            tabBounds.Inflate(2, 2)

        End If

        ' // Alignment changes
        If TabControl2.Alignment = TabAlignment.Left Or TabControl2.Alignment = TabAlignment.Right Then

            ' For tabs on the left or right, the drawing is rotated so the text runs along the
            ' tab: 270 degrees on the left, 90 on the right.
            Dim flipAngle As Single = 90

            If TabControl2.Alignment = TabAlignment.Left Then flipAngle = 270

            ' Integer division finds the tab's centre, which becomes the origin for the rotation.
            Dim flipPoint As New PointF(tabBounds.Left + (tabBounds.Width \ 2), tabBounds.Top + (tabBounds.Height \ 2))

            e.Graphics.TranslateTransform(flipPoint.X, flipPoint.Y)
            e.Graphics.RotateTransform(flipAngle)

            ' After the move and rotation, the rectangle is rebuilt around the origin with width
            ' and height swapped; a tab 20 wide and 80 high becomes (-40, -10, 80, 20).
            tabBounds = New Rectangle(-(tabBounds.Height \ 2), -(tabBounds.Width \ 2), tabBounds.Height, tabBounds.Width)

        End If

        e.Graphics.FillRectangle(_BackgroundBrush, tabBounds)

        ' The text is drawn centred both ways in the same bounds that were filled.
        e.Graphics.DrawString(o_tabItem.Text, e.Font, _TextBrush, tabBounds, _stringFlags)

        ' // Reset Transform
        e.Graphics.ResetTransform()

        ' // Dispose used brushes
        _BackgroundBrush.Dispose()
        _TextBrush.Dispose()

    End Sub
#End Region

#Region "TabControl3 DrawItem"
    ''' <summary>
    ''' Draws TabControl3's tabs the same way as TabControl2's, with a royal blue background and a
    ''' white selected tab with dark blue text.
    ''' </summary>
    Private Sub TabControl3_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl3.DrawItem
        ' Get the item from the collection.
        Dim o_tabItem As TabPage = TabControl3.TabPages(e.Index)

        ' Get the real bounds for the tab rectangle.
        Dim tabBounds As Rectangle = TabControl3.GetTabRect(e.Index)

        Dim _BackgroundBrush As SolidBrush = New SolidBrush(Color.RoyalBlue)
        Dim _TextBrush As SolidBrush = New SolidBrush(Color.White)
        Dim _stringFlags As StringFormat = New StringFormat()


        ' // Center text and image in the tab
        _stringFlags.Alignment = StringAlignment.Center
        _stringFlags.LineAlignment = StringAlignment.Center

        ' // Draw the selected tab
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then

            _BackgroundBrush.Color = Color.White
            _TextBrush.Color = Color.DarkBlue
            ' The selected tab is enlarged by 2 on every side, as in TabControl2's drawing.
            tabBounds.Inflate(2, 2)

        End If

        ' // Alignment changes
        If TabControl3.Alignment = TabAlignment.Left Or TabControl3.Alignment = TabAlignment.Right Then

            Dim flipAngle As Single = 90

            If TabControl3.Alignment = TabAlignment.Left Then flipAngle = 270

            Dim flipPoint As New PointF(tabBounds.Left + (tabBounds.Width \ 2), tabBounds.Top + (tabBounds.Height \ 2))

            e.Graphics.TranslateTransform(flipPoint.X, flipPoint.Y)
            e.Graphics.RotateTransform(flipAngle)

            ' Swaps width and height around the rotated origin so side tabs are filled and
            ' labelled along their length.
            tabBounds = New Rectangle(-(tabBounds.Height \ 2), -(tabBounds.Width \ 2), tabBounds.Height, tabBounds.Width)

        End If

        e.Graphics.FillRectangle(_BackgroundBrush, tabBounds)

        e.Graphics.DrawString(o_tabItem.Text, e.Font, _TextBrush, tabBounds, _stringFlags)

        ' // Reset Transform
        e.Graphics.ResetTransform()

        ' // Dispose used brushes
        _BackgroundBrush.Dispose()
        _TextBrush.Dispose()

    End Sub
#End Region

End Class
