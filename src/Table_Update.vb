Imports System.Text
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Environment


''' <summary>
''' Generates and runs SQL Server ALTER TABLE batches that add, drop or change columns of one table.
''' At load it reads five settings files, each holding text written as groups of eight 0/1 digits,
''' and decodes them into hidden text boxes: connection string, server, database, and two table
''' values. Refresh lists the table's columns in the tree. The user then picks a mode radio button,
''' presses Select to unlock the matching inputs, Preview to build a column definition, and Add to
''' append a statement block to the script box. Execute runs the whole script on one connection and
''' resets the form.
''' </summary>
Public Class table_update
    ''' <summary>
    ''' Shared by the Execute and Refresh handlers, which each create a new connection per click;
    ''' Refresh uses its own local command rather than the cmd field.
    ''' </summary>
    Dim adap As SqlDataAdapter
    Dim con As SqlConnection
    Dim ds As DataSet
    Dim cmd As SqlCommand



    ''' <summary>
    ''' Fills the type list and locks the editing inputs, then decodes the settings files into
    ''' hidden boxes and copies the server, database and table values into the visible display
    ''' boxes.
    ''' </summary>
    Private Sub Update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Items are bracketed T-SQL type names that Preview pastes verbatim after the column name,
        ' so any trailing space in an item also ends up in the preview text.
        ComboBox1.Items.Add("[nvarchar]")
        ComboBox1.Items.Add("[varchar]")
        ComboBox1.Items.Add("[nchar]")
        ComboBox1.Items.Add("[char]")
        ComboBox1.Items.Add("[text] ")
        ComboBox1.Items.Add("[int] ")
        ComboBox1.Items.Add("[real]")
        ComboBox1.Items.Add("[smallint]")
        ComboBox1.Items.Add("[money] ")
        ComboBox1.Items.Add("[float]")
        ComboBox1.Items.Add("[decimal]")
        ComboBox1.Items.Add("[time] ")
        ComboBox1.Items.Add("[date] ")
        ComboBox1.Items.Add("[datetime] ")
        ComboBox1.Items.Add("[bit]")
        ComboBox1.Items.Add("[uniqueidentifier]")
        ComboBox1.Items.Add("[xml] ")
        ComboBox1.Items.Add("[sql_variant] ")
        ComboBox1.Items.Add("[image]")
        ComboBox1.Items.Add("[smalldatetime]")
        ComboBox1.Items.Add("[graphic]")


        ' Inputs stay disabled until Select is pressed with a mode chosen.
        txtcolumn.Enabled = False
        ComboBox1.Enabled = False
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        btnPreview.Enabled = False
        btnAdd1.Enabled = False
        txtlength.Enabled = False


        ' The four grid columns are made visible again by the first Add.
        dgv1.Columns(0).Visible = False
        dgv1.Columns(1).Visible = False
        dgv1.Columns(2).Visible = False
        dgv1.Columns(3).Visible = False


        ' Any exception in this block, such as a missing file, is swallowed, so every decode after
        ' the failing step is skipped and those boxes keep their designer text.
        Try

            txthidesv.Visible = False
            txtcnn.Visible = False
            txthidedatabase.Visible = False
            txthidetable.Visible = False
            txthidetable1.Visible = False

            ' A relative path, so it resolves against the process's current working directory, not
            ' necessarily the executable's folder.
            Dim shortPath As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            Using reader As IO.StreamReader = New IO.StreamReader(shortPath)
                Dim srt As String = reader.ReadToEnd()
                txtcnn.Text = srt

            End Using
            If shortPath IsNot Nothing Then
                Dim result As String = Nothing
                ' Every character other than 0 or 1 is stripped, including line breaks, so only
                ' the bit digits remain. Each group of eight digits then becomes one byte read in
                ' base 2. For example, "01000001" gives 65, which ASCII decoding turns into "A".
                ' The digit count is expected to be a multiple of eight.
                Dim binText As String = RegularExpressions.Regex.Replace(txtcnn.Text, "[^01]", "")
                Dim encoded((binText.Length / 8) - 1) As Byte
                For c As Integer = 0 To encoded.Length - 1
                    encoded(c) = Convert.ToByte(binText.Substring(c * 8, 8), 2)
                Next
                result = Encoding.ASCII.GetString(encoded)
                txtcnn.Text = (result)
            End If

            ' Same bit-string decoding as above, applied to the server name.
            Dim shortPath0 As String = "My settings\Cfg\NORVEDEX_Server.ini"
            Dim result0 As String
            Using reader As IO.StreamReader = New IO.StreamReader(shortPath0)
                result0 = reader.ReadToEnd()
                txthidesv.Text = result0
            End Using
            If shortPath0 IsNot Nothing Then
                Dim result0s As String = Nothing
                Dim binText0 As String = RegularExpressions.Regex.Replace(txthidesv.Text, "[^01]", "")
                Dim encoded0((binText0.Length / 8) - 1) As Byte
                For c0 As Integer = 0 To encoded0.Length - 1
                    encoded0(c0) = Convert.ToByte(binText0.Substring(c0 * 8, 8), 2)
                Next
                result0s = Encoding.ASCII.GetString(encoded0)
                txthidesv.Text = (result0s)
            End If


            ' Same decoding for the database name, which Add later places after USE.
            Dim shortPath1 As String = "My settings\Cfg\NORVEDEX_Database.ini"
            Dim result1 As String
            Using reader As IO.StreamReader = New IO.StreamReader(shortPath1)
                result1 = reader.ReadToEnd()
                txthidedatabase.Text = result1
            End Using
            If shortPath1 IsNot Nothing Then
                Dim result1s As String = Nothing
                Dim binText1 As String = RegularExpressions.Regex.Replace(txthidedatabase.Text, "[^01]", "")
                Dim encoded1((binText1.Length / 8) - 1) As Byte
                For c1 As Integer = 0 To encoded1.Length - 1
                    encoded1(c1) = Convert.ToByte(binText1.Substring(c1 * 8, 8), 2)
                Next
                result1s = Encoding.ASCII.GetString(encoded1)
                txthidedatabase.Text = (result1s)
            End If

            ' Same decoding for the table name that Refresh shows as the tree root and Add uses in
            ' ALTER TABLE.
            Dim shortPath2 As String = "My settings\Cfg\NORVEDEX_Table.ini"
            Dim result2 As String
            Using reader As IO.StreamReader = New IO.StreamReader(shortPath2)
                result2 = reader.ReadToEnd()
                txthidetable.Text = result2
            End Using
            If shortPath2 IsNot Nothing Then
                Dim result2s As String = Nothing
                Dim binText2 As String = RegularExpressions.Regex.Replace(txthidetable.Text, "[^01]", "")
                Dim encoded2((binText2.Length / 8) - 1) As Byte
                For c2 As Integer = 0 To encoded2.Length - 1
                    encoded2(c2) = Convert.ToByte(binText2.Substring(c2 * 8, 8), 2)
                Next
                result2s = Encoding.ASCII.GetString(encoded2)
                txthidetable.Text = (result2s)
            End If

            ' Same decoding for the second table value, which Refresh places directly into its
            ' catalog query.
            Dim shortPath3 As String = "My settings\Cfg\NORVEDEX_Table1.ini"
            Dim result3 As String
            Using reader As IO.StreamReader = New IO.StreamReader(shortPath3)
                result3 = reader.ReadToEnd()
                txthidetable1.Text = result3
            End Using
            If shortPath3 IsNot Nothing Then
                Dim result3s As String = Nothing
                Dim binText3 As String = RegularExpressions.Regex.Replace(txthidetable1.Text, "[^01]", "")
                Dim encoded3((binText3.Length / 8) - 1) As Byte
                For c3 As Integer = 0 To encoded3.Length - 1
                    encoded3(c3) = Convert.ToByte(binText3.Substring(c3 * 8, 8), 2)
                Next
                result3s = Encoding.ASCII.GetString(encoded3)
                txthidetable1.Text = (result3s)
            End If

            ' The visible boxes mirror the decoded values. Add reads the table from
            ' txtcurrenttable, so editing that box changes the target of later statements.
            txtservershow.Text = txthidesv.Text
            txtdbshow.Text = txthidedatabase.Text
            txtcurrenttable.Text = txthidetable.Text


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closes the form on Escape. Keys pressed while a child control has focus reach this handler
    ''' only when the form's KeyPreview is set.
    ''' </summary>
    Private Sub Esc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the tree with one root node and one child per column name, ordered by name, for the
    ''' user table named in the hidden box.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try


            con = New SqlConnection(txtcnn.Text)
            ' Joins the system catalog tables to get column names of a user table (xtype 'u'). The
            ' table value is inserted as-is, with no quotes or spaces added around it, so the
            ' decoded text must itself form a valid literal for the query to parse.
            Dim str As String = "select syscolumns.name as [Column] from sysobjects, syscolumns where(sysobjects.id = syscolumns.id)and   sysobjects.xtype = 'u'and   sysobjects.name = " & txthidetable1.Text & "order by syscolumns.name"
            con.Open()
            Dim cmd As SqlCommand = New SqlCommand(str, con)

            Dim rdr As SqlDataReader = cmd.ExecuteReader()
            Dim imageList As New ImageList()
            ' The icon file is loaded on every refresh from a relative path; a missing file raises
            ' an error and goes to the Catch.
            imageList.Images.Add("Server", New System.Drawing.Icon("My settings\db16.ico"))
            TreeView1.ImageList = imageList
            Me.Controls.Add(TreeView1)
            ' Clearing first keeps repeated refreshes from stacking duplicate roots, so the root
            ' is always Nodes(0).
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add(New TreeNode(txthidetable.Text))
            While rdr.Read()
                TreeView1.Nodes(0).Nodes.Add(New TreeNode(CStr(rdr(0))))
            End While
            con.Close()
            ' Colors distinguish the root table node from its column children.
            TreeView1.Nodes.Item(0).ForeColor = System.Drawing.Color.Chocolate
            Dim i As Integer = 0
            For Each child As TreeNode In TreeView1.Nodes(0).Nodes
                child.ForeColor = System.Drawing.Color.ForestGreen
                child.Tag = "Select table"
                i += 1
            Next child

        Catch ex As Exception
            MsgBox("Error refreshing columns" + vbNewLine + "Cause : " + ex.Message, MsgBoxStyle.Exclamation, "New table info")
        End Try

    End Sub

    ''' <summary>
    ''' Sends the accumulated script in txtresult as one batch. Fill runs it even though the batch
    ''' returns no rows, and then the editing state is reset.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Try


            Dim serverName As String = txthidesv.Text
            Dim cnnstring As String = txtcnn.Text
            con = New SqlConnection(cnnstring)
            cmd = con.CreateCommand()
            Dim input As String = txtresult.Text
            ' The script is split and rejoined around line breaks before being sent, so it still
            ' goes to the server as a single command text.
            Dim arr() As String = input.Split(Environment.NewLine)
            Dim statement As String = String.Join(Environment.NewLine, arr)
            con.Open()
            adap = New SqlDataAdapter(statement, con)
            ds = New DataSet
            adap.Fill(ds)
            con.Close()
            ' Names only the last column typed, even when the script holds several accumulated
            ' blocks.
            MsgBox("Column '" + txtcolumn.Text + "' was updated", MsgBoxStyle.Information, "New table info")
            txtcolumn.Clear()
            txtlength.Clear()
            ComboBox1.Text = ""
            dgv1.Rows.Clear()
            txtresult.Clear()
            btnPreview.Enabled = False
            txtcolumn.Enabled = False
            ComboBox1.Enabled = False
            btnAdd1.Enabled = False
            btnPreview.Enabled = False
            btnAdd1.Enabled = False


        Catch ex As Exception
            MsgBox("Error executing SQL statement" + vbNewLine + "Cause : " + ex.Message, MsgBoxStyle.Exclamation, "Execute info")
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks inputs for the chosen mode. Add (RadioButton1) and alter (RadioButton3) need name,
    ''' type, length and NOT NULL, while drop (RadioButton2) needs only the name. With no mode
    ''' checked, nothing changes.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        If RadioButton1.Checked = True Then
            txtcolumn.Enabled = True
            txtlength.Enabled = True
            ComboBox1.Enabled = True
            CheckBox1.Enabled = True
            CheckBox2.Enabled = False
            btnPreview.Enabled = True
        ElseIf RadioButton2.Checked = True Then
            txtcolumn.Enabled = True
            txtlength.Enabled = False
            ComboBox1.Enabled = False
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            btnPreview.Enabled = True
        ElseIf RadioButton3.Checked = True Then
            txtcolumn.Enabled = True
            txtlength.Enabled = True
            ComboBox1.Enabled = True
            CheckBox1.Enabled = True
            CheckBox2.Enabled = False
            btnPreview.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the definition text that Add consumes. For example, name "Price", type "[decimal]",
    ''' length "10,2" and NOT NULL checked give "[Price] [decimal] (10,2) NOT NULL". Add stays
    ''' disabled unless the required fields are filled.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        If RadioButton1.Checked = True Or RadioButton3.Checked = True Then
            If (ComboBox1.Text <> "" And txtcolumn.Text <> "") Then
                btnAdd1.Enabled = True
                txtpreview.Text = "[" + txtcolumn.Text + "] "
                txtpreview.Text &= "" + ComboBox1.Text + ""
                If txtlength.Text <> "" Then
                    txtpreview.Text &= " (" & txtlength.Text & ")"
                End If
                If CheckBox1.Checked = True Then
                    txtpreview.Text &= " NOT NULL"
                End If
            End If
        ElseIf RadioButton2.Checked = True Then
            If txtcolumn.Text <> "" Then
                btnAdd1.Enabled = True
                ' A drop needs only the bracketed column name.
                txtpreview.Text = "[" + txtcolumn.Text + "] "

            End If

        End If
    End Sub

    ''' <summary>
    ''' Appends a USE / ALTER TABLE block for the current mode to the script and logs the input
    ''' values as a grid row. Repeated adds stack separate blocks, each repeating USE and ALTER
    ''' TABLE.
    ''' </summary>
    Private Sub btnAdd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd1.Click

        dgv1.Columns(0).Visible = True
        dgv1.Columns(1).Visible = True
        dgv1.Columns(2).Visible = True
        dgv1.Columns(3).Visible = True

        If RadioButton1.Checked = True Then
            Dim add0 As String = txtpreview.Text
            txtresult.Text &= vbNewLine & "USE " & txthidedatabase.Text & vbNewLine & "ALTER TABLE " & txtcurrenttable.Text & ""
            txtresult.Text &= vbNewLine & "ADD " + add0
            ' The preview is cleared and Add disabled below, so each block needs a fresh Preview.
            ' This prevents the same definition from being appended twice.
            txtpreview.Clear()
        ElseIf RadioButton2.Checked = True Then
            Dim remove0 As String = txtpreview.Text
            txtresult.Text &= vbNewLine & "USE " & txthidedatabase.Text & vbNewLine & "ALTER TABLE " & txtcurrenttable.Text & ""
            txtresult.Text &= vbNewLine & "DROP COLUMN " + remove0
            txtpreview.Clear()
        ElseIf RadioButton3.Checked = True Then
            Dim update0 As String = txtpreview.Text
            txtresult.Text &= vbNewLine & "USE " & txthidedatabase.Text & vbNewLine & "ALTER TABLE " & txtcurrenttable.Text & ""
            txtresult.Text &= vbNewLine & "ALTER COLUMN " + update0
            txtpreview.Clear()
        End If
        ' The row takes the still-filled input values, not the preview. After a drop, the type
        ' cell shows whatever type item was last selected.
        dgv1.Rows.Add(txtcolumn.Text, ComboBox1.SelectedItem, CheckBox1.Checked, CheckBox2.Checked)
        dgv1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.ColumnHeader)
        btnAdd1.Enabled = False
    End Sub


    ''' <summary>
    ''' Clears the script, grid and inputs and relocks the controls, discarding any blocks that have
    ''' not been executed.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtcolumn.Clear()
        ComboBox1.Text = ""
        dgv1.Rows.Clear()
        txtresult.Text = ""
        txtlength.Text = ""
        txtcolumn.Enabled = False
        ComboBox1.Enabled = False
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        btnAdd1.Enabled = False
        btnPreview.Enabled = False
    End Sub

    ''' <summary>
    ''' In drop and alter modes, clicking a tree node fills the column name. Clicking the root
    ''' copies the table name instead.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If RadioButton2.Checked = True Or RadioButton3.Checked = True Then
            txtcolumn.Text = Me.TreeView1.SelectedNode.Text
        End If
    End Sub

    ''' <summary>
    ''' Changing mode relocks and clears the inputs, so Select must be pressed again. The handlers
    ''' for the newly checked and the unchecked buttons both run with the same effect.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        txtcolumn.Enabled = False
        ComboBox1.Enabled = False
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        btnPreview.Enabled = False
        btnAdd1.Enabled = False
        txtlength.Enabled = False
        txtcolumn.Text = ""
        ComboBox1.Text = ""
        txtlength.Text = ""
        CheckBox1.Checked = False
    End Sub

    ''' <summary>
    ''' Identical reset to the first mode handler.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        txtcolumn.Enabled = False
        ComboBox1.Enabled = False
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        btnPreview.Enabled = False
        btnAdd1.Enabled = False
        txtlength.Enabled = False
        txtcolumn.Text = ""
        txtlength.Text = ""
        ComboBox1.Text = ""
        CheckBox1.Checked = False
    End Sub

    ''' <summary>
    ''' Identical reset to the first mode handler.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        txtcolumn.Enabled = False
        ComboBox1.Enabled = False
        CheckBox1.Enabled = False
        CheckBox2.Enabled = False
        btnPreview.Enabled = False
        btnAdd1.Enabled = False
        txtlength.Enabled = False
        txtcolumn.Text = ""
        txtlength.Text = ""
        ComboBox1.Text = ""
        CheckBox1.Checked = False
    End Sub
End Class
