Imports System.Windows.Forms.DataVisualization.Charting

' The chart window (frmchart, drawn by the charting stand-in): opened from the main window over the
' table the user opened, every chart type over all rows and over the top n, the rings on the
' largest column, print preview.
Public Class ChartTests
    ''' <summary>
    ''' The `sales` amounts in ascending order (Beta 45, Delta 80, Alpha 120, Gamma 300), so they
    ''' can be compared with the sorted output of `Values` whatever order the chart draws its points
    ''' in.
    ''' </summary>
    Private Shared ReadOnly Amounts As Double() = {45, 80, 120, 300}

    ''' <summary>
    ''' Runs once, before the first test of the class, and rebuilds `ch_chart` with two tables.
    ''' `sales` has four rows. `many` has twelve rows, built as "('n1', 1),('n2', 2),...,('n12',
    ''' 12)", so a top-10 chart visibly drops rows.
    ''' </summary>
    Shared Sub New()
        Maria.FreshDb("ch_chart", "CREATE TABLE sales (name VARCHAR(20), amount INT)",
            "INSERT INTO sales VALUES ('Alpha', 120), ('Beta', 45), ('Gamma', 300), ('Delta', 80)",
            "CREATE TABLE many (name VARCHAR(20), amount INT)",
            "INSERT INTO many VALUES " & String.Join(",", Enumerable.Range(1, 12).Select(Function(i) "('n" & i & "', " & i & ")")))
    End Sub

    ' On the UI thread: logs in, opens the table from the tree as the program's Enter/timer path
    ' does, opens the chart window with ToolStripButton4 and picks name and amount.
    Private Shared Function ChartWindow(table As String) As frmchart
        Dim main = Session.MainWindow("ch_chart")
        ' Disposes chart windows left by earlier tests, so that `First()` below can only find the
        ' window this call opens.
        For Each old In Application.OpenForms.OfType(Of frmchart).ToList()
            old.Dispose()
        Next
        Session.OpenTable(main, table)
        main.ToolStripButton4.PerformClick()
        UI.WaitFor(Function() Application.OpenForms.OfType(Of frmchart).Any(Function(c) c.Visible))
        Dim f = Application.OpenForms.OfType(Of frmchart).First()
        ' Lets pending window messages run before both column lists are set, so the selections are
        ' not made on lists that are still loading.
        UI.Pump(300)
        f.ComboBox1.SelectedItem = "name"
        f.ComboBox2.SelectedItem = "amount"
        Return f
    End Function

    ''' <summary>
    ''' Reads the first Y value of every point in `Series1` and sorts the values, so the assertions
    ''' check which amounts are charted but not their order.
    ''' </summary>
    Private Shared Function Values(f As frmchart) As Double()
        Dim pts = f.Chart1.Series("Series1").Points
        Return Enumerable.Range(0, pts.Count).Select(Function(i) pts(i).YValues(0)).OrderBy(Function(v) v).ToArray()
    End Function

    <Fact>
    Public Sub Chart_window_lists_the_columns_and_styles_its_title_and_legend()
        UI.Run(Sub()
                   Dim f = ChartWindow("sales")
                   Assert.Equal({"amount", "name"}, f.ComboBox1.Items.Cast(Of Object).Select(Function(o) o.ToString))
                   Assert.Equal({"amount", "name"}, f.ComboBox2.Items.Cast(Of Object).Select(Function(o) o.ToString))
                   ' `Titles(1)` is the chart's second title.
                   Assert.Equal("Chart of table 'sales'", f.Chart1.Titles(1).Text)
                   Assert.Equal("ELRANEX SQL CHART", f.Chart1.Legends(0).Title)
               End Sub)
    End Sub

    <Fact>
    Public Sub Every_chart_type_over_all_rows_holds_the_table_amounts()
        UI.Run(Sub()
                   Dim f = ChartWindow("sales")
                   ' Indexed by `ComboBox3` position: index 0 is Column, 1 Pie and so on up to 6
                   ' Area. The loop visits 1 to 6 before 0, so index 0 is reached by a real change
                   ' of selection rather than by setting a value the box may already hold.
                   Dim types = {SeriesChartType.Column, SeriesChartType.Pie, SeriesChartType.Funnel, SeriesChartType.Bar, SeriesChartType.Pyramid, SeriesChartType.Line, SeriesChartType.Area}
                   ' Counts messages before the switches; the final assertion proves that no chart
                   ' type raised a message while it was drawn.
                   Dim shown = UI.Messages.Count
                   For Each k In {1, 2, 3, 4, 5, 6, 0}
                       f.ComboBox3.SelectedIndex = k
                       UI.Pump(100)
                       Assert.Equal(types(k), f.Chart1.Series("Series1").ChartType)
                       Assert.Equal(Amounts, Values(f))
                   Next
                   Assert.Equal(shown, UI.Messages.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub Only_the_top_n_rows_are_charted()
        UI.Run(Sub()
                   Dim f = ChartWindow("many")
                   ' `RadioButton5` with `cbotop` at "10" limits the chart to the top rows; the
                   ' type change afterwards redraws it. With twelve rows in `many`, exactly 10
                   ' points proves the limit applied.
                   f.RadioButton5.Checked = True
                   f.cbotop.SelectedItem = "10"
                   f.ComboBox3.SelectedIndex = 5
                   Assert.Equal(10, f.Chart1.Series("Series1").Points.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_largest_column_gets_red_rings()
        UI.Run(Sub()
                   Dim f = ChartWindow("sales")
                   ' Switching to Pie and back to Column forces a redraw of the Column chart over
                   ' the selected columns.
                   f.ComboBox3.SelectedIndex = 1
                   f.ComboBox3.SelectedIndex = 0
                   Using bmp As New Bitmap(f.Chart1.Width, f.Chart1.Height)
                       f.Chart1.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                       Dim red = 0
                       For x = 0 To bmp.Width - 1
                           For y = 0 To bmp.Height - 1
                               ' Only pixels exactly equal to `Color.Red` count; more than 50 of
                               ' them show that the rings were painted onto the bitmap.
                               If bmp.GetPixel(x, y).ToArgb = Color.Red.ToArgb Then red += 1
                           Next
                       Next
                       Assert.True(red > 50, "red pixels: " & red)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Print_preview_opens_with_the_chart_document()
        UI.Run(Sub()
                   Dim f = ChartWindow("sales")
                   f.ComboBox3.SelectedIndex = 3
                   Dim seen As PrintPreviewDialog = Nothing
                   ' The callback catches the modal preview, keeps it for the assertions and
                   ' closes it, so `PerformClick` can return. The hook is cleared in `Finally` so
                   ' later tests do not inherit it.
                   UI.OnModal = Sub(m)
                                    seen = TryCast(m, PrintPreviewDialog)
                                    m.Close()
                                End Sub
                   Try
                       f.btnPrint.PerformClick()
                   Finally
                       UI.OnModal = Nothing
                   End Try
                   Assert.NotNull(seen)
                   Assert.Equal("ELRANEX SQL Chart", seen.Document.DocumentName)
               End Sub)
    End Sub

    <Fact>
    Public Sub Every_chart_type_closes_its_connection_over_all_rows_and_the_top_n()
        UI.Run(Sub()
                   Dim f = ChartWindow("sales")
                   ' Reads the window's private `con` field by reflection, so the connection can
                   ' be checked after each redraw.
                   Dim con = GetType(frmchart).GetField("con", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                   ' Runs both modes, all rows (`RadioButton4`) and top 10 (`RadioButton5`). Both
                   ' buttons are set explicitly on each pass.
                   For Each onlyTop In {False, True}
                       f.RadioButton5.Checked = onlyTop
                       f.RadioButton4.Checked = Not onlyTop
                       f.cbotop.SelectedItem = "10"
                       For Each k In {1, 2, 3, 4, 5, 6, 0}
                           f.ComboBox3.SelectedIndex = k
                           ' Prefixing both sides with `k` makes a failure name the chart type
                           ' index that left the connection open.
                           Assert.Equal(k & " " & ConnectionState.Closed.ToString, k & " " & CType(con.GetValue(f), SqlClient.SqlConnection).State.ToString)
                       Next
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_table_setting_is_reported_when_the_chart_window_opens()
        ' Deletes the table setting file in the program's `My settings\Cfg` folder before the UI
        ' starts, so opening the chart window has no table to load.
        IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "My settings", "Cfg", "NORVEDEX_Table1.ini"))
        UI.Run(Sub()
                   Dim main = Session.MainWindow("ch_chart")
                   Dim shown = UI.Messages.Count
                   main.OpenChartToolStripMenuItem.PerformClick()
                   UI.Pump(300)
                   ' Looks only at messages added after the click.
                   Assert.Contains(UI.Messages.Skip(shown), Function(m) m.StartsWith("Error Chart info|Error loading chart columns"))
               End Sub)
    End Sub
End Class
