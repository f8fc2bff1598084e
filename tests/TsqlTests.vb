Imports System.IO

' The main window's T-SQL pane: open/close, the query behind the grid, Parser, Execute, Clear all,
' Open/Save and the template menu, through the real window against the stand-in.
Public Class TsqlTests
    ''' <summary>
    ''' Under xUnit the constructor runs before each test and rebuilds this database with table t
    ''' holding ids 1 to 3 (alpha, beta, gamma). The row counts asserted below depend on those three
    ''' rows.
    ''' </summary>
    Private Const Db As String = "tq_tests"

    Public Sub New()
        Maria.FreshDb(Db, "CREATE TABLE t (id INT PRIMARY KEY, name VARCHAR(20))",
                      "INSERT INTO t VALUES (1,'alpha'),(2,'beta'),(3,'gamma')")
    End Sub

    ' Opens the main window on the test database with the T-SQL pane shown and the text typed.
    Private Function Pane(Optional text As String = "") As frmSelectionPanel
        Dim main = Session.MainWindow(Db)
        ' The pane is opened before the text is typed, so every test starts with the T-SQL pane
        ' shown.
        main.btnTsql.PerformClick()
        main.RichTextBox1.Text = text
        Return main
    End Function

    Private Function Grid(main As frmSelectionPanel) As DataGridView
        ' The results grid is taken to be the first control on TabControl2's selected tab. The
        ' cast fails if that tab holds something else.
        Return CType(main.TabControl2.SelectedTab.Controls(0), DataGridView)
    End Function

    <Fact>
    Public Sub TSQL_button_opens_the_pane_under_the_results_and_closes_it_again()
        UI.Run(Sub()
                   Dim main = Session.MainWindow(Db)
                   ' The height is recorded before opening so that closing can be checked to
                   ' restore TabControl2 to exactly this size.
                   Dim height = main.TabControl2.Height
                   main.btnTsql.PerformClick()
                   Assert.True(main.TabControl1.Visible)
                   ' The pane lies under the results: TabControl2 must end above TabControl1's top
                   ' edge.
                   Assert.True(main.TabControl2.Bottom < main.TabControl1.Top)
                   Assert.True(main.btnTsql1.Visible)
                   Assert.False(main.btnTsql.Visible)
                   Dim opened = main.TabControl2.Height
                   ' The menu item is clicked while the pane is already open, and the unchanged
                   ' height shows it does not shrink the results a second time.
                   main.TSQLToolStripMenuItem.PerformClick()
                   Assert.Equal(opened, main.TabControl2.Height)
                   main.btnTsql1.PerformClick()
                   Assert.False(main.TabControl1.Visible)
                   Assert.Equal(height, main.TabControl2.Height)
                   Assert.True(main.btnTsql.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Query_in_TSQL_and_Save_As_New_Search_use_the_table_opened_after_an_executed_query()
        ' Any modal window in this test is answered by clicking its OK button, and the Finally
        ' block clears the handler even if an assertion fails.
        UI.OnModal = Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
        Try
            UI.Run(Sub()
                       Dim main = Pane("SELECT name FROM [t] WHERE id >= 2")
                       main.btnparser.PerformClick()
                       main.btnExecute.PerformClick()
                       ' The condition id >= 2 keeps beta and gamma, hence a count of 2.
                       Assert.Equal(2, CType(Grid(main).DataSource, BindingSource).Count)
                       Session.OpenTable(main, "t")
                       main.QueryInTSQLToolStripMenuItem.PerformClick()
                       Assert.True(main.TabControl1.Visible)
                       ' Once table t is opened, the menu item replaces the executed query with a
                       ' query on that table.
                       Assert.Equal("Select * from [t]", main.RichTextBox1.Text)
                       main.ToolStripMenuItem2.PerformClick()
                       ' The handler is removed so the frmCustomView window opened next is left
                       ' open and can be inspected.
                       UI.OnModal = Nothing
                       main.ToolStripMenuItem1.PerformClick()
                       Dim cv = Application.OpenForms.OfType(Of frmCustomView).Last()
                       Assert.Equal("Select * from [t]", cv.txthidecustom0.Text)
                       cv.Close()
                   End Sub)
        Finally
            UI.OnModal = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Parser_checks_without_running_and_enables_Execute_only_when_the_statement_parses()
        UI.Run(Sub()
                   Dim main = Pane("INSERT INTO [t] VALUES (4, 'delta')")
                   main.btnparser.PerformClick()
                   Assert.True(main.btnExecute.Enabled)
                   Assert.True(main.PictureBox3.Visible)
                   ' The first statement is valid but the second is misspelled, so the whole text
                   ' must be rejected and the insert of id 5 must not run.
                   main.RichTextBox1.Text = "INSERT INTO [t] VALUES (5, 'eps')" & vbNewLine & "SELEC * FROM [t]"
                   main.btnparser.PerformClick()
                   Assert.False(main.btnExecute.Enabled)
                   Assert.False(main.PictureBox3.Visible)
                   Assert.True(main.lblMessage.Visible)
                   Assert.Contains("syntax", main.lblMessage.Text.ToLower)
               End Sub)
        ' This is checked after the window has gone: still three rows, so Parser did not insert id
        ' 4 or 5.
        Assert.Equal(3, Maria.Rows(Db, "SELECT * FROM t").Rows.Count)
    End Sub

    <Fact>
    Public Sub Execute_shows_the_rows_in_the_selected_grid()
        UI.Run(Sub()
                   Dim main = Pane("SELECT * FROM [t]")
                   main.btnparser.PerformClick()
                   main.btnExecute.PerformClick()
                   Assert.Equal(3, CType(Grid(main).DataSource, BindingSource).Count)
                   ' Rows(2) is the third row, id 3, which relies on the rows arriving in id
                   ' order.
                   Assert.Equal("gamma", Grid(main).Rows(2).Cells("name").Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub Execute_reports_rows_affected_and_errors_in_the_results_tab()
        UI.Run(Sub()
                   Dim main = Pane("INSERT INTO [t] VALUES (4, 'delta')")
                   main.btnparser.PerformClick()
                   main.btnExecute.PerformClick()
                   ' The message text is compared exactly, including the "row(s)" wording.
                   Assert.Equal("(1 row(s) affected)", main.txtresult.Text)
                   main.TabControl1.SelectedTab = main.TabPage1
                   main.RichTextBox1.Text = "INSERT INTO [nosuch] VALUES (1)"
                   ' There is no Parser click this time, because Execute is still enabled from the
                   ' earlier successful parse.
                   main.btnExecute.PerformClick()
                   ' LastMessage is compared as caption, a bar, then the message text.
                   Assert.StartsWith("Execute info|Error executing SQL statement", UI.LastMessage())
                   Assert.Contains("nosuch", main.txtresult.Text)
               End Sub)
        ' The first insert was committed, so id 4 reads back as delta from the database itself.
        Assert.Equal("delta", Maria.Rows(Db, "SELECT name FROM t WHERE id = 4").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub Save_writes_the_query_to_a_file_Open_brings_it_back_and_Clear_all_empties_both_boxes()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "tq_query.sql")
        ' The old file is removed first, so the read after Save can only see what this run wrote.
        File.Delete(path)
        ' The file dialogs are answered as a user would: the file name typed, then Open/Save.
        UI.OnModal = Sub(f) UI.AnswerFileDialog(f, path)
        Try
            UI.Run(Sub()
                       Dim main = Pane("SELECT * FROM [t]")
                       main.btnSaveQuery.PerformClick()
                       Assert.Equal("SELECT * FROM [t]", File.ReadAllText(path))
                       ' The result box is filled by hand so that Clear all has text to empty in
                       ' both boxes.
                       main.txtresult.Text = "(1 row(s) affected)"
                       main.btnclearall.PerformClick()
                       Assert.Equal("", main.RichTextBox1.Text)
                       Assert.Equal("", main.txtresult.Text)
                       ' Open is answered with the same path, so it brings back the text that
                       ' Clear all removed.
                       main.btnOpen.PerformClick()
                       Assert.Equal("SELECT * FROM [t]", main.RichTextBox1.Text)
                   End Sub)
        Finally
            UI.OnModal = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Template_menu_fills_the_open_pane()
        UI.Run(Sub()
                   Dim main = Pane()
                   ' The pane is opened empty, and the template fills it.
                   main.CreateTableToolStripMenuItem1.PerformClick()
                   Assert.True(main.TabControl1.Visible)
                   Assert.StartsWith("CREATE TABLE $SchemaName$.$Tablename$", main.RichTextBox1.Text)
                   ' A second template is chosen while the pane is still open and replaces the
                   ' first.
                   main.CreateMultiStatementToolStripMenuItem.PerformClick()
                   Assert.Contains("RETURNS @$TableVarName$ TABLE", main.RichTextBox1.Text)
                   ' The template text must contain no double-quote character.
                   Assert.DoesNotContain("""", main.RichTextBox1.Text)
               End Sub)
    End Sub
End Class
