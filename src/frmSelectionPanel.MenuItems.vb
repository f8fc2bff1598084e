' Handles the selection panel form's menu, toolbar, link and button events: reshaping the layout
' around the selected TabControl2 page, opening child forms, toggling toolbar button visibility,
' driving the browser tab and reloading the current table with distinct rows. Most handlers act on
' TabControl2.SelectedTab.Controls(0), which is expected to be either a DataGridView or a
' WebBrowser. A cast to the wrong kind throws, and many handlers swallow that in an empty Catch.
' Row navigation and editing go through BindingNavigator1's buttons by PerformClick, so the same
' BindingSource logic runs whichever menu or button starts it. After data is rebound, setrownumber
' and all_handler are called so row numbers and grid handlers match the new binding.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Globalization
Imports Microsoft.Win32
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Members run from 1 to 3 with no zero member, so a variable of this type left at its default
    ''' value matches no named color.
    ''' </summary>
    Public Enum ProgressBarColor As Integer
        Green = &H1
        Red = &H2
        Yellow = &H3
    End Enum

    ''' <summary>
    ''' Narrows TabControl2 by 205 pixels, moves it to x = 240 and shows TreeView1 and Panel4 in the
    ''' space freed on the left. The four branches split on grid versus browser page and on whether
    ''' TabControl1 is shown. The width is subtracted on each call, so a second call would shrink
    ''' the tabs again. Hiding ToolStripButton2 and showing ToolStripButton1 keeps the toolbar from
    ''' repeating it.
    ''' </summary>
    Private Sub close_panel_left()

        Try
            ' The grid conditions take a browser tab's control as no grid, so the browser branches
            ' follow.
            If TryCast(TabControl2.SelectedTab.Controls(0), DataGridView)?.Visible = True And TabControl1.Visible = True Then
                ' Code to make the change in the main form
                TabControl2.Width -= 205
                ' Only X changes here; TabControl1 is placed 1 pixel to the right and given the
                ' same width, so the two tab areas stay lined up. Example: a width of 900 becomes
                ' 695 for both.
                TabControl2.Location = New System.Drawing.Point(240, TabControl2.Location.Y) ' New location
                TabControl1.Location = New System.Drawing.Point(241, TabControl1.Location.Y) ' New location
                TabControl1.Width = TabControl2.Width
                ' Dock = Fill, set just after, makes the grid follow the tab page's size, so this
                ' width only holds until the dock takes effect.
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Width = TabControl2.Width - 10
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).ScrollBars = ScrollBars.Both
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Dock = DockStyle.Fill
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).BackgroundColor = Color.WhiteSmoke
                ToolStrip1.Size = New System.Drawing.Size(220, 25)
                ToolStripButton1.Visible = True
                ToolStripButton2.Visible = False
                Panel4.Visible = True
                TreeView1.Visible = True
            ElseIf TryCast(TabControl2.SelectedTab.Controls(0), DataGridView)?.Visible = True Then
                ' Code to make the change in the main form
                TabControl2.Width -= 205
                ' Without TabControl1 shown, the tabs go to the fixed top of 183 instead of
                ' keeping their current Y. pnlCount and the btnTsql pair are also adjusted, which
                ' the TabControl1 branch leaves alone.
                TabControl2.Location = New System.Drawing.Point(240, 183) ' New location
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Width = TabControl2.Width - 10
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).ScrollBars = ScrollBars.Both
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).Dock = DockStyle.Fill
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).BackgroundColor = Color.WhiteSmoke
                ToolStrip1.Size = New System.Drawing.Size(220, 25)
                pnlCount.Location = New System.Drawing.Point(241, pnlCount.Location.Y) ' New location
                ToolStripButton1.Visible = True
                ToolStripButton2.Visible = False
                Panel4.Visible = True
                TreeView1.Visible = True
                btnTsql.Visible = True
                btnTsql1.Visible = False
            ElseIf CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Visible = True And TabControl1.Visible = True Then
                ' Code to make the change in the main form
                TabControl2.Width -= 205
                TabControl2.Location = New System.Drawing.Point(240, TabControl2.Location.Y) ' New location
                TabControl1.Location = New System.Drawing.Point(241, TabControl1.Location.Y) ' New location
                TabControl1.Width = TabControl2.Width
                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Width = TabControl2.Width - 10
                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Dock = DockStyle.Fill
                ToolStrip1.Size = New System.Drawing.Size(220, 25)
                ToolStripButton1.Visible = True
                ToolStripButton2.Visible = False
                Panel4.Visible = True
                TreeView1.Visible = True
            ElseIf CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Visible = True Then
                ' Code to make the change in the main form
                TabControl2.Width -= 205
                TabControl2.Location = New System.Drawing.Point(240, 183) ' New location
                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Width = TabControl2.Width - 10
                CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Dock = DockStyle.Fill
                ToolStrip1.Size = New System.Drawing.Size(220, 25)
                pnlCount.Location = New System.Drawing.Point(241, pnlCount.Location.Y) ' New location
                ToolStripButton1.Visible = True
                ToolStripButton2.Visible = False
                Panel4.Visible = True
                TreeView1.Visible = True
                btnTsql.Visible = True
                btnTsql1.Visible = False
            End If


        Catch EX As Exception

        End Try

    End Sub

    ''' <summary>
    ''' open_panel_left is paired with close_panel_left, which shows this button and hides
    ''' ToolStripButton2, so the two buttons take turns.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        open_panel_left()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        close_panel_left()
    End Sub

    ''' <summary>
    ''' Show(Me) opens the chart modelessly, with this form as its owner, so it stays above this
    ''' form and minimizes with it.
    ''' </summary>
    Private Sub OpenChartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenChartToolStripMenuItem.Click
        Dim frmchart As New frmchart
        frmchart.Show(Me)

    End Sub

    ''' <summary>
    ''' Hide rather than Close keeps this form and its state alive while the login form is shown; no
    ''' reference to the new login form is kept here.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        Try

            Dim ResultMsgBox As DialogResult
            ResultMsgBox = MessageBox.Show("Do you want to change Server?", "Server connection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If ResultMsgBox = Windows.Forms.DialogResult.Yes Then

                Dim x1 As New frmlogin1
                x1.Show()
                Me.Hide()
            End If


        Catch EX As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same behavior as ToolStripMenuItem10: asks for confirmation, opens a new login form and
    ''' hides this one.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click

        Try

            Dim ResultMsgBox As DialogResult
            ResultMsgBox = MessageBox.Show("Do you want to change Server?", "Server connection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If ResultMsgBox = Windows.Forms.DialogResult.Yes Then

                Dim x1 As New frmlogin1
                x1.Show()
                Me.Hide()
            End If


        Catch EX As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Dim x As New frmchart
        x.Show(Me)

    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        open_querytable()

    End Sub

    ''' <summary>
    ''' When the T-SQL area is already visible, it is closed and rebuilt before the query is opened;
    ''' in both paths open_tsql runs before open_query.
    ''' </summary>
    Private Sub QueryInTSQLToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QueryInTSQLToolStripMenuItem.Click

        If TabControl1.Visible = True Then
            close_tsql()
            open_tsql()
            open_query()
        Else
            open_tsql()
            open_query()
        End If

    End Sub

    ''' <summary>
    ''' A bare executable name is resolved through the system search path; there is no Try, so a
    ''' failure to start reaches the caller.
    ''' </summary>
    Private Sub PowershellToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowershellToolStripMenuItem.Click

        Dim openfile As String = "powershell.exe"
        Process.Start(openfile)

    End Sub

    Private Sub TSQLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSQLToolStripMenuItem.Click
        open_tsql()

    End Sub
    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        'Just send you to my donation page in my site
        Dim strurl As String = "http://www.vendor-site.example/p/donate.html"
        ' The address is handed to the shell, which opens it in the default browser; no Try
        ' surrounds it.
        Process.Start(strurl)

    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        'Just send you to my donation page in my site
        Dim strurl As String = "http://www.vendor-site.example/p/donate.html"
        ' Same launch as btnDonate, triggered from the link label.
        Process.Start(strurl)

    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim x As New About
        ' ShowDialog blocks this form until the About window closes.
        x.ShowDialog(Me)

    End Sub
    Private Sub btnELearning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnELearning.Click
        Try
            ' Any exception from add_brw is swallowed, so a failed browser tab simply doesn't
            ' appear.
            add_brw()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        save_querytable()

    End Sub

    Private Sub ToolStripMenuItem1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        open_querytable()

    End Sub

    ''' <summary>
    ''' Timer3 runs only while the tab captioned "Help" is selected. The test compares the caption
    ''' text, so renaming that tab would stop the scrolling.
    ''' </summary>
    Private Sub tab_selected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        Dim selectedTab As TabPage = TabControl3.SelectedTab

        If selectedTab.Text = "Help" Then
            Timer3.Start()

        Else
            Timer3.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Scrolls lblAboutMessage left by 3 pixels per tick. Once its right edge is past x = 0 it
    ''' restarts at Panel28's right edge. Example: X = -50 and width 40 give -10, so the label jumps
    ''' to Panel28.Width. Speed depends on Timer3's interval.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If lblAboutMessage.Location.X + lblAboutMessage.Width < 0 Then
            lblAboutMessage.Location = New Point(Panel28.Width, lblAboutMessage.Location.Y)
        Else
            lblAboutMessage.Location = New Point(lblAboutMessage.Location.X - 3, lblAboutMessage.Location.Y)
        End If

    End Sub

    Private Sub ToolStripButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim x As New frmchart
        x.Show(Me)

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        cnn_dialog_show()

    End Sub

    ''' <summary>
    ''' Any non-empty text is replaced with the current cell's one-based address. Example: column
    ''' index 0, row index 4 gives "C1R5". Clearing the box skips this, and the current cell is
    ''' reassigned to the same cell.
    ''' </summary>
    Private Sub txtColRow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColRow.TextChanged
        If txtColRow.TextLength > 0 Then
            Dim iRow As Integer = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.RowIndex
            Dim iCol As Integer = CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell.ColumnIndex
            txtColRow.Text = String.Format("C{0}R{1}", CDbl(iCol.ToString) + 1, CDbl(iRow.ToString) + 1)
            CType(TabControl2.SelectedTab.Controls(0), DataGridView).CurrentCell = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Item(iCol, iRow)

        End If

    End Sub

    ''' <summary>
    ''' Draws a blue rectangle inside each cell, inset 1 pixel at the top left and 4 pixels smaller
    ''' than the cell. Example: a 100 by 22 cell at (0,0) gets (1,1,96,18). The default painting
    ''' still runs because e.Handled is not set.
    ''' </summary>
    Private Sub dgv_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)

        Try


            'Creating new brush for drawing border
            Dim contentBrush As New SolidBrush(CType(TabControl2.SelectedTab.Controls(0), DataGridView).GridColor)

            'Adding a new pen to the content brush
            Dim borderPen As New Pen(contentBrush)
            'Creating new rectangle to draw rectangle border
            Dim rect As New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y + 1, e.CellBounds.Width - 4, e.CellBounds.Height - 4)
            'Drawing Rectangle
            e.Graphics.DrawRectangle(Pens.Blue, rect)
            ' The brush and pen built from the grid color are not used for drawing; the rectangle
            ' is drawn with Pens.Blue.
            borderPen.Dispose()


        Catch EX As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Signing out truncates the connection settings file to empty, then hides this form and shows
    ''' a new login form.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked


        Try
            Dim ResultMsgBox As DialogResult
            ResultMsgBox = MessageBox.Show("Do you want to sign in as a different username?", "Sign out info", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If ResultMsgBox = Windows.Forms.DialogResult.Yes Then
                ' The path is relative to the current directory. If the folder is missing, the
                ' writer throws and the empty Catch skips the hide and login steps.
                Using writer As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    writer.Write("")
                    writer.Close()
                End Using
                Me.Hide()
                Dim x As New frmlogin1
                x.Show()

            End If


        Catch EX As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The AppStarting cursor lasts only until Web_update.Main returns. It is reset in the Catch as
    ''' well, so a failure does not leave it in place.
    ''' </summary>
    Private Sub btnUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdates.Click
        Try
            Me.Cursor = Cursors.AppStarting
            Web_update.Main()
            Me.Cursor = Cursors.Default
        Catch EX As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same update check as btnUpdates, started from the menu button.
    ''' </summary>
    Private Sub btnUpdatemenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdatemenu.Click
        Try
            Me.Cursor = Cursors.AppStarting
            Web_update.Main()
            Me.Cursor = Cursors.Default

        Catch EX As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmsFirstRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsFirstRow.Click
        ' Going through the navigator item moves BindingNavigator1's current BindingSource, which
        ' is the one bound to the grid after a load.
        BindingNavigatorMoveFirstItem.PerformClick()
    End Sub

    Private Sub cmsLastRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsLastRow.Click
        BindingNavigatorMoveLastItem.PerformClick()
    End Sub

    Private Sub DeleteOnlySelectedRowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteOnlySelectedRowToolStripMenuItem.Click

        Try
            ' Deletes the current row through the navigator's BindingSource, then renumbers the
            ' row headers so numbering stays continuous.
            BindingNavigatorDeleteItem.PerformClick()
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub AddOneRowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddOneRowToolStripMenuItem.Click, AddOneRowToolStripMenuItem1.Click

        Try
            ' The navigator's add item is clicked so the new row goes through BindingNavigator1's
            ' BindingSource. Row numbers are set again afterwards. Mono's AddNew stays on the old
            ' row and its grid fails when the user leaves a row still pending, so the new row is
            ' made current, committed and the grid's rows rebuilt (no-ops on Windows but the commit).
            ' A row still pending at the end (two_clicks adds one under Mono) is the row added.
            Dim bs = BindingNavigator1.BindingSource
            ' Example: an empty source, or one whose last row is already committed, gets a new
            ' row. If the last row is still new from an earlier click, no second pending row is
            ' stacked. The DataRowView cast expects a DataTable-backed source; anything else
            ' throws into the empty Catch.
            If bs.Count = 0 OrElse Not CType(bs(bs.Count - 1), DataRowView).IsNew Then BindingNavigatorAddNewItem.PerformClick()
            bs.MoveLast()
            bs.EndEdit()
            bs.ResetBindings(False)
            setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' A third entry point to the same update check, with the same cursor handling.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            Me.Cursor = Cursors.AppStarting
            Web_update.Main()
            Me.Cursor = Cursors.Default
        Catch EX As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each click flips NewToolStripButton between shown and hidden; the next three handlers do the
    ''' same for the Open, Save and update buttons.
    ''' </summary>
    Private Sub NewTaskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewTaskToolStripMenuItem.Click
        If NewToolStripButton.Visible = True Then
            NewToolStripButton.Visible = False

        Else
            NewToolStripButton.Visible = True

        End If

    End Sub

    Private Sub OpenSavedQueryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSavedQueryToolStripMenuItem.Click
        If OpenToolStripButton.Visible = True Then
            OpenToolStripButton.Visible = False
        Else
            OpenToolStripButton.Visible = True

        End If
    End Sub

    Private Sub SaveTableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveTableToolStripMenuItem.Click
        If SaveToolStripButton.Visible = True Then
            SaveToolStripButton.Visible = False
        Else
            SaveToolStripButton.Visible = True

        End If
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        If btnUpdatemenu.Visible = True Then
            btnUpdatemenu.Visible = False
        Else
            btnUpdatemenu.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Despite the handler name, this only flips ExitToolStripButton's visibility. It does not
    ''' exit.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If ExitToolStripButton.Visible = True Then
            ExitToolStripButton.Visible = False
        Else
            ExitToolStripButton.Visible = True

        End If

    End Sub

    Private Sub ToolStripButton6_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Shown modally, with this form as owner.
        Dim x As New frmHello
        x.ShowDialog(Me)

    End Sub

    Private Sub SaveCurrentTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentTableToolStripMenuItem.Click
        ' Both save menu items route to btnSave, so the save logic lives in one handler.
        btnSave.PerformClick()

    End Sub

    Private Sub SaveChangesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveChangesToolStripMenuItem.Click
        btnSave.PerformClick()

    End Sub

    Private Sub lvHelp_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHome.Click

        Try

            ' The Try covers the case where the page holds a grid: the cast exception is swallowed
            ' and nothing navigates. Script error suppression is set after the navigation starts.
            CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Navigate("http://www.vendor-site.example/p/index.html")
            CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True

        Catch ex As Exception

        Finally

        End Try

    End Sub
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' These browser buttons have no Try, so on a grid page the cast throws
        ' InvalidCastException to the caller.
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).GoBack()
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True


    End Sub

    Private Sub btnForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnForward.Click
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).GoForward()
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True


    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Refresh()
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True


        ' After the reload is requested, the browser's current address is copied into
        ' txtCellContent.
        txtCellContent.Text = CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Url.ToString
    End Sub

    Private Sub btnBuscarWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuscarWeb.Click
        ' The search box text is appended as the q value of the search address.
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Navigate("https://www.google.com/?hl=en#hl=en&q=" + txtBuscar.Text)

        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True

    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStop.Click

        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).Stop()
        CType(TabControl2.SelectedTab.Controls(0), WebBrowser).ScriptErrorsSuppressed = True


    End Sub

    ''' <summary>
    ''' The two radio buttons are kept exclusive here, and the column picker is enabled only in
    ''' per-column mode.
    ''' </summary>
    Private Sub rbForAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbForAll.CheckedChanged
        If rbForAll.Checked = True Then
            rbForColumn.Checked = False
            cboRemoveDuplicates.Enabled = False
        End If
    End Sub

    Private Sub rbForColumn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbForColumn.CheckedChanged
        If rbForColumn.Checked = True Then
            rbForAll.Checked = False
            cboRemoveDuplicates.Enabled = True


        End If
    End Sub

    ''' <summary>
    ''' Reloads the table named in txttableshow with duplicate rows removed: whole rows in "for all"
    ''' mode, or one column's distinct values in column mode. If neither radio button is checked,
    ''' nothing happens.
    ''' </summary>
    Private Sub btnExecuteDuplicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecuteDuplicates.Click


        If rbForAll.Checked = True Then
            Try

                con = New SqlConnection(txthidecnn.Text)

                ' SELECT DISTINCT * compares every column, so only rows identical in all columns
                ' collapse into one.
                Dim query As String = ("Select Distinct * from " + txttableshow.Text)
                adap = New SqlDataAdapter(query, con)
                ds = New DataSet()
                con.Open()


                ' Parsed after the connection is opened; non-numeric text throws FormatException,
                ' and the Catch closes the connection.
                Dim PageCount As Integer = Convert.ToInt32(cboRowPage.Text) 'Change number to shows rows!

                ' The first Fill loads only the first page into ds. The second reads the full
                ' result into DtSet only to count it, so the query runs twice.
                adap.Fill(ds, 0, PageCount, "CustomTable")
                Dim DtSet As New DataSet()
                adap.Fill(DtSet)
                ' Example: a page size of 100 with 250 distinct rows shows "1-100 of 250 rows
                ' fetched"; with 40 rows it shows "1-40 of 40". Both cases reset the page picker
                ' and the page number to 1.
                If DtSet.Tables(0).Rows.Count <= PageCount Then
                    lblAllCount.Text = 1 & "-" & DtSet.Tables(0).Rows.Count & " of " & DtSet.Tables(0).Rows.Count & " rows fetched"
                    cboRowPage.SelectedIndex = 3
                    NumericUpDown1.Value = 1
                Else
                    lblAllCount.Text = 1 & "-" & PageCount & " of " & DtSet.Tables(0).Rows.Count & " rows fetched"
                    cboRowPage.SelectedIndex = 3
                    NumericUpDown1.Value = 1
                End If

                con.Close()
                '' Bind dt to the adapter, it's assigned the mapped table.


                dt = New DataTable()
                dt.Locale = CultureInfo.InvariantCulture
                dt = ds.Tables(0)
                ' The grid is bound to the table, then rebound to a BindingSource over it. That
                ' source is also given to BindingNavigator1, so the navigator buttons and the add
                ' and delete handlers work on this result.
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = (dt)

                Dim bs As New BindingSource()

                bs.DataSource = dt

                BindingNavigator1.BindingSource = bs

                CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                all_handler()
                ' The tab caption takes the table name. Setting txtColRow raises its TextChanged,
                ' which rewrites the text to the grid's current cell.
                TabControl2.SelectedTab.Text = txttableshow.Text
                txtColRow.Text = "C1R1"

            Catch EX As Exception
                If con IsNot Nothing Then con.Close()
            End Try

        ElseIf rbForColumn.Checked = True Then
            Try

                con = New SqlConnection(txthidecnn.Text)

                ' The chosen column name is bracketed with any ] doubled, so a name like a]b
                ' becomes [a]]b] and stays one identifier.
                Dim query As String = ("Select Distinct [" & Replace(CStr(cboRemoveDuplicates.SelectedItem), "]", "]]") & "] from " & txttableshow.Text)
                adap = New SqlDataAdapter(query, con)
                ds = New DataSet()
                con.Open()


                Dim PageCount As Integer = Convert.ToInt32(cboRowPage.Text) 'Change number to shows rows!

                ' Paging and counting work as in the whole-row branch: one paged Fill for display
                ' and one full Fill for the total.
                adap.Fill(ds, 0, PageCount, "CustomTable")
                Dim DtSet As New DataSet()
                adap.Fill(DtSet)
                If DtSet.Tables(0).Rows.Count <= PageCount Then
                    lblAllCount.Text = 1 & "-" & DtSet.Tables(0).Rows.Count & " of " & DtSet.Tables(0).Rows.Count & " rows fetched"
                    cboRowPage.SelectedIndex = 3
                    NumericUpDown1.Value = 1
                Else
                    lblAllCount.Text = 1 & "-" & PageCount & " of " & DtSet.Tables(0).Rows.Count & " rows fetched"
                    cboRowPage.SelectedIndex = 3
                    NumericUpDown1.Value = 1
                End If

                con.Close()
                '' Bind dt to the adapter, it's assigned the mapped table.


                dt = New DataTable()
                dt.Locale = CultureInfo.InvariantCulture
                dt = ds.Tables(0)
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = (dt)

                Dim bs As New BindingSource()

                bs.DataSource = dt

                BindingNavigator1.BindingSource = bs

                ' Rebinding through a fresh BindingSource replaces the navigator's earlier source,
                ' so the move, delete and add actions target this distinct result.
                CType(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
                setrownumber(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
                all_handler()
                TabControl2.SelectedTab.Text = txttableshow.Text
                txtColRow.Text = "C1R1"

            Catch EX As Exception
                ' The connection is opened before the page size is parsed and the fills run, so
                ' any failure along the way is closed here.
                If con IsNot Nothing Then con.Close()
            End Try
        End If


    End Sub
End Class
