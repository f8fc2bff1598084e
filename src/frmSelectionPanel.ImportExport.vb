' Imports delimited text files into the grid on the selected tab of TabControl2 and exports that
' grid back to text. It also handles toolbar actions and widens the tab area over the left panel.
' The import buttons read two pairs of checkboxes, header or not and comma or full stop, and pick
' one of eight routines. Each routine shows a file dialog, passes the chosen file to import_data
' and binds the returned DataTable to the grid. import_data also copies the rows into
' ds.Tables(0), and add_pending_row runs after each import attempt. Nearly every handler assumes
' the selected tab's first control is a DataGridView.
Imports System.IO

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the grid on the selected tab through export_to_text_without, the same routine
    ''' btnExportTxt uses when cbWithoutHeader is ticked. The DirectCast throws InvalidCastException
    ''' if that tab's first control is not a DataGridView, and nothing here catches it.
    ''' </summary>
    Private Sub WithoutHeaderColumnsToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles WithoutHeaderColumnsToolStripMenuItem2.Click
        export_to_text_without(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
    End Sub

    ''' <summary>
    ''' End stops the whole application at once. FormClosing and FormClosed handlers of open forms
    ''' do not run, and no save is attempted first.
    ''' </summary>
    Private Sub ExitToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripButton.Click
        End
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        save_changes_table()
    End Sub

    ''' <summary>
    ''' The executable name is relative, so where it is found depends on the process's current
    ''' directory. Any failure to start it is swallowed without a message.
    ''' </summary>
    Private Sub NewToolStripButton_Click(sender As Object, e As EventArgs) Handles NewToolStripButton.Click
        Try
            Dim myPath = "PRO ELRANEX SQL.exe"
            Process.Start(myPath)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        open_querytable()
    End Sub


    ''' <summary>
    ''' The two export checkboxes untick each other but can both be left unticked, which is the case
    ''' the Else branch reports. The header export is tested first.
    ''' </summary>
    Private Sub btnExportTxt_Click(sender As Object, e As EventArgs) Handles btnExportTxt.Click
        If cbHeaderCol.Checked = True Then
            export_to_text(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
        ElseIf cbWithoutHeader.Checked = True Then
            export_to_text_without(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
        Else
            MsgBox("Select at least one option to export the current table", MsgBoxStyle.Exclamation, "Export info")
        End If
    End Sub


    ''' <summary>
    ''' The eight import routines below differ only in the dialog filter and in the header flag and
    ''' delimiter passed to import_data. This one reads a .csv with no header line, split on commas.
    ''' Cancel leaves both the grid and ds untouched, and only FileName, the first file chosen, is
    ''' imported.
    ''' </summary>
    Private Sub import_csv_coma_withoutheaders()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Comma Separated File (*.csv)|*.csv"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                ' By the time import_data returns, it has already appended the parsed rows to
                ' ds.Tables(0). A failure in the cast or binding below does not take them back
                ' out.
                dt = import_data(fileToOpen.FileName, False, ",")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            ' Styling runs after binding because DataSource replaces the grid's rows. Each bound
            ' row gets the grey look.
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            ' Errors from import_data end here with this message rather than in the button's
            ' Catch, so add_pending_row still runs afterwards. These include a missing file, a
            ' repeated header name or a line with more fields than columns.
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as import_csv_coma_withoutheaders, but the first line of the file supplies the
    ''' column names and is not imported as data.
    ''' </summary>
    Private Sub import_csv_coma_headers()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Comma Separated File (*.csv)|*.csv"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                ' Example: a file with the lines "id,name" and "1,Ann" gives columns id and name
                ' and one row holding "1" and "Ann".
                dt = import_data(fileToOpen.FileName, True, ",")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Splits on a full stop instead of a comma, so "a.b.c" gives three fields while commas stay
    ''' inside the field text.
    ''' </summary>
    Private Sub import_csv_point_headers()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Comma Separated File (*.csv)|*.csv"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                dt = import_data(fileToOpen.FileName, True, ".")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Full-stop delimiter with no header line: every line, the first included, becomes a data row.
    ''' </summary>
    Private Sub import_csv_point_withoutheaders()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Comma Separated File (*.csv)|*.csv"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                dt = import_data(fileToOpen.FileName, False, ".")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Text-file variant: only the dialog filter differs, and parsing is identical to the .csv
    ''' routine with the same header flag and delimiter.
    ''' </summary>
    Private Sub import_txt_Header_point()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Text files (*.txt)|*.txt"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                dt = import_data(fileToOpen.FileName, True, ".")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Text file, no header line, fields split on a full stop.
    ''' </summary>
    Private Sub import_txt_withoutHeader_point()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Text files (*.txt)|*.txt"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                dt = import_data(fileToOpen.FileName, False, ".")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Text file, first line gives the column names, fields split on commas.
    ''' </summary>
    Private Sub import_txt_comma_header()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Text files (*.txt)|*.txt"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                dt = import_data(fileToOpen.FileName, True, ",")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Text file, no header line, fields split on commas.
    ''' </summary>
    Private Sub import_txt_comma_withoutheader()
        Try
            Dim fileToOpen As OpenFileDialog
            fileToOpen = New OpenFileDialog()
            With fileToOpen
                .FileName = ""
                .Filter = "Text files (*.txt)|*.txt"
                .Multiselect = True
                .RestoreDirectory = True
            End With
            Dim dt As DataTable
            If (fileToOpen.ShowDialog = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            Else
                dt = import_data(fileToOpen.FileName, False, ",")
            End If
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            For Each row As DataGridViewRow In DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Rows
                If DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Black
                    row.DefaultCellStyle.BackColor = Color.LightGray
                    row.DefaultCellStyle.SelectionBackColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            MsgBox("The file cannot be imported" & vbCrLf & _
                   "Cause : " & ex.Message())
        End Try
    End Sub


    ''' <summary>
    ''' Reads the whole file, splits it into lines and each line into fields on delimiter, and
    ''' returns the table for binding. As a side effect it copies the non-empty rows into
    ''' ds.Tables(0). Every cell is stored as a string. No quote handling is done, so a quoted field
    ''' that contains the delimiter is still split.
    ''' </summary>
    Public Function import_data(ByVal filename As String, ByVal header As Boolean, ByVal delimiter As String) As DataTable
        Dim dt As New DataTable
        ' Read the contents of the file into an array of lines
        Dim Sr As New IO.StreamReader(filename)
        ' A StreamReader created without an encoding reads UTF-8 and follows a byte-order mark if
        ' the file has one.
        Dim Contents = Sr.ReadToEnd()
        Sr.Close()
        Dim lines() As String
        ' Splitting on Environment.NewLine (CR LF on Windows) means a file with bare LF endings is
        ' read as one single line. A final line break ends the last line and adds no empty line.
        If Contents.EndsWith(Environment.NewLine) Then Contents = Contents.Remove(Contents.Length - Environment.NewLine.Length)
        lines = Contents.Split(New String() {Environment.NewLine}, StringSplitOptions.None)

        If lines.Count = -1 Then
            Return Nothing
        End If
        Dim i As Integer = 0

        ' Build columns up based on the first line of the CSV
        ' Note: When binding the column name is the Caption field not the ColumnName field
        ' we are going to build the Column name as Column+index so each column is unique
        For Each row In lines(0).Split(New String() {delimiter}, StringSplitOptions.None)
            ' The first line fixes the column count for the whole table. With header set, its
            ' fields become column names, so a repeated name makes Columns.Add throw
            ' DuplicateNameException. Without it, three fields give the names Column0 to Column2
            ' and the captions Column1 to Column3.
            If header Then
                dt.Columns.Add(row)
                dt.Columns(i).Caption = row
            Else
                dt.Columns.Add(String.Format("Column{0}", i))
                dt.Columns(i).Caption = String.Format("Column{0}", i + 1)
            End If
            i = i + 1
        Next
        ' Starting at the first line, add a new row for each line of the file
        ' and split again assigning each 'cell' to it's respective 'column'
        ' (this is where <i> is important)
        If header Then
            For cpt = 1 To lines.Count - 1
                Dim r As DataRow = dt.NewRow
                i = 0
                ' Fields fill columns left to right. With three columns, "1,2" leaves the third
                ' cell DBNull, while "1,2,3,4" makes r(3) throw IndexOutOfRangeException. That
                ' aborts the import before anything reaches ds.
                For Each row In lines(cpt).Split(New String() {delimiter}, StringSplitOptions.None)
                    r(i) = row
                    i = i + 1
                Next
                dt.Rows.Add(r)
            Next
        Else

            ' Without a header every line is data, starting at index 0.
            For cpt = 0 To lines.Count - 1
                Dim r As DataRow = dt.NewRow
                i = 0
                For Each row In lines(cpt).Split(New String() {delimiter}, StringSplitOptions.None)
                    r(i) = row
                    i = i + 1
                Next
                dt.Rows.Add(r)
            Next
        End If

        ' The rows also go into the current table by column order, so that Save inserts them
        ' (the grid shows dt, which Save does not read). An empty line is no row of the table.
        For Each r As DataRow In dt.Rows
            ' A row is copied only if some cell is neither DBNull nor empty. A blank line splits
            ' to one empty field with the rest DBNull, so it shows in the grid but is not copied.
            ' ItemArray goes into ds.Tables(0) by position and is converted to that table's column
            ' types. Extra values or a value that cannot be converted make Rows.Add throw, and any
            ' rows already added stay.
            If r.ItemArray.Any(Function(v) Not IsDBNull(v) AndAlso v <> "") Then ds.Tables(0).Rows.Add(r.ItemArray)
        Next

        ' Return the result
        Return dt
    End Function


    ''' <summary>
    ''' The CheckedChanged handlers below keep each pair to at most one tick. This picks among the
    ''' four .csv routines and shows the message when either pair has nothing ticked.
    ''' </summary>
    Private Sub btnImportCSV_Click(sender As Object, e As EventArgs) Handles btnImportCSV.Click
        Try
            If cbHeaderImport.Checked = True AndAlso cbCommaImport.Checked = True Then
                import_csv_coma_headers()
            ElseIf cbHeaderImport.Checked = True AndAlso cbPointImport.Checked = True Then
                import_csv_point_headers()
            ElseIf cbWithoutHeaderImport.Checked = True AndAlso cbCommaImport.Checked = True Then
                import_csv_coma_withoutheaders()
            ElseIf cbWithoutHeaderImport.Checked = True AndAlso cbPointImport.Checked = True Then
                import_csv_point_withoutheaders()
            Else
                MsgBox("Select at least two options", MsgBoxStyle.Exclamation, "Import info")
            End If
            ' add_pending_row runs after every branch, including a cancelled dialog, a failed
            ' import and the "Select at least two options" message.
            add_pending_row(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
        Catch ex As Exception
            MsgBox("Import cannot be performed" & vbCrLf & _
                   "Cause : " & ex.Message(), MsgBoxStyle.Exclamation, "Import info")

        End Try
       
    End Sub

    ''' <summary>
    ''' Same checkbox logic as btnImportCSV_Click, mapped to the four .txt routines.
    ''' </summary>
    Private Sub btnImportText_Click(sender As Object, e As EventArgs) Handles btnImportText.Click
        Try
            If cbHeaderImport.Checked = True AndAlso cbCommaImport.Checked = True Then
                import_txt_comma_header()
            ElseIf cbHeaderImport.Checked = True AndAlso cbPointImport.Checked = True Then
                import_txt_Header_point()
            ElseIf cbWithoutHeaderImport.Checked = True AndAlso cbCommaImport.Checked = True Then
                import_txt_comma_withoutheader()
            ElseIf cbWithoutHeaderImport.Checked = True AndAlso cbPointImport.Checked = True Then
                import_txt_withoutHeader_point()
            Else
                MsgBox("Select at least two options", MsgBoxStyle.Exclamation, "Import info")
            End If
            add_pending_row(CType(TabControl2.SelectedTab.Controls(0), DataGridView))
        Catch ex As Exception
            MsgBox("Import cannot be performed" & vbCrLf & _
                   "Cause : " & ex.Message(), MsgBoxStyle.Exclamation, "Import info")
        End Try
    End Sub

    ''' <summary>
    ''' Each checkbox pair works like a radio pair that can also be fully cleared. Ticking one
    ''' unticks its partner, whose handler then sees Checked False and does nothing, so the events
    ''' do not loop. The same pattern is used for the three pairs below.
    ''' </summary>
    Private Sub cbHeaderCol_CheckedChanged(sender As Object, e As EventArgs) Handles cbHeaderCol.CheckedChanged
        If cbHeaderCol.Checked = True Then
            cbWithoutHeader.Checked = False
        End If
    End Sub

    Private Sub cbWithoutHeader_CheckedChanged(sender As Object, e As EventArgs) Handles cbWithoutHeader.CheckedChanged
        If cbWithoutHeader.Checked = True Then
            cbHeaderCol.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Import delimiter pair: full stop versus comma.
    ''' </summary>
    Private Sub cbPointImport_CheckedChanged(sender As Object, e As EventArgs) Handles cbPointImport.CheckedChanged
        If cbPointImport.Checked = True Then
            cbCommaImport.Checked = False
        End If
    End Sub

    Private Sub cbCommaImport_CheckedChanged(sender As Object, e As EventArgs) Handles cbCommaImport.CheckedChanged
        If cbCommaImport.Checked = True Then
            cbPointImport.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Import header pair, separate from the export pair cbHeaderCol and cbWithoutHeader.
    ''' </summary>
    Private Sub cbHeaderImport_CheckedChanged(sender As Object, e As EventArgs) Handles cbHeaderImport.CheckedChanged
        If cbHeaderImport.Checked = True Then
            cbWithoutHeaderImport.Checked = False

        End If
    End Sub

    Private Sub cbWithoutHeaderImport_CheckedChanged(sender As Object, e As EventArgs) Handles cbWithoutHeaderImport.CheckedChanged
        If cbWithoutHeaderImport.Checked = True Then
            cbHeaderImport.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Both the Click and SelectedIndexChanged events of this box lead here, so avg runs on either
    ''' one.
    ''' </summary>
    Private Sub ToolStripComboBox14_Click(sender As Object, e As EventArgs) Handles ToolStripComboBox14.Click, ToolStripComboBox14.SelectedIndexChanged
        Dim number As Integer
        number = ToolStripComboBox14.SelectedIndex
        avg()
    End Sub

    ''' <summary>
    ''' Same pattern as the box above, running sum.
    ''' </summary>
    Private Sub ToolStripComboBox12_Click(sender As Object, e As EventArgs) Handles ToolStripComboBox12.Click, ToolStripComboBox12.SelectedIndexChanged
        Dim number As Integer
        number = ToolStripComboBox12.SelectedIndex
        sum()
    End Sub

    ''' <summary>
    ''' Same pattern, running min.
    ''' </summary>
    Private Sub ToolStripComboBox11_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox11.Click, ToolStripComboBox11.SelectedIndexChanged
        Dim number As Integer
        number = ToolStripComboBox11.SelectedIndex
        min()
    End Sub

    ''' <summary>
    ''' Same pattern, running max.
    ''' </summary>
    Private Sub ToolStripComboBox13_Click_1(sender As Object, e As EventArgs) Handles ToolStripComboBox13.Click, ToolStripComboBox13.SelectedIndexChanged
        Dim number As Integer
        number = ToolStripComboBox13.SelectedIndex
        max()
    End Sub

    ''' <summary>
    ''' Hands the room of the left panel to the tab area. TabControl2 moves to x = 30 and grows by
    ''' 205 pixels, Panel4 and TreeView1 are hidden, and ToolStripButton1 is swapped for
    ''' ToolStripButton2. Nothing checks whether the panel is already closed, so a second call
    ''' widens TabControl2 by another 205.
    ''' </summary>
    Private Sub open_panel_left()
        Try
            ' The first matching branch wins; a browser tab's control is no grid, so the WebBrowser
            ' branches follow. When TabControl1 is visible, it is moved and
            ' sized to match TabControl2. Otherwise TabControl2 is placed at y = 179, and pnlCount
            ' and the Tsql buttons are adjusted instead.
            If TryCast(TabControl2.SelectedTab.Controls(0), DataGridView)?.Visible = True AndAlso TabControl1.Visible = True Then
                ' Example: a 700-pixel TabControl2 becomes 905 wide, and TabControl1 is set to 905
                ' as well. The grid is sized to 895 before Dock Fill lets the tab page lay it out.
                TabControl2.Width = TabControl2.Width + 205
                TabControl2.Location = New Point(30, TabControl2.Location.Y)
                TabControl1.Location = New Point(30, TabControl1.Location.Y)
                TabControl1.Width = TabControl2.Width
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Width = TabControl2.Width - 10
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).ScrollBars = ScrollBars.Both
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Dock = DockStyle.Fill
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).BackgroundColor = Color.WhiteSmoke
                ToolStrip1.Size = New System.Drawing.Size(25, 25)
                ToolStripButton1.Visible = False
                ToolStripButton2.Visible = True
                Panel4.Visible = False
                TreeView1.Visible = False
            ElseIf TryCast(TabControl2.SelectedTab.Controls(0), DataGridView)?.Visible = True Then
                TabControl2.Width = TabControl2.Width + 205
                TabControl2.Location = New Point(30, 179)
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Width = TabControl2.Width - 10
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).ScrollBars = ScrollBars.Both
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).Dock = DockStyle.Fill
                DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).BackgroundColor = Color.WhiteSmoke
                ToolStrip1.Size = New System.Drawing.Size(25, 25)
                pnlCount.Location = New Point(30, pnlCount.Location.Y)
                ToolStripButton1.Visible = False
                ToolStripButton2.Visible = True
                Panel4.Visible = False
                TreeView1.Visible = False
                btnTsql.Visible = False
                btnTsql1.Visible = False
            ElseIf DirectCast(TabControl2.SelectedTab.Controls(0), WebBrowser).Visible = True AndAlso TabControl1.Visible = True Then
                TabControl2.Width = TabControl2.Width + 205
                TabControl2.Location = New Point(30, TabControl2.Location.Y)
                TabControl1.Location = New Point(30, TabControl1.Location.Y)
                TabControl1.Width = TabControl2.Width
                DirectCast(TabControl2.SelectedTab.Controls(0), WebBrowser).Width = TabControl2.Width - 10
                DirectCast(TabControl2.SelectedTab.Controls(0), WebBrowser).Dock = DockStyle.Fill
                ToolStrip1.Size = New System.Drawing.Size(25, 25)
                ToolStripButton1.Visible = False
                Panel4.Visible = False
                TreeView1.Visible = False
                ToolStripButton2.Visible = True
            ElseIf DirectCast(TabControl2.SelectedTab.Controls(0), WebBrowser).Visible = True Then
                TabControl2.Width = TabControl2.Width + 205
                TabControl2.Location = New Point(30, 179)
                DirectCast(TabControl2.SelectedTab.Controls(0), WebBrowser).Width = TabControl2.Width - 10
                DirectCast(TabControl2.SelectedTab.Controls(0), WebBrowser).Dock = DockStyle.Fill
                ToolStrip1.Size = New System.Drawing.Size(25, 25)
                pnlCount.Location = New Point(30, pnlCount.Location.Y)
                ToolStripButton1.Visible = False
                Panel4.Visible = False
                TreeView1.Visible = False
                ToolStripButton2.Visible = True
                btnTsql.Visible = False
                btnTsql1.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Sub


End Class
