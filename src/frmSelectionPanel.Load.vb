' Sets up the selection panel form at load and holds its Excel export, keyboard shortcuts and
' stored-table helpers. Load reads the stored connection string into txthidecnn and either shows
' frmlogin1 first or goes straight on, then calls convert_at_load, starts Timer1 and calls
' open_first or open_firstb. Save_table_Binary writes the selected tree node's name to two
' settings files as space-separated eight-digit binary groups, one bracketed and one
' single-quoted. Write_table_text turns those groups back into text in txthidetable and
' txthidetable1. Fill_AllCombos_atload reads txthidetable1, which those two methods fill, to load
' that table's column names into the column pickers.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Imports System.Security.Permissions
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient


Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load hides the browser buttons, the progress bars and the hidden text boxes that carry
    ''' connection and table state, styles both tab controls and fills the paging combos before any
    ''' connection work starts.
    ''' </summary>
    Private Sub frmSelectionPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call tooltips()

        btnBack.Visible = False
        btnForward.Visible = False
        btnHome.Visible = False
        btnRefresh.Visible = False
        btnBuscarWeb.Visible = False
        btnStop.Visible = False

        cboRemoveDuplicates.Enabled = False
        rbForAll.Checked = True
        ' TabControl2 holds the result grids, with tabs along the bottom; other methods cast
        ' SelectedTab.Controls(0) to DataGridView, so each of its pages needs a grid as its first
        ' control.
        TabControl2.Size = New Drawing.Size(896, 377)
        TabControl2.Padding = New Point(30, 5)
        TabControl2.Alignment = TabAlignment.Bottom
        TabControl2.Font = New Font("Verdana", 8, FontStyle.Bold)
        TabControl2.HotTrack = True
        TabControl2.Multiline = True
        TabControl2.ShowToolTips = True
        TabControl2.Appearance = TabAppearance.Normal


        ' One starting page with a docked grid is added so that the grid casts in KeyDown and in
        ' the export have a grid to work on; SelectedIndex 0 points at that page.
        Dim tb As New TabPage
        TabControl2.TabPages.Add(tb)
        Dim SlaveGrid As New DataGridView
        tb.Controls.Add(SlaveGrid)
        SlaveGrid.Dock = DockStyle.Fill
        SlaveGrid.BackgroundColor = Color.WhiteSmoke
        TabControl2.SelectedIndex = 0

        tb.Text = "Table 1"
        btnUpdate.Visible = False


        TabControl3.Padding = New Point(30, 5)
        TabControl3.Alignment = TabAlignment.Top
        TabControl3.Font = New Font("Verdana", 8, FontStyle.Bold)
        TabControl3.HotTrack = True
        TabControl3.Multiline = True
        TabControl3.ShowToolTips = True
        TabControl3.Appearance = TabAppearance.Normal
        ' Index 1 selects the second designed page, so TabControl3 needs at least two pages.
        TabControl3.SelectedIndex = 1

        ProgressBar1.Visible = False
        txthideplatform.Visible = False
        txthidecnn.Visible = False
        txthidetable.Visible = False
        txthidedb.Visible = False
        txthidesv.Visible = False
        txthidetable1.Visible = False
        txthidesearch.Visible = False
        btnEsc.Visible = False
        txthidecustom.Visible = False
        RadioButton4.Checked = True
        ToolStripProgressBar1.Visible = False
        btnRefreshtable.Visible = False
        lblshowuser.ForeColor = Color.Chocolate

        cbHeaderCol.Checked = True
        cbHeaderImport.Checked = True
        cbCommaImport.Checked = True


        btnTsql1.Visible = False
        TabControl1.Visible = False
        lblquery.Visible = False
        txt.Visible = False
        btnExecute.Enabled = False


        PictureBox3.Visible = False
        ToolStripButton2.Visible = False


        ' The array holds only this form, so the loop attaches the FormClosing handler once.
        Dim My_Forms() As Form = {Me}
        Dim iForm As Form


        For Each iForm In My_Forms
            AddHandler iForm.FormClosing, AddressOf frmSelectionPanel_FormClosing
        Next

        ' The integers are converted to strings when the array is built, so the combo lists text
        ' items.
        Dim cbsize() As String = {50, 100, 250, 500, 750, 1000, 1500, 2000, 2500, 5000, 10000}
        cbotop.DataSource = cbsize.ToArray()



        Dim cbsize1() As String = {5, 10, 20, 50, 100, 250, 500, 750, 1000}
        cboRowPage.DataSource = cbsize1.ToArray()
        ' Index 3 of the rows-per-page list is "50".
        cboRowPage.SelectedIndex = 3


        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "yyyy/MM/dd"
        DateTimePicker1.Visible = False

        ' The relative path is resolved against the process's current directory.
        Dim fileReadername As String = "My settings\Cfg\NORVEDEX_Cnn.ini"

        If fileReadername IsNot Nothing = True Then

            ' The whole file is taken as the connection string with no trimming, so a trailing
            ' line break stays part of it.
            Using sr As StreamReader = New StreamReader(fileReadername)
                Dim strContents As String = sr.ReadToEnd()
                txthidecnn.Text = strContents

            End Using

            ' An empty file means no saved connection, so the form is shown first and can own the
            ' modal login dialog, and open_first runs after that dialog closes; with a stored
            ' string, open_firstb is used instead. In both paths convert_at_load, Timer1 and the
            ' red bar colour come before the open call, and all_handler comes last.
            If txthidecnn.Text = "" Then

                Show()
                Dim frm As New frmlogin1
                frm.ShowDialog(Me)
                Call convert_at_load()
                Timer1.Start()
                ChangeProgBarColor(ProgressBar1, ProgressBarColor.Red)
                open_first()
                all_handler()

            Else


                Call convert_at_load()
                Timer1.Start()
                ChangeProgBarColor(ProgressBar1, ProgressBarColor.Red)
                open_firstb()
                all_handler()

            End If
        End If

    End Sub

    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's reference count; setting obj to Nothing clears
    ''' only this ByVal parameter and not the caller's variable. Any exception is ignored, and
    ''' GC.Collect runs either way.
    ''' </summary>
    Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub xlsexport_Slow()
        Try
            Dim inti As Integer
            Dim intj As Integer
            Dim oMissing As Object = System.Reflection.Missing.Value
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.FileName = "ELRANEX SQL"
            saveFileDialog1.DefaultExt = ".xlsx"
            saveFileDialog1.Filter = "ELRANEX SQL (*.xlsx)|*.xlsx"
            saveFileDialog1.RestoreDirectory = True
            ContenuData.Close()
            ' Cancelling the dialog skips the export entirely.
            If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                '-> Tester si Excel est installé
                Dim oExcel As New Microsoft.Office.Interop.Excel.Application
                '-> On utilise un seul classeur
                Dim oBook As Microsoft.Office.Interop.Excel.Workbook
                '-> Notre feuille
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
                Dim newstyle As Microsoft.Office.Interop.Excel.Style
                '-> On traite un nouveau document
                oBook = oExcel.Workbooks.Add(oMissing)
                '-> Il contiendra une feuille
                oSheet = oBook.Sheets("Sheet1")
                With oSheet
                    .Visible = Microsoft.Office.Interop.Excel.XlSheetVisibility.xlSheetVisible
                End With
                'Creating Styles'
                newstyle = oSheet.Application.ActiveWorkbook.Styles.Add("NewStyle")
                newstyle.Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.Gainsboro)

                ' Rows 0 to RowCount-2 are exported, so the grid's last row is left out. Headers
                ' go to Excel row 2 and data starts at row 3, so grid cell (row 0, column 0) lands
                ' in cell (3,1). The innermost loop rewrites the header row and the title in
                ' column 15 on each pass. A cell whose Value is Nothing makes ToString throw, and
                ' the Catch shows the message.
                For inti = 0 To CType(TabControl2.SelectedTab.Controls(0), DataGridView).RowCount - 2
                    For intj = 0 To CType(TabControl2.SelectedTab.Controls(0), DataGridView).ColumnCount - 1
                        '-> Afficher le nom des champs
                        For intk As Integer = 1 To CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns.Count
                            oSheet.Cells(2, intk) = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Columns(intk - 1).HeaderText
                            oSheet.Cells(inti + 3, intj + 1) = CType(TabControl2.SelectedTab.Controls(0), DataGridView).Item(intj, inti).Value.ToString
                            oSheet.Cells(1, 15).Font.Color = ColorTranslator.ToOle(Color.Chocolate)
                            oSheet.Cells(1, 15).Font.Bold = True
                            oSheet.Cells(1, 15).Font.Size = 20
                            oSheet.Cells(1, 15).MergeArea.Value = "ELRANEX SQL - Export"
                            oSheet.Cells(2, intk).Font.Color = ColorTranslator.ToOle(Color.Yellow)
                            oSheet.Cells(2, intk).Font.Bold = True
                            oSheet.Cells(2, intk).Font.Size = 12
                            oSheet.Cells(2, intk).Style = "NewStyle"
                            oSheet.Cells(2, intk).Borders.Color = ColorTranslator.ToOle(Color.GreenYellow)

                        Next
                    Next
                Next
                '-> Sauvegarder le document
                oSheet.SaveAs(saveFileDialog1.FileName)
                '-> Fermer le document
                oBook.Close(True, oMissing, oMissing)
                '-> Quitter Excel
                oExcel.Quit()
                '-> Libérer la mémoire utilisée
                releaseObject(oSheet)
                ' Sheet, workbook and application are released innermost first, after Quit.
                releaseObject(oBook)
                releaseObject(oExcel)
                GC.Collect()
                MsgBox("The current table " & txttableshow.Text & " has successfully been saved to " & saveFileDialog1.FileName, vbInformation + vbOKOnly, "Export info")
                Me.Cursor = Cursors.Default

            End If
        Catch ex As Exception
            MsgBox("Error exporting to Excel" & vbCrLf & "Cause : " & ex.Message, vbExclamation + vbOKOnly, "Export info")
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub AboutToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        Dim About As New About
        About.Show()
    End Sub

    ''' <summary>
    ''' Errors from add_brw are swallowed, so a failed browser open shows no message.
    ''' </summary>
    Private Sub WebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs)

        Try

            add_brw()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' End stops execution of the whole application at once.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs)

        End

    End Sub


    ''' <summary>
    ''' Shortcuts are tested top to bottom in a single ElseIf chain, so Ctrl+Alt combinations match
    ''' before the Ctrl-only ones. Ctrl+Alt+S therefore saves the query table instead of clicking
    ''' Save. Any Ctrl+V, with or without Alt, reaches PasteData at the first Ctrl+V test.
    ''' </summary>
    Private Sub frmSelectionPanel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.D1 Then
            Try
                Dim result4 As DialogResult
                result4 = MessageBox.Show("Do you want to change Server?", "Server connection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                ' Yes opens a new login form without a dialog and hides this form instead of
                ' closing it, so this form's state stays in memory.
                If result4 = DialogResult.Yes Then
                    Dim frmlogin1 As New frmlogin1
                    frmlogin1.Show()
                    Me.Hide()
                End If

            Catch ex As Exception

            End Try

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.D2 Then
            ' Ctrl+Alt+2 runs the same steps as Ctrl+Alt+1; only the prompt text differs.
            Try
                Dim result5 As DialogResult
                result5 = MessageBox.Show("Do you want to change database?", "Server connection", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If result5 = DialogResult.Yes Then
                    Dim frmlogin1 As New frmlogin1
                    frmlogin1.Show()
                    Me.Hide()
                End If

            Catch ex As Exception

            End Try

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.E Then

            faster_export()

        ElseIf e.Alt AndAlso e.KeyCode = Keys.P Then

            Dim macro As String = "powershell.exe"
            Process.Start(macro)

        ElseIf e.Alt AndAlso e.KeyCode = Keys.F2 Then

            Dim frmchart As New frmchart
            frmchart.Show()

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.S Then

            save_querytable()

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.D7 Then

            open_querytable()

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.D8 Then

            open_tsql()

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.D9 Then

            open_tsql()
            open_query()

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.T Then

            add_table()

        ElseIf e.Control AndAlso e.Alt AndAlso e.KeyCode = Keys.R Then

            remove_table()

        ElseIf e.Control AndAlso e.KeyCode = Keys.V Then

            PasteData()

        ElseIf e.KeyCode = Keys.F1 Then

            Call add_brw()

        ElseIf e.Control AndAlso e.KeyCode = Keys.C Then

            ContenuData.Close()
            CopyToClipboard()

        ElseIf e.Control AndAlso e.KeyCode = Keys.V Then

            ContenuData.Close()
            PasteClipboardValue()

        ElseIf e.Control AndAlso e.KeyCode = Keys.D Then
            ' Ctrl+D writes an empty string into each selected cell of the current tab's grid,
            ' while Delete below restores each cell's DefaultNewRowValue.
            ContenuData.Close()
            For Each cell As DataGridViewCell In CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells
                cell.Value = String.Empty
            Next

        ElseIf e.KeyCode = Keys.Delete Then


            ' With no cells selected, Delete does nothing.
            If CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells.Count > 0 Then
                For Each cell As DataGridViewCell In CType(TabControl2.SelectedTab.Controls(0), DataGridView).SelectedCells

                    cell.Value = cell.DefaultNewRowValue


                Next
            End If

        ElseIf e.KeyCode = Keys.F5 Then

            btnReload.PerformClick()

        ElseIf e.Control AndAlso e.KeyCode = Keys.S Then

            btnSave.PerformClick()

        End If


    End Sub


    ''' <summary>
    ''' Each file's content has every character other than 0 and 1 stripped, each eight digits
    ''' become one byte, and the bytes are read as ASCII. For example, 16 digits give CInt(16/8 - 1)
    ''' = 1 as the upper bound, so two bytes and two characters result. An empty file gives an upper
    ''' bound of -1, an empty array and an empty string. With a digit count that is not a multiple
    ''' of eight, trailing digits can be dropped or Substring can run past the end. A missing file
    ''' throws from StreamReader, and this method does not catch it.
    ''' </summary>
    Private Sub Write_table_text()

        Dim fileReadername As String = "My settings\Cfg\NORVEDEX_Table.ini"
        Using sr As StreamReader = New StreamReader(fileReadername)
            Dim strContents As String = sr.ReadToEnd()
            txthidetable.Text = strContents.ToString()
        End Using
        If fileReadername IsNot Nothing = True Then

            Dim sDecoded As String = Nothing

            Dim sBinary As String = Regex.Replace(txthidetable.Text, "[^01]", "")
            Dim bits(CInt(sBinary.Length() / 8 - 1)) As Byte
            For i = 0 To bits.Length - 1
                bits(i) = Convert.ToByte(sBinary.Substring(i * 8, 8), 2)
            Next
            sDecoded = ASCIIEncoding.ASCII.GetString(bits)
            txthidetable.Text = sDecoded

        End If
        ' The second file gives back the single-quoted form that Fill_AllCombos_atload expects.
        Dim fileReadername1 As String = "My settings\Cfg\NORVEDEX_Table1.ini"
        Using sr As StreamReader = New StreamReader(fileReadername1)
            Dim strContents As String = sr.ReadToEnd()
            txthidetable1.Text = strContents.ToString()
        End Using
        If fileReadername1 IsNot Nothing = True Then

            Dim sDecoded As String = Nothing

            Dim sBinary As String = Regex.Replace(txthidetable1.Text, "[^01]", "")
            Dim bits(CInt(sBinary.Length() / 8 - 1)) As Byte
            For i = 0 To bits.Length - 1
                bits(i) = Convert.ToByte(sBinary.Substring(i * 8, 8), 2)
            Next
            sDecoded = ASCIIEncoding.ASCII.GetString(bits)
            txthidetable1.Text = sDecoded

        End If

    End Sub

    ''' <summary>
    ''' Each byte becomes Convert.ToString(b, 2) padded to eight digits, followed by a space. A
    ''' three-character node name becomes five bytes with its brackets, so 45 characters are
    ''' written. StreamWriter replaces each file's content. Any exception, such as from having no
    ''' selected node, is swallowed, and files not yet written keep their old content.
    ''' </summary>
    Private Sub Save_table_Binary()
        Try
            Dim sEncoded As String = Nothing
            Dim sb As New StringBuilder
            Dim thebyte As Byte
            ' Write_table_text gives this bracketed form back from NORVEDEX_Table.ini. ASCII
            ' encoding stores characters outside ASCII as "?", so such a name does not come back
            ' unchanged.
            Dim abyte() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes("[" & TreeView1.SelectedNode.Text & "]")

            For Each thebyte In abyte
                sb.Append(Convert.ToString(thebyte, 2).PadLeft(8, "0"))  'pad binary number so it can atleast be worth 1 byte (8bits)
                sb.Append(" ")  'spacing between the bytes makes it easier on the eyes and also works as a delimiter if necessary :)
            Next
            sEncoded = sb.ToString.Substring(0, sb.ToString.Length() - 0)
            txthidetable.Text = sEncoded

            Using sw As StreamWriter = New StreamWriter("My settings\Cfg\NORVEDEX_Table.ini")
                sw.Write(txthidetable.Text.ToCharArray())
                sw.Close()
            End Using

            Dim fileReadername As String = "My settings\Cfg\NORVEDEX_Table1.ini"

            If fileReadername IsNot Nothing = True Then

                Dim sEncoded1 As String = Nothing
                Dim sb1 As New StringBuilder
                Dim thebyte1 As Byte
                ' The quoted form goes to the second file and is what Fill_AllCombos_atload reads
                ' through txthidetable1.
                Dim abyte1() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes("'" & TreeView1.SelectedNode.Text & "'")

                For Each thebyte1 In abyte1
                    sb1.Append(Convert.ToString(thebyte1, 2).PadLeft(8, "0"))  'pad binary number so it can atleast be worth 1 byte (8bits)
                    sb1.Append(" ")  'spacing between the bytes makes it easier on the eyes and also works as a delimiter if necessary :)
                Next
                sEncoded1 = sb1.ToString.Substring(0, sb1.ToString.Length() - 0)
                txthidetable1.Text = sEncoded1

                Using sw As StreamWriter = New StreamWriter("My settings\Cfg\NORVEDEX_Table1.ini")
                    sw.Write(txthidetable1.Text.ToCharArray())
                    sw.Close()
                End Using

            End If

        Catch ex As Exception

        Finally

        End Try

    End Sub


    ''' <summary>
    ''' Loads the column names of the stored table into ten pickers. con and adap are fields shared
    ''' with other methods, and this method replaces both.
    ''' </summary>
    Private Sub Fill_AllCombos_atload()
        Try
            Dim sText As String
            Dim ds As DataSet
            Dim dt As DataTable

            con = New SqlConnection(txthidecnn.Text)

            Dim tableName As String = txthidetable1.Text
            ' Surrounding single quotes are removed and doubled quotes become single ones, so
            ' 'a''b' becomes a'b. A name without both outer quotes is used as it stands.
            If tableName.Length >= 2 AndAlso tableName.StartsWith("'") AndAlso tableName.EndsWith("'") Then
                tableName = tableName.Substring(1, tableName.Length - 2).Replace("''", "'")
            End If

            ' The name goes in as a parameter. The query joins sysobjects to syscolumns on id,
            ' keeps only user tables (xtype 'u') and sorts by column name, so every picker lists
            ' columns alphabetically. A name that matches no user table gives zero rows, which
            ' leaves the pickers empty after they are cleared.
            sText = "select syscolumns.name as [Column] from sysobjects, syscolumns where(sysobjects.id = syscolumns.id)and   sysobjects.xtype = 'u'and   sysobjects.name = @tableName order by syscolumns.name"
            con.Open()
            ds = New DataSet
            adap = New SqlDataAdapter(sText, con)
            adap.SelectCommand.Parameters.AddWithValue("@tableName", tableName)
            adap.Fill(ds, "CustomTable")
            dt = ds.Tables(0)


            ' Clearing before the loop keeps repeated calls from adding duplicates. An exception
            ' raised before this point, such as a failed Open, leaves the old items in place
            ' because the Catch is empty.
            ToolStripComboBox12.Items.Clear()
            ToolStripComboBox14.Items.Clear()
            ToolStripComboBox11.Items.Clear()
            ToolStripComboBox13.Items.Clear()
            ToolStripComboBox5.Items.Clear()
            ToolStripComboBox6.Items.Clear()
            ToolStripComboBox7.Items.Clear()
            ToolStripComboBox8.Items.Clear()
            ComboBox1.Items.Clear()
            cboRemoveDuplicates.Items.Clear()
            'add to coumns combobox
            For Each dr1 As DataRow In dt.Rows

                ComboBox1.Items.Add(dr1(0))
                ToolStripComboBox12.Items.Add(dr1(0))
                ToolStripComboBox14.Items.Add(dr1(0))
                ToolStripComboBox11.Items.Add(dr1(0))
                ToolStripComboBox13.Items.Add(dr1(0))
                ToolStripComboBox5.Items.Add(dr1(0))
                ToolStripComboBox6.Items.Add(dr1(0))
                ToolStripComboBox7.Items.Add(dr1(0))
                ToolStripComboBox8.Items.Add(dr1(0))
                cboRemoveDuplicates.Items.Add(dr1(0))
            Next

        Catch ex As Exception

        End Try

    End Sub


End Class
