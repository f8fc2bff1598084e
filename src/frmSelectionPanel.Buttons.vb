' Holds the click, text and mouse handlers of the selection form, which share the connection
' `con`, the adapter `adap`, the DataSet `ds` and the table `dt` with the rest of the class. The
' All menu item builds a fresh `con`, `adap` and `ds` from the connection string in txthidecnn and
' binds the result to the grid on the selected tab through a BindingSource that BindingNavigator1
' also uses. Reload and RollBack then reuse that `adap` and `ds`, so they expect them to be set
' already. The table-list button reads sys.tables into a three-level TreeView1 (server, database,
' tables), which the txtTest handlers search and recolour. The advanced search fills ComboBox2
' with operators picked from the type name in txthidesearch, then dispatches to a type-specific
' routine chosen by that name and by RadioButton4 or cbotop.
Imports System.Data.SqlClient
Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the grid on the selected tab from whatever select command `adap` already holds. The
    ''' paged fill loads the first rows into "CustomTable" of `ds`. A second fill into a throwaway
    ''' DataSet counts every row, only for the label. Any exception is reported in a message box
    ''' with its text.
    ''' </summary>
    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        Try
            ' Clear drops all rows, including unsaved edits, but keeps the table definitions. Mono's
            ' grid shows rows filled into its bound table after Clear wrongly: unbound meanwhile.
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = Nothing
            ds.Clear()
            ' Page size for the first fill. It is also the label's upper bound when more rows
            ' exist: with 120 rows found, the label reads "1-50 of 120 records found".
            Dim paging As Integer = 50
            ' Fill(dataSet, startRecord, maxRecords, srcTable) skips 0 rows and keeps at most 50.
            ' Because `ds` was cleared above, old rows are not merged with new ones.
            adap.Fill(ds, 0, paging, "CustomTable")
            Dim dst As New DataSet
            ' Loads the whole result into memory just to count it, so this costs as much as
            ' reading the full table.
            adap.Fill(dst)
            ' With 30 rows the total is both the upper bound and the count: "1-30 of 30 records
            ' found". Both branches put the pager back on its first page by setting cboRowPage to
            ' index 3 and NumericUpDown1 to 1.
            If dst.Tables(0).Rows.Count <= paging Then
                lblAllCount.Text = 1 & "-" & dst.Tables(0).Rows.Count & " of " & dst.Tables(0).Rows.Count & " records found"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            Else
                lblAllCount.Text = 1 & "-" & paging & " of " & dst.Tables(0).Rows.Count & " records found"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            End If
            ' SqlDataAdapter.Fill opens a closed connection and closes it again itself, so this
            ' Close normally finds the connection already closed.
            con.Close()
            ' Takes the first table of `ds` as the freshly filled one, which holds while
            ' "CustomTable" is the first table in the set.
            Dim dt As DataTable = ds.Tables(0)
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = dt
            ' One BindingSource serves both the navigator and the grid, so moving in either one
            ' moves the current row of the other.
            Dim bs As New BindingSource
            bs.DataSource = dt
            BindingNavigator1.BindingSource = bs
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
            ' These helpers run only after the grid is bound to `bs`, so they receive the grid
            ' with the reloaded rows.
            add_pending_row(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
            setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
            all_handler()
        Catch ex As Exception
            MsgBox("Error reloading table" & vbCrLf & "Cause: " & ex.Message, MsgBoxStyle.Exclamation, "Reload info")
        End Try
    End Sub
    ''' <summary>
    ''' Both export handlers only call faster_export.
    ''' </summary>
    Private Sub btnExportExcel_Click_1(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        faster_export()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached to an event elsewhere.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs)
        faster_export()
    End Sub

    ''' <summary>
    ''' RejectChanges reverts every added, modified or deleted row in all tables of `ds` to the
    ''' state of the last AcceptChanges. Fill accepts changes by default, so this returns rows to
    ''' how they looked after the last fill.
    ''' </summary>
    Private Sub btnRollBack_Click(sender As Object, e As EventArgs) Handles btnRollBack.Click
        cmdbl = New SqlCommandBuilder(adap)
        Dim ds2 As DataSet = ds.GetChanges()
        If Not (ds Is Nothing) Then
            ds.RejectChanges()
        End If
    End Sub


    ''' <summary>
    ''' Shows the user dialog modally, owned by this form. Any exception is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub btnAddUser_Click(sender As Object, e As EventArgs) Handles btnAddUser.Click
        Try
            Dim ObjFormAddUSer As New frm_adduser
            With ObjFormAddUSer
                .ShowDialog(Me)
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' `With frm_adduser` works on Visual Basic's default instance of that form, not on
    ''' ObjFormAddUSer. Its TabControl1 is set to the third tab (index 2) before the dialog opens
    ''' modally. Exceptions are swallowed.
    ''' </summary>
    Private Sub btnDeleteUser_Click(sender As Object, e As EventArgs) Handles btnDeleteUser.Click
        Try
            Dim ObjFormAddUSer As New frm_adduser
            With frm_adduser
                .TabControl1.SelectedIndex = 2
                .ShowDialog(Me)
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each table dialog is opened modally and owned by this form, so the form waits until the
    ''' dialog closes.
    ''' </summary>
    Private Sub btnNewTable_Click_1(sender As Object, e As EventArgs) Handles btnNewTable.Click
        Dim ob As New table_new
        ob.ShowDialog(Me)
    End Sub

    Private Sub btnDeleteTable_Click(sender As Object, e As EventArgs) Handles btnDeleteTable.Click
        Dim ob As New table_delete
        ob.ShowDialog(Me)
    End Sub


    Private Sub btnUpdateTable_Click(sender As Object, e As EventArgs) Handles btnUpdateTable.Click

        Dim ob As New table_update
        ob.ShowDialog(Me)


    End Sub

    ''' <summary>
    ''' Rebuilds the database tree. The root node carries txthidesv's text, its single child carries
    ''' txthidedb's text, and one grandchild is added for each name returned from sys.tables. Any
    ''' exception is swallowed, which can leave the tree partly built.
    ''' </summary>
    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        Try
            Dim cmd As SqlCommand
            Dim counternode As Integer
            ' Replaces the shared `con` field, so handlers that run later use this connection.
            con = New SqlConnection()
            con.ConnectionString = txthidecnn.Text
            Dim readerData As SqlDataReader
            Dim query As String
            Dim n1 As TreeNode
            query = "Select name from sys.tables"
            con.Open()
            cmd = New SqlCommand(query, con)
            readerData = cmd.ExecuteReader()

            Me.Controls.Add(TreeView1)
            ' Clearing first stops repeated clicks from adding the same tables twice.
            TreeView1.Nodes.Clear()
            n1 = New TreeNode(txthidesv.Text)
            TreeView1.Nodes.Add(n1)
            TreeView1.Nodes(0).Nodes.Add(New TreeNode(txthidedb.Text))
            ' The inner Do…Loop While Count <= 0 runs its body once per row: Count becomes 1 and
            ' the test fails. Three tables therefore give exactly three child nodes.
            Do While readerData.Read()
                Dim Count As Integer = 0
                Do
                    TreeView1.Nodes(0).Nodes(0).Nodes.Add(New TreeNode(readerData(0)))
                    Count += 1
                Loop While Count <= 0
            Loop
            ' If txtTest held text, clearing it raises txtTest_TextChanged with length 0, which
            ' removes any search highlighting.
            txtTest.Clear()
            con.Close()

            'Da color
            TreeView1.Nodes(0).Nodes(0).ForeColor = Color.Chocolate
            ' The colour and the "Select table" tag set here must match the reset in
            ' txtTest_TextChanged, which restores the same values when the search box is emptied.
            Dim child As TreeNode
            counternode = 0
            For Each child In TreeView1.Nodes(0).Nodes(0).Nodes
                child.ForeColor = Color.DarkBlue
                child.Tag = "Select table"
                counternode += 1
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the chart form modeless. There is no Handles clause, so it fires only if it is
    ''' attached elsewhere.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)
        Dim x As New frmchart
        x.Show()
    End Sub
#Region "REFERENCIA TABLAS NODOS"
    ''' <summary>
    ''' Only a double click (Clicks = 2) does anything here, and all it does is start Timer2.
    ''' </summary>
    Private Sub tree_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeView1.MouseDown
        Dim clicks As Integer = e.Clicks
        Select Case clicks
            Case 2
                Timer2.Start()
        End Select
    End Sub
    ' clase de pestañas MouseDown
    Private Sub cTabControl2_Mousedown(sender As Object, e As MouseEventArgs)
        ' On a right click, finds the tab whose header rectangle contains the pointer, shows
        ' contexTab there and selects that tab. e.Location is relative to the sender, so it lines
        ' up with GetTabRect only when the sender is TabControl2.
        If e.Button = MouseButtons.Right Then

            For iX As Integer = 0 To TabControl2.TabCount - 1
                If TabControl2.GetTabRect(iX).Contains(e.Location) Then
                    contexTab.Show(DirectCast(sender, Control), e.Location)
                    TabControl2.SelectedIndex = iX
                End If
            Next
        End If
    End Sub
    'Clase de busqueda
    Private Sub txtBuscar_TextChanged(sender As Object, e As EventArgs) Handles txtBuscar.TextChanged
        ' When the box is emptied, the search button comes back and the refresh button hides.
        ' Typing text leaves both buttons as they are.
        If Me.txtBuscar.TextLength = 0 Then
            Me.btnRefreshtable.Visible = False
            Me.btnSearch.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Every click clears the box, not only the first one, and sets a regular black Verdana 9
    ''' style.
    ''' </summary>
    Private Sub txtBuscar_Click(sender As Object, e As EventArgs) Handles txtBuscar.Click
        txtBuscar.Clear()
        txtBuscar.Font = New Font("Verdana", 9, FontStyle.Regular)
        txtBuscar.ForeColor = Color.Black
    End Sub
#End Region
#Region "BUscador of nodes"

    ''' <summary>
    ''' Searches the table nodes, the third level of TreeView1, as the user types. If the tree has
    ''' not been built yet, Nodes(0) throws ArgumentOutOfRangeException, which the Catch swallows.
    ''' </summary>
    Private Sub txtTest_TextChanged(sender As Object, e As EventArgs) Handles txtTest.TextChanged
        Try


            ' One or more characters runs FindInTreeView over the table names and swaps the search
            ' button for btnEsc.
            If txtTest.TextLength >= 1 Then
                FindInTreeView(TreeView1.Nodes(0).Nodes(0).Nodes, txtTest.Text)

                btnEsc.Visible = True
                btnSearchInTree.Visible = False
            ElseIf txtTest.TextLength = 0 Then
                btnEsc.Visible = False
                btnSearchInTree.Visible = True
                ' An empty box restores every table node to the colours and tag given in
                ' ToolStripButton5_Click_1, which undoes any highlighting.
                Dim countn2 As Integer = 0
                For Each child As TreeNode In TreeView1.Nodes(0).Nodes(0).Nodes
                    child.ForeColor = Color.DarkBlue
                    child.BackColor = Color.WhiteSmoke

                    child.Tag = "Select table"
                    countn2 += 1
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same behaviour as txtBuscar_Click: each click clears the box and sets a regular black
    ''' Verdana 9 style.
    ''' </summary>
    Private Sub txtTest_Click(sender As Object, e As EventArgs) Handles txtTest.Click
        txtTest.Clear()
        txtTest.Font = New Font("Verdana", 9, FontStyle.Regular)
        txtTest.ForeColor = Color.Black
    End Sub
#End Region

#Region "SEARCH ADVANCED IN GRID"
    ''BUSCADOR AVANZADO IN GRID
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        Dim columnIndex As Integer = ComboBox1.SelectedIndex
        ' datatype() runs before the Select below, which branches on txthidesearch.Text. So the
        ' operator list follows whatever type name that call leaves there.
        datatype()
        ' Clearing both the items and the text stops an operator chosen for the previous column
        ' from carrying over.
        ComboBox2.Items.Clear()
        ComboBox2.Text = ""

        ' Text-like types (nvarchar, xml, sql_variant, text, char, nchar, varchar,
        ' uniqueidentifier) get eight text operators, and the numeric types get six comparison
        ' symbols. date and datetime get date ranges entered in DateTimePicker1. A type name not
        ' listed here leaves ComboBox2 empty and the value controls as they were.
        Select Case txthidesearch.Text

            Case "nvarchar"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "xml"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "int"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "sql_variant"

                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "real"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "decimal"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "money"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "float"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            ' For dates, txtvalor is hidden but stays enabled, and DateTimePicker1 supplies the
            ' value.
            Case "date"
                ComboBox2.Items.Add("Today")
                ComboBox2.Items.Add("Today To (x)")

                ComboBox2.Items.Add("From (x) To Today")
                ComboBox2.Items.Add("From the End To (x)")
                ComboBox2.Items.Add("From (x) To the End")
                DateTimePicker1.Visible = True
                txtvalor.Visible = False
                txtvalor.Enabled = True

            Case "datetime"
                ComboBox2.Items.Add("Today")
                ComboBox2.Items.Add("Today To (x)")

                ComboBox2.Items.Add("From (x) To Today")
                ComboBox2.Items.Add("From the End To (x)")
                ComboBox2.Items.Add("From (x) To the End")
                DateTimePicker1.Visible = True
                txtvalor.Visible = False
                txtvalor.Enabled = True
            ' For time, the picker is hidden and the value is typed into txtvalor instead.
            Case "time"
                ComboBox2.Items.Add("Now")
                ComboBox2.Items.Add("Now To (x)")
                ComboBox2.Items.Add("From (x) To Now")
                ComboBox2.Items.Add("From the End To (x)")
                ComboBox2.Items.Add("From (x) To the End")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "text"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True

            Case "char"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "nchar"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "varchar"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            Case "uniqueidentifier"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")


                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")

                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")

                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
                txtvalor.Enabled = True
            ' For bit, the chosen operator is itself the value, so txtvalor is disabled while its
            ' visibility is left unchanged.
            Case "bit"
                ComboBox2.Items.Add("Checked")
                ComboBox2.Items.Add("No checked")
                DateTimePicker1.Visible = False


                txtvalor.Enabled = False


        End Select
    End Sub
    Private Sub SearchAdvanced_Click(sender As Object, e As EventArgs) Handles btnSearching.Click
        ' Each branch calls refresh1 before the type-specific routine and then clears an input
        ' box. Any exception, including a failed conversion, is swallowed silently.
        Try
            ' This first chain applies when RadioButton4 is checked. It maps int, decimal, float,
            ' money and real to Op; text-like types to st; date and datetime to time; time to
            ' hour; and bit to bit.
            If txthidesearch.Text = "int" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call Op()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "decimal" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call Op()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "float" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call Op()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "money" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call Op()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "nvarchar" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "char" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "nchar" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "varchar" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "text" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "xml" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "sql_variant" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "real" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call Op()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "date" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call time()
                txtBuscar.Clear()
            ElseIf txthidesearch.Text = "datetime" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call time()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "time" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call hour()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "uniqueidentifier" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call st()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "bit" AndAlso RadioButton4.Checked = True Then
                Call refresh1()
                Call bit()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "int" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call opcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "decimal" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call opcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "float" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call opcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "money" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call opcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "nvarchar" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "char" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "nchar" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "varchar" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "text" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "xml" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "sql_variant" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "date" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call timecbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "datetime" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call timecbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "time" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call hourcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "uniqueidentifier" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call stcbo()
                txtvalor.Clear()
            ElseIf txthidesearch.Text = "bit" AndAlso CBool(cbotop.Text) Then
                Call refresh1()
                Call bit()
                txtvalor.Clear()
            End If


        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "SHOW ALL IN DATA GRID"

    ''' <summary>
    ''' Loads the first 50 distinct rows of the table named in txthidetable into a new DataSet and
    ''' binds them to the grid on the selected tab. Any exception is swallowed.
    ''' </summary>
    Private Sub AllToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles AllToolStripMenuItem1.Click
        Try
            con = New SqlConnection(txthidecnn.Text)
            ' The table name is concatenated straight into the SQL text. In SQL Server, DISTINCT
            ' removes duplicate rows before TOP keeps 50 of them.
            Dim query As String = "Select Distinct TOP 50 * from " & txthidetable.Text
            ' Replaces the shared adapter and DataSet. Reload and RollBack later work on these
            ' objects and on this query.
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            ' The count shown is the loaded count, which is at most 50. With 200 distinct rows the
            ' label reads "1 - 50 of 50".
            lblAllCount.Text = 1 & " - " & ds.Tables(0).Rows.Count & " of " & ds.Tables(0).Rows.Count
            dt = New DataTable
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture
            ' The new invariant-locale table is replaced at once. `dt` ends up as the same object
            ' as ds.Tables(0), so grid edits land in `ds`, where RollBack can revert them.
            dt = ds.Tables(0)
            Dim bs As New BindingSource
            bs.DataSource = dt
            BindingNavigator1.BindingSource = bs
            DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView).DataSource = bs
            setrownumber(DirectCast(TabControl2.SelectedTab.Controls(0), DataGridView))
            all_handler()
            ' The connection was opened explicitly, and Fill leaves an already open connection
            ' open, so it is closed here after binding.
            con.Close()
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
