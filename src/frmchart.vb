' Builds a chart form that reads a connection string and two table names from three encoded
' settings files, lists a table's column names in two combos, and plots one column against another
' in a single shared series. The load step decodes the files into hidden text boxes, queries the
' catalog for column names, and then adds the series, title and legend. After that, choosing an
' entry in ComboBox3 sends control to one of fourteen view methods, chosen by chart type and by
' whether RadioButton4 (all rows) or RadioButton5 (a row cap taken from cbotop) is checked. Each
' view method opens a new connection and fills a new DataSet into the shared fields. It then
' rebinds Chart1 to the first table, so the last query run is what the chart shows. Printing and a
' column-chart highlight run off the same chart.
Imports System.IO
Imports System.Text.RegularExpressions 'for live removing characters in text 
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization

''' <summary>
''' Holds the connection text and table text in hidden text boxes after Load. Each chart method
''' reads them from there, so Load must succeed before any chart can be drawn.
''' </summary>
Public Class frmchart
    ''' <summary>
    ''' The adapter, connection and DataSet are replaced on each query. They hold only the most
    ''' recent query's objects, which are shared by all chart methods.
    ''' </summary>
    Dim adap As SqlClient.SqlDataAdapter
    Dim con As SqlClient.SqlConnection
    Dim ds As DataSet
    Dim cmdbl As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Runs once when the form opens. It fills the chart-type and row-limit combos, decodes the
    ''' three settings files into the hidden boxes, loads the column names, and only then calls
    ''' custom_chart, so the series exists before any view method looks up "Series1".
    ''' </summary>
    Private Sub frmchart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txthidecnn.Visible = False 'hide textbox
        txthidetable.Visible = False 'hide textbox
        txthidetable1.Visible = False 'hide textbox

        ' ToArray binds a copy of the array. The two trailing empty entries appear as blank
        ' items after "Area".
        Dim vararraycbo() As String = {"Column", "Pie", "Funnel", "Bar", "Pyramid", "Line", "Area", "", ""}
        ComboBox3.DataSource = vararraycbo.ToArray

        ' With implicit conversion, the numbers become strings such as "10". The selected string
        ' is pasted straight after TOP by the capped view methods. A blank entry leaves TOP with
        ' no count, so that query fails and its method shows the error message.
        Dim vararraycbotop() As String = {10, 20, 50, 100, 250, 500, 1000, "", ""}
        cbotop.DataSource = vararraycbotop.ToArray
        ' Starts in all-rows mode. Its CheckedChanged handler disables cbotop and clears its text.
        RadioButton4.Checked = True  ' show all rows

        Dim dt As DataTable
        Try
            Dim pathFile As String = "My settings\Cfg\NORVEDEX_Cnn.ini" 'directory and file name
            ' The relative path resolves against the current working directory. A missing file
            ' throws, and the outer Catch shows the cause and ends Load with the column combos left empty.
            Using sw As New StreamReader(pathFile) 'open file
                Dim str As String = "" 'string for save the content from file ini
                str = sw.ReadToEnd()
                txthidecnn.Text = str
            End Using
            ' pathFile is a non-empty literal, so this decode block runs whenever the read above
            ' succeeds.
            If Not pathFile Is Nothing Then
                Dim strIn As String
                strIn = txthidecnn.Text
                Dim byData() As Byte
                Dim result As String = Nothing
                Dim strBinary As String
                ' only allow binary characters in strBinary
                strBinary = System.Text.RegularExpressions.Regex.Replace(strIn, "[^01]", "")
                ' Each eight binary digits become one byte. For example, a file holding
                ' "0100000101000010" yields 16 digits, numOfBytes 2, array bounds 0 to 1, and two
                ' bytes. Empty input gives 0 bytes and an empty string.
                Dim numOfBytes As Double = strBinary.Length / 8
                ' ReDim takes the upper bound, so the value is one less than the byte count. The
                ' Double is converted to an integer bound here, so the digit count needs to be a
                ' multiple of eight for every Substring below to stay in range.
                ReDim byData(numOfBytes - 1)
                For i As Integer = 0 To byData.Length - 1
                    ' The base-2 overload of Convert.ToByte parses the eight-character slice
                    ' starting at i * 8, most significant bit first.
                    byData(i) = Convert.ToByte(strBinary.Substring(i * 8, 8), 2)
                Next
                ' The bytes are read as ASCII, and the decoded text replaces the raw file contents
                ' in the hidden box.
                result = System.Text.Encoding.ASCII.GetString(byData)
                txthidecnn.Text = result
            End If

            ' Uses the same read-and-decode steps as the connection file. This decoded text
            ' becomes the FROM clause of every chart query.
            Dim pathFile2 As String = "My settings\Cfg\NORVEDEX_Table.ini" 'directory and file name
            Using sw As New StreamReader(pathFile2) 'open file
                Dim str2 As String = "" 'string for save the content from file ini
                str2 = sw.ReadToEnd()
                txthidetable.Text = str2
            End Using
            If Not pathFile2 Is Nothing Then
                Dim strIn As String
                strIn = txthidetable.Text
                Dim byData() As Byte
                Dim result As String = Nothing
                Dim strBinary As String
                ' only allow binary characters in strBinary
                strBinary = System.Text.RegularExpressions.Regex.Replace(strIn, "[^01]", "")
                Dim numOfBytes As Double = strBinary.Length / 8
                ReDim byData(numOfBytes - 1)
                For i As Integer = 0 To byData.Length - 1
                    byData(i) = Convert.ToByte(strBinary.Substring(i * 8, 8), 2)
                Next
                result = System.Text.Encoding.ASCII.GetString(byData)
                txthidetable.Text = result
            End If

            ' Uses the same decoding again. This text is used only as the table name in the
            ' column-list query and in the chart title.
            Dim pathFile3 As String = "My settings\Cfg\NORVEDEX_Table1.ini" 'directory and file name
            Using sw As New StreamReader(pathFile3) 'open file
                Dim str3 As String = "" 'string for save the content from file ini
                str3 = sw.ReadToEnd()
                txthidetable1.Text = str3
            End Using
            If Not pathFile3 Is Nothing Then
                Dim strIn As String
                strIn = txthidetable1.Text
                Dim byData() As Byte
                Dim result As String = Nothing
                Dim strBinary As String
                ' only allow binary characters in strBinary
                strBinary = System.Text.RegularExpressions.Regex.Replace(strIn, "[^01]", "")
                Dim numOfBytes As Double = strBinary.Length / 8
                ReDim byData(numOfBytes - 1)
                For i As Integer = 0 To byData.Length - 1
                    byData(i) = Convert.ToByte(strBinary.Substring(i * 8, 8), 2)
                Next
                result = System.Text.Encoding.ASCII.GetString(byData)
                txthidetable1.Text = result
            End If

            ' The connection string is the decoded text of NORVEDEX_Cnn.ini, so that file must
            ' decode to a complete SqlClient connection string.
            con = New SqlClient.SqlConnection(Me.txthidecnn.Text) 'connection string
            ' The table name from NORVEDEX_Table1.ini is pasted in as is. It must therefore already
            ' be a quoted string literal, because the next word follows with no space. For
            ' example, 'Sales' gives "= 'Sales'order by", which T-SQL accepts. Only user tables
            ' (xtype 'u') are matched.
            Dim strQuery As String = ("select syscolumns.name as [Column] from sysobjects, syscolumns where(sysobjects.id = syscolumns.id)and   sysobjects.xtype = 'u'and   sysobjects.name = " & (Me.txthidetable1.Text) & "order by syscolumns.name") ' command for display name of columns
            ' The connection is opened and closed around the single Fill. The Catch below closes
            ' it too if any step fails.
            con.Open()
            ds = New DataSet
            adap = New SqlClient.SqlDataAdapter(strQuery, con)
            ' Fills one table named "CustomTable", with a single column of column names sorted by
            ' name. It is read back through Tables(0).
            adap.Fill(ds, "CustomTable") 'sentence sql
            con.Close()
            dt = ds.Tables(0)
            'add values in combos
            For Each dr As DataRow In dt.Rows
                ComboBox1.Items.Add(dr(0))
                ComboBox2.Items.Add(dr(0))
            Next
            'custom chart
            Call custom_chart()
        Catch ex As Exception
            ' con is still Nothing if the failure came before the connection was created, which is
            ' why the check is there.
            If con IsNot Nothing Then con.Close()
            MsgBox("Error loading chart columns" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Handles KeyDown on the form itself. This only sees the Escape key if the form receives key
    ''' events before its child controls.
    ''' </summary>
    Private Sub Esc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'used for close the form press ESC
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Plots the selected X and Y columns as a pie over all distinct pairs. Needs a selected item
    ''' in both ComboBox1 and ComboBox2; otherwise SelectedItem is Nothing, ToString throws, and the
    ''' message box reports it.
    ''' </summary>
    Private Sub view_pie()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            ' Only the two column names go through QuoteName. The FROM text from NORVEDEX_Table.ini
            ' is used verbatim, so it must already be a valid table reference. DISTINCT collapses
            ' repeated X,Y pairs into a single point.
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            ' Each view method builds its own connection from the decoded text and reassigns the
            ' shared con, adap and ds fields.
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' Looks up the series added by custom_chart. If it was never added, this indexer
            ' throws and the Catch shows the error.
            Dim series As Charting.Series = Chart1.Series("Series1")
            ' The members are the raw column names, with no brackets. They must match the column
            ' names the query returns, and they do, because SQL strips the brackets from the
            ' quoted names.
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            ' Tells the chart to treat Y values as Double. A non-numeric Y column cannot be
            ' plotted as intended.
            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Pie

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            ' The "0" format shows labels as whole numbers. For example, 12.6 is shown as 13.
            Chart1.Series(series.Name).LabelFormat = "0"

            Dim dt As DataTable
            dt = ds.Tables(0)
            ' Assigning the DataSource is what binds the new table to the series, using the X and
            ' Y members set above.
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error generating chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Draws a column chart over all distinct pairs. ComboBox3_SelectedIndexChanged hooks the
    ''' max-value highlight in Chart1_PostPaint only when this method is chosen.
    ''' </summary>
    Private Sub view_column()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            Dim dt As DataTable
            dt = ds.Tables(0)
            ' The DataSource is bound before the series is configured. Both orders are used across
            ' the view methods, and each sets the same members before the method returns.
            Chart1.DataSource = dt

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Column

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    Private Sub view_funnel()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Funnel

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Draws a bar chart over all distinct pairs. The DataSource is assigned last, after the series
    ''' settings.
    ''' </summary>
    Private Sub view_bar()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            Dim dt As DataTable
            dt = ds.Tables(0)


            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Bar

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Draws a pyramid chart over all distinct pairs, with the table bound before the series is
    ''' configured.
    ''' </summary>
    Private Sub view_pyramid()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The capped counterpart of view_column. It uses the number selected in cbotop to limit how
    ''' many distinct pairs are returned.
    ''' </summary>
    Private Sub view_columncbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            ' For example, with cbotop at "10" and columns Region and Total, this builds "Select
            ' Distinct TOP 10[Region],[Total] from " followed by the decoded table text. The
            ' bracket ends the number, so no space is needed. cbotop must have a selected item or
            ' ToString throws.
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Column

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The pie chart limited to the TOP count selected in cbotop.
    ''' </summary>
    Private Sub view_piecbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Pie

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt

        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The funnel chart limited to the TOP count selected in cbotop.
    ''' </summary>
    Private Sub view_Funnelcbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Funnel

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"
            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The bar chart limited to the TOP count selected in cbotop. Unlike view_bar, it binds the
    ''' table after configuring the series.
    ''' </summary>
    Private Sub view_barcbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()


            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Bar

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The pyramid chart limited to the TOP count selected in cbotop.
    ''' </summary>
    Private Sub view_pyramidcbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()
            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Pyramid

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"
            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Draws a line chart over all distinct pairs. Because of DISTINCT, points come in the order
    ''' the server returns them, not necessarily sorted by X.
    ''' </summary>
    Private Sub line()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"

            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error generating chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The line chart limited to the TOP count selected in cbotop.
    ''' </summary>
    Private Sub linecbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Line

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"
            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Draws an area chart over all distinct pairs.
    ''' </summary>
    Private Sub area()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Area

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"
            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error generating chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' The area chart limited to the TOP count selected in cbotop.
    ''' </summary>
    Private Sub areacbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct TOP " + cbotop.SelectedItem.ToString + QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()

            ' configure Chart 
            Dim series As Charting.Series = Chart1.Series("Series1")
            Chart1.Series(series.Name).XValueMember = ComboBox1.SelectedItem.ToString
            Chart1.Series(series.Name).YValueMembers = ComboBox2.SelectedItem.ToString

            Chart1.Series(series.Name).Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

            Chart1.Series(series.Name).YValueType = DataVisualization.Charting.ChartValueType.Double

            Chart1.BorderlineDashStyle = Charting.ChartDashStyle.Solid
            Chart1.BorderSkin.SkinStyle = Charting.BorderSkinStyle.Emboss

            Chart1.Series(series.Name).ChartType = DataVisualization.Charting.SeriesChartType.Area

            Chart1.Series(series.Name).IsValueShownAsLabel = True
            Chart1.Series(series.Name).LabelForeColor = System.Drawing.Color.DarkBlue
            Chart1.Series(series.Name).LabelFormat = "0"
            Dim dt As DataTable
            dt = ds.Tables(0)
            Chart1.DataSource = dt
        Catch ex As Exception
            MsgBox("Error displaying chart" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Information, "Error Chart info")
        End Try
    End Sub
    ''' <summary>
    ''' Maps ComboBox3 index 0 to 6 (Column, Pie, Funnel, Bar, Pyramid, Line, Area) to a view
    ''' method. The radio buttons decide between all rows and the TOP-limited version. The blank
    ''' entries at indexes 7 and 8 match no branch, so the chart is left as it was. The view methods
    ''' catch their own errors, so this outer Catch sees only failures outside them.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Try
            ' Changing a radio button does not redraw the chart by itself. The mode only takes
            ' effect the next time a chart type is selected.
            If ComboBox3.SelectedIndex = 0 AndAlso RadioButton4.Checked Then
                view_column()
                ' The handler is attached only in all-rows column mode. It stays attached after
                ' other types are chosen, so the rings are drawn on whatever type is showing.
                AddHandler Chart1.PostPaint, AddressOf Chart1_PostPaint

            ElseIf ComboBox3.SelectedIndex = 1 AndAlso RadioButton4.Checked Then
                view_pie()

            ElseIf ComboBox3.SelectedIndex = 2 AndAlso RadioButton4.Checked Then
                view_funnel()

            ElseIf ComboBox3.SelectedIndex = 3 AndAlso RadioButton4.Checked Then
                view_bar()

            ElseIf ComboBox3.SelectedIndex = 4 AndAlso RadioButton4.Checked Then
                view_pyramid()
            ElseIf ComboBox3.SelectedIndex = 5 AndAlso RadioButton4.Checked Then
                line()
            ElseIf ComboBox3.SelectedIndex = 6 AndAlso RadioButton4.Checked Then
                area()

            ElseIf ComboBox3.SelectedIndex = 0 AndAlso RadioButton5.Checked Then
                view_columncbo()
            ElseIf ComboBox3.SelectedIndex = 1 AndAlso RadioButton5.Checked Then
                view_piecbo()
            ElseIf ComboBox3.SelectedIndex = 2 AndAlso RadioButton5.Checked Then
                view_Funnelcbo()
            ElseIf ComboBox3.SelectedIndex = 3 AndAlso RadioButton5.Checked Then
                view_barcbo()
            ElseIf ComboBox3.SelectedIndex = 4 AndAlso RadioButton5.Checked Then
                view_pyramidcbo()
            ElseIf ComboBox3.SelectedIndex = 5 AndAlso RadioButton5.Checked Then
                linecbo()
            ElseIf ComboBox3.SelectedIndex = 6 AndAlso RadioButton5.Checked Then
                areacbo()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Switching to all rows disables the row-limit combo and clears its text, so the capped
    ''' methods are not used in this mode.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            cbotop.Enabled = False
            cbotop.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Turns on the row limit and unchecks RadioButton4 directly, in case the two buttons are not
    ''' in the same container group.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked = True Then
            cbotop.Enabled = True
            RadioButton4.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Lays out one printed page with a heading near the top. The chart is painted into a fixed
    ''' rectangle, and a footer line is drawn inside that rectangle afterwards, so it appears over
    ''' the chart image.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim font13BoldFont As Font = New Font("Arial", 16, FontStyle.Bold)
        Dim fontFont As Font = New Font("Arial", 10)
        ' The rectangle spans x 50 to 800 and y 150 to 800 in page units, which are hundredths of
        ' an inch by default.
        Dim clientArea As System.Drawing.Rectangle = New Rectangle(50, 150, 750, 650)
        ev.Graphics.DrawString("ELRANEX SQL CHART", font13BoldFont, Brushes.Black, 300, 100)
        ' PrintPaint renders the chart's current state, so the page shows the last chart drawn.
        Chart1.Printing.PrintPaint(ev.Graphics, clientArea)
        ev.Graphics.DrawString("www.chartvendor.example", fontFont, Brushes.Black, 80, 760)
    End Sub
    ''' <summary>
    ''' Creates a new PrintDocument for each click and shows it in a preview dialog. Printing from
    ''' the preview raises PrintPage again for the actual output.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim printDocument As PrintDocument = New PrintDocument()
        ' Without this handler the document would raise PrintPage with nothing attached, and the
        ' preview would show a blank page.
        AddHandler printDocument.PrintPage, AddressOf pd_PrintPage
        Dim printPreviewDialog As PrintPreviewDialog = New PrintPreviewDialog()
        printPreviewDialog.Document = printDocument
        printPreviewDialog.ShowIcon = False
        printPreviewDialog.WindowState = FormWindowState.Normal
        printPreviewDialog.StartPosition = FormStartPosition.CenterParent
        printPreviewDialog.Document.DocumentName = "ELRANEX SQL Chart"
        ' ShowDialog blocks until the preview closes. HasMorePages is never set, so each run
        ' produces a single page.
        printPreviewDialog.ShowDialog()
    End Sub
    ''' <summary>
    ''' Releases one COM reference to an Excel interop object. Any error from the release is
    ''' ignored, and a full garbage collection always runs afterwards.
    ''' </summary>
    Sub releaseObject(ByVal obj As Object)
        Try
            ' ReleaseComObject lowers the runtime callable wrapper's reference count, so the Excel
            ' process can exit once every wrapper is released.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            ' The Finally clause forces a collection even when the release throws, so the wrappers
            ' become collectable.
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Reruns the uncapped query to rebind Chart1. If the user confirms the save dialog, it creates
    ''' a workbook whose Sheet1 holds one clustered column chart sourced from cells A1 to D5, saves
    ''' it to the chosen path and closes Excel. Any error ends the method silently.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim missing As Object = System.Reflection.Missing.Value ''no value 
            Dim excelApp As Microsoft.Office.Interop.Excel.Application
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim excelChart As Microsoft.Office.Interop.Excel.Chart

            Dim xlRange As Microsoft.Office.Interop.Excel.Range

            Dim chartObjects As Microsoft.Office.Interop.Excel.ChartObjects
            Dim chartObject As Microsoft.Office.Interop.Excel.ChartObject

            '' create a save as dialog 
            Dim save_dialog As New System.Windows.Forms.SaveFileDialog()
            ''define dialog
            save_dialog.FileName = "ELRANEX SQL Chart"
            save_dialog.DefaultExt = ".xlsx"
            save_dialog.Filter = "ELRANEX SQL Chart (*.xlsx)|*.xlsx"
            save_dialog.RestoreDirectory = True
            ''load data for the chart
            Dim dt As DataTable
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim str = "Select Distinct " & QuoteName(ComboBox1.SelectedItem.ToString) & "," & QuoteName(ComboBox2.SelectedItem.ToString) & " from " & txthidetable.Text
            con.Open()
            adap = New SqlClient.SqlDataAdapter(str, con)
            ds = New DataSet
            adap.Fill(ds)
            dt = ds.Tables(0)
            Chart1.DataSource = dt
            If save_dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                excelApp = New Excel.Application
                xlBook = excelApp.Workbooks.Add(missing)
                xlsheet = CType(xlBook.Sheets("Sheet1"), Excel.Worksheet)

                chartObjects = CType(xlsheet.ChartObjects(Type.Missing), Excel.ChartObjects)
                chartObject = chartObjects.Add(10, 80, 300, 250)
                excelChart = chartObject.Chart
                xlRange = xlsheet.Range("a1", "d5")


                excelChart.SetSourceData(xlRange, System.Reflection.Missing.Value)
                excelChart.ChartType = Excel.XlChartType.xlColumnClustered

                ' The save uses the file name the dialog returned, which includes the .xlsx
                ' extension added by DefaultExt.
                xlsheet.SaveAs(save_dialog.FileName)


                xlBook.Close()
                excelApp.Quit()
                ' Excel is quit before the wrappers are released. The workbook and sheet wrappers
                ' are released after the application.
                releaseObject(excelApp) ''release com objects to fully kill excel process from running in the background
                releaseObject(xlBook)
                releaseObject(xlsheet)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws three concentric red rings around each point of the first series whose Y equals the
    ''' series maximum.
    ''' </summary>
    Private Sub Chart1_PostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ChartPaintEventArgs)

        ' Rings are drawn only while the series named "Series1" is being painted. Every other series
        ' returns straight away.
        If Not TypeOf e.ChartElement Is DataVisualization.Charting.Series OrElse DirectCast(e.ChartElement, DataVisualization.Charting.Series).Name <> "Series1" Then
            Return
        End If
        ' Reads from Series(0) even though the filter above checked "Series1", so the two need to
        ' be the same series.
        Dim s = e.Chart.Series(0)
        Dim cg = e.ChartGraphics
        ' FindMaxByValue returns the first point with the largest Y. The loop below then compares
        ' every point against that value, so ties are all marked.
        Dim maxYVal = s.Points.FindMaxByValue().YValues(0)

        For i As Integer = 0 To s.Points.Count - 1
            If s.Points(i).YValues(0) = maxYVal Then
                Dim pt As System.Drawing.PointF = System.Drawing.PointF.Empty
                ' Uses i + 1 as the X position. This assumes the points sit at index positions 1,
                ' 2, 3 and so on. For example, the third point (i = 2) is placed at axis value 3.
                pt.X = cg.GetPositionFromAxis("ChartArea1", DataVisualization.Charting.AxisName.X, i + 1)
                pt.Y = cg.GetPositionFromAxis("ChartArea1", DataVisualization.Charting.AxisName.Y, maxYVal)
                ' Converts the relative chart position into absolute pixels for GDI drawing.
                pt = cg.GetAbsolutePoint(pt)

                ' Offsets 10, 20 and 30 are used (39 stops the loop before 40). Each ring is
                ' centred by shifting by half its size. For example, at pixel (200, 120) the
                ' 20-pixel ring is drawn in the box from (190, 110), 20 wide and 20 high.
                For offset As Integer = 10 To 39 Step 10
                    cg.Graphics.DrawEllipse(System.Drawing.Pens.Red, CSng(pt.X - offset / 2.0), _
                                            CSng(pt.Y - offset / 2.0), _
                                            CSng(offset), CSng(offset))
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Wraps a column name in square brackets so names with spaces or reserved words work as
    ''' identifiers.
    ''' </summary>
    Private Function QuoteName(ByVal name As String) As String
        ' Doubling each closing bracket keeps it literal inside the brackets. For example, a]b
        ' becomes [a]]b].
        Return "[" & name.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Adds the "Series1" series that every view method looks up by name, styles the first chart
    ''' area, and adds the title and legend. Errors are ignored, which leaves later lookups of
    ''' "Series1" to fail in the view methods.
    ''' </summary>
    Private Sub custom_chart()
        Try

            Dim va As New Charting.Series
            va.Name = "Series1"
            ' Adding a series with a name the chart already has throws, and that is caught here.
            ' This method therefore needs to run only once.
            Chart1.Series.Add(va)

            Dim ch As DataVisualization.Charting.ChartArea = Chart1.ChartAreas(0)
            'area custom 
            ch.BackColor = System.Drawing.Color.Azure
            ch.ShadowColor = System.Drawing.Color.Red
            ' Enables 3D for the whole chart area, so every chart type draws with depth.
            ch.Area3DStyle.Enable3D = True
            ch.AxisX.MajorGrid.Enabled = False 'no show respective line from column to x
            ch.AxisX.LabelStyle.Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Italic)
            ch.AxisY.MajorGrid.Enabled = False 'no show lines de divisions
            ch.AxisY.LabelStyle.Format = "0"  ''change format for no use single number 
            ' An interval of 0 lets the chart choose the Y axis spacing automatically.
            ch.AxisY.Interval = 0  'automatic interval
            'area custom end
            'add Title
            Dim title As Charting.Title
            ' The title shows the table name as decoded. If the name came in quoted for the
            ' catalog query, the quotes appear here too.
            title = Chart1.Titles.Add("Chart of table " + txthidetable1.Text)
            With title
                .ForeColor = Color.Blue

                .BackColor = Color.Gainsboro
                .Font = New System.Drawing.Font("Verdana", 12, System.Drawing.FontStyle.Bold)
                ' The second Font assignment replaces the first, so the title ends up underlined
                ' at size 12 rather than bold.
                .Font = New System.Drawing.Font("Verdana", 12, System.Drawing.FontStyle.Underline)
                .BorderColor = Color.Black
                .BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            End With
            'add Title end
            'legend custom 
            Dim legend As DataVisualization.Charting.Legend = Chart1.Legends.Add("Legend1")

            With legend
                .BackColor = Color.Wheat
                .ForeColor = Color.DarkSlateBlue

                .Font = New System.Drawing.Font("Verdana", 11, System.Drawing.FontStyle.Bold)

                .Title = "ELRANEX SQL CHART"
            End With
        Catch ex As Exception

        End Try
    End Sub

End Class
