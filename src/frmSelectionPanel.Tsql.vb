Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

#Region "T-SQL pane"
    ''' <summary>
    ''' Shows TabControl1 under the result tabs: TabControl2 gives up the height TabControl1 takes,
    ''' and btnTsql1 (close) replaces btnTsql (open).
    ''' </summary>
    Private Sub open_tsql()
        ' The menu item and Ctrl+Alt+8 call this while the pane is open too.
        If TabControl1.Visible = True Then Exit Sub
        ' Lines up the pane's left edge with the result tabs while keeping its own vertical
        ' position.
        TabControl1.Location = New Point(TabControl2.Location.X, TabControl1.Location.Y)
        TabControl1.Width = TabControl2.Width
        ' TabControl2 shrinks by exactly the pane's height, so close_tsql can give back the same
        ' amount. For example, 500-high tabs with a 150-high pane leave 350.
        TabControl2.Height -= TabControl1.Height
        TabControl1.Visible = True
        btnTsql.Visible = False
        btnTsql1.Visible = True
    End Sub

    ''' <summary>
    ''' Has no visibility check, so it must run only while the pane is open. Each call adds
    ''' TabControl1.Height back to TabControl2.
    ''' </summary>
    Private Sub close_tsql()
        TabControl1.Visible = False
        TabControl2.Height += TabControl1.Height
        btnTsql.Visible = True
        btnTsql1.Visible = False
    End Sub

    ' The SQL behind the current grid, or the whole current table.
    Private Sub open_query()
        ' txthidecustom holds the last query that the time searches or btnExecute bound to the
        ' grid. When it is empty, the editor gets a plain select of txthidetable.
        If txthidecustom.Text <> "" Then
            RichTextBox1.Text = txthidecustom.Text
        Else
            RichTextBox1.Text = "Select * from " & txthidetable.Text
        End If
    End Sub

    Private Sub btnparser_Click(sender As Object, e As EventArgs) Handles btnparser.Click
        Try
            con = New SqlConnection(txthidecnn.Text)
            con.Open()
            ' NOEXEC compiles the batch without running it; the OFF at its end runs even so.
            Dim cmd As New SqlCommand("SET NOEXEC ON" & vbNewLine & RichTextBox1.Text & vbNewLine & "SET NOEXEC OFF", con)
            ' An error anywhere in the batch surfaces here as an exception and takes the failure
            ' path below.
            cmd.ExecuteNonQuery()
            con.Close()
            lblMessage.Visible = False
            PictureBox3.Visible = True
            lblquery.Visible = True
            lblquery.Text = "Command(s) parsed successfully."
            ' A successful parse enables Execute, and a failed parse disables it.
            btnExecute.Enabled = True
        Catch ex As Exception
            PictureBox3.Visible = False
            lblquery.Visible = True
            lblquery.Text = "Parse failed"
            lblMessage.Text = ex.Message
            lblMessage.Visible = True
            btnExecute.Enabled = False
        End Try
    End Sub

    Private Sub btnExecute_Click(sender As Object, e As EventArgs) Handles btnExecute.Click
        Try
            lblMessage.Visible = False
            con = New SqlConnection(txthidecnn.Text)
            con.Open()
            ' The editor text runs as it stands. A batch that returns columns is shown as a grid;
            ' one that returns none reports its row count.
            Dim dr As SqlDataReader = New SqlCommand(RichTextBox1.Text, con).ExecuteReader()
            ' FieldCount counts the columns of the first result, so an UPDATE gives 0 and goes to
            ' the row-count branch.
            If dr.FieldCount > 0 Then
                Dim mydatatable As New DataTable
                mydatatable.Load(dr)
                lblAllCount.Text = 1 & " - " & mydatatable.Rows.Count & " of " & mydatatable.Rows.Count & " rows fetched"
                Dim grid As DataGridView = TabControl2.SelectedTab.Controls.Item(0)
                Dim bs As New BindingSource
                bs.DataSource = mydatatable
                BindingNavigator1.BindingSource = bs
                grid.DataSource = bs
                Call setrownumber(grid)
                Call all_handler()
                ' Stores the executed text so open_query can bring it back.
                Me.txthidecustom.Text = RichTextBox1.Text
            Else
                ' For example, an UPDATE that changes 3 rows shows "(3 row(s) affected)".
                txtresult.Text = "(" & dr.RecordsAffected & " row(s) affected)"
                ' Switches the pane to TabPage2 so the count is visible.
                TabControl1.SelectedTab = TabPage2
            End If
            con.Close()
        Catch ex As Exception
            txtresult.Clear()
            MsgBox("Error executing SQL statement" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Execute info")
            ' After the dialog closes, the result box keeps the exception's message.
            txtresult.Text = "Result executing SQL statement" & vbNewLine & ex.Message
        End Try
    End Sub

    Private Sub btnclearall_Click(sender As Object, e As EventArgs) Handles btnclearall.Click
        RichTextBox1.Text = ""
        txtresult.Text = ""
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Try
            Dim ofd As New OpenFileDialog
            ofd.Filter = "SQL files (*.sql)|*.sql|Text Files (*.txt)|*.txt"
            ofd.RestoreDirectory = True
            ' Cancel leaves the editor untouched.
            If ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' The file's contents replace all of the editor text.
            RichTextBox1.Text = File.ReadAllText(ofd.FileName)
        Catch ex As Exception
            MsgBox("The query cannot be opened" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Open info")
        End Try
    End Sub

    Private Sub btnSaveQuery_Click(sender As Object, e As EventArgs) Handles btnSaveQuery.Click
        Try
            Dim sFD As New SaveFileDialog
            ' The dialog opens with "Query" as the name and .sql as the default extension.
            sFD.FileName = "Query"
            sFD.DefaultExt = ".sql"
            sFD.Filter = "SQL files (*.sql)|*.sql|Text Files (*.txt)|*.txt"
            sFD.RestoreDirectory = True
            If sFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            ' An existing file of that name is overwritten.
            File.WriteAllText(sFD.FileName, RichTextBox1.Text)
            MsgBox("The query has been saved to " & sFD.FileName, MsgBoxStyle.Information, "Save info")
        Catch ex As Exception
            MsgBox("The query cannot be saved" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Save info")
        End Try
    End Sub
#End Region

End Class
