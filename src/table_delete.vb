' A WinForms tool that lists a database's tables, drops a chosen one, and runs free-form SQL. On
' load it reads three config files, each holding text written as 8-bit binary digit groups, and
' decodes them into the connection string, server name and database name. The refresh, delete and
' execute handlers each open their own SqlConnection from that decoded connection string. Picking
' a tree node fills the table-name box that the delete button reads, and two buttons switch the
' form between a compact and an expanded height.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO
Public Class table_delete
    ''' <summary>
    ''' Form-level fields shared by the handlers; con is reassigned on every refresh, delete or
    ''' execute, so it holds whichever connection was created last.
    ''' </summary>
    Dim adap As SqlDataAdapter
    Dim con As SqlConnection
    Dim ds As DataSet
    Dim cmd As SqlCommand
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try

            ' The connection string comes from the hidden box filled at load, so refresh fails
            ' until load has decoded a valid string.
            con = New SqlConnection(txtcnn.Text)
            Dim strEx As String = "Select name from sys.tables"
            con.Open()
            Dim cmd As New SqlCommand(strEx, con)
            ' The reader stays open until the loop below has consumed every row, and only then is
            ' the connection closed.
            Dim rd As SqlDataReader = cmd.ExecuteReader()
            Dim imageList1 As New ImageList
            ' The icon file must exist. Otherwise the exception is shown before the tree is
            ' cleared, so the old list stays.
            imageList1.Images.Add("Server", New System.Drawing.Icon("My settings\db16.ico"))
            TreeView1.ImageList = imageList1
            Controls.Add(TreeView1)
            ' Clearing happens only after the query and icon load succeed, so a failure leaves the
            ' previous tree in place.
            TreeView1.Nodes.Clear()
            ' A single root node labelled with the decoded database name; every table becomes a
            ' child of Nodes(0).
            TreeView1.Nodes.Add(New TreeNode(txthidedatabase.Text))
            Do While rd.Read()
                TreeView1.Nodes(0).Nodes.Add(New TreeNode(CStr(rd(0))))
            Loop
            con.Close()
            TreeView1.Nodes(0).ForeColor = Color.Chocolate
            Dim i As Integer = 0
            ' Only the direct children, meaning the table nodes, get the green colour and tag; the
            ' root keeps its own colour.
            For Each rootNode As TreeNode In TreeView1.Nodes(0).Nodes
                rootNode.ForeColor = Color.ForestGreen
                rootNode.Tag = "Select table"
                i = i + 1
            Next
        Catch ex As Exception
            ' The connection may already be closed or never opened here; either way the error box
            ' follows.
            If con IsNot Nothing Then con.Close()
            MsgBox("Error refreshing tables" & vbNewLine & "Cause : " & ex.Message, vbExclamation, "Delete table info")
        End Try
    End Sub
    Private Sub Esc_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = (Windows.Forms.Keys.Escape) Then Me.Close()
    End Sub

    Private Sub table_delete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txthidesv.Visible = False
            txtcnn.Visible = False
            txthidedatabase.Visible = False
            txthidetable.Visible = False
            btnAdvanced2.Visible = False
            ' 265 pixels is the collapsed height that hides the advanced SQL area; btnAdvanced
            ' expands it to 461.
            Me.Size = New Size(418, 265)
            '---------------------------
            'Open connecting and server config files
            '---------------------------
            Dim path As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            ' A missing file throws here and jumps to the empty Catch, so every field after this
            ' point stays blank without any message.
            Using b As New StreamReader(path)
                Dim content1 As String = b.ReadToEnd
                txtcnn.Text = content1
            End Using
            'DECODE connect file
            If path IsNot Nothing Then
                Dim outString As String = Nothing
                ' Anything other than 0 or 1 is stripped, so spaces or line breaks between byte
                ' groups don't matter.
                Dim binaryDigits As String = System.Text.RegularExpressions.Regex.Replace(txtcnn.Text, "[^01]", "")
                ' One byte per 8 digits; for example, 16 digits give an upper bound of 1, meaning
                ' two bytes.
                Dim byteArray(binaryDigits.Length / 8 - 1) As Byte
                For i As Integer = 0 To byteArray.Length - 1
                    ' Each 8-digit slice is parsed in base 2; for example, "01000001" becomes 65.
                    byteArray(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
                Next
                ' Bytes are read as ASCII, so 65 yields "A".
                outString = System.Text.Encoding.ASCII.GetString(byteArray)
                txtcnn.Text = outString

            End If
            ' The server file is decoded the same way as the connection file, and the result is
            ' used only for display.
            Dim path1 As String = "My settings\Cfg\NORVEDEX_Server.ini"
            Using b As New StreamReader(path1)
                Dim content2 As String = b.ReadToEnd
                txthidesv.Text = content2
            End Using
            'DECODE server file
            If path1 IsNot Nothing Then
                Dim outString As String = Nothing
                Dim binaryDigits As String = System.Text.RegularExpressions.Regex.Replace(txthidesv.Text, "[^01]", "")
                Dim byteArray(binaryDigits.Length / 8 - 1) As Byte
                For i As Integer = 0 To byteArray.Length - 1
                    byteArray(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
                Next
                outString = System.Text.Encoding.ASCII.GetString(byteArray)
                txthidesv.Text = outString

            End If
            'GET INFORMATION FROM CONFG DATABASE
            Dim pathdb As String = "My settings\Cfg\NORVEDEX_Database.ini"
            ' The database name decoded here becomes the label of the tree's root node on refresh.
            Using b As New StreamReader(pathdb)
                Dim content3 As String = b.ReadToEnd
                txthidedatabase.Text = content3
            End Using
            'DECODE DATABASE FILE
            If pathdb IsNot Nothing Then
                Dim outString As String = Nothing
                Dim binaryDigits As String = System.Text.RegularExpressions.Regex.Replace(txthidedatabase.Text, "[^01]", "")
                Dim byteArray(binaryDigits.Length / 8 - 1) As Byte
                For i As Integer = 0 To byteArray.Length - 1
                    byteArray(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
                Next
                outString = System.Text.Encoding.ASCII.GetString(byteArray)
                txthidedatabase.Text = outString
            End If
            'PLACE SERVER,DATABASE INTO TEXTBOX
            txtservershow.Text = txthidesv.Text
            txtdbshow.Text = txthidedatabase.Text


        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            ' An empty box does nothing at all: no prompt and no error.
            If txttable.Text <> "" Then
                Dim confirm As DialogResult = MessageBox.Show("Do you want to delete table '" & txttable.Text & "'?", "Delete table", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If confirm = System.Windows.Forms.DialogResult.Yes Then
                    Dim serName As String = txthidesv.Text
                    Dim cnn As String = txtcnn.Text
                    con = New SqlConnection(cnn)
                    cmd = con.CreateCommand
                    ' The name is wrapped in brackets, with any ] doubled, so a]b becomes [a]]b].
                    ' Because it has no schema, it resolves against the connection's default
                    ' schema.
                    Dim statement As String = "DROP TABLE [" & txttable.Text.Replace("]", "]]") & "]"
                    con.Open()
                    cmd.CommandText = statement
                    cmd.ExecuteNonQuery()
                    MsgBox("Table '" & txttable.Text & "' was deleted", vbInformation, "Delete table info")
                    txttable.Clear()
                    ' The connection is closed only on success; a failed DROP goes straight to the
                    ' Catch with the connection still open.
                    con.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Error : " & vbNewLine & "Cause : " & ex.Message, vbInformation, "Delete table info")
        End Try

    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnExecute.Click
        Try
            lblMessage.Visible = False
            Dim serName As String = txthidesv.Text
            Dim cnn As String = txtcnn.Text
            con = New SqlConnection(cnn)
            cmd = con.CreateCommand
            'for multi line sql statements
            Dim value As String
            value = RichTextBox1.Text
            ' The text is split and then rejoined on the same separator, and the whole result is
            ' sent as a single command batch.
            Dim lines As String() = value.Split(Environment.NewLine)

            ' Join the lines:
            Dim result As String = Join(lines, Environment.NewLine)
            con.Open()
            cmd.CommandText = result
            ' ExecuteNonQuery returns no rows, so a SELECT here runs but shows nothing. Only
            ' errors reach txtresult.
            cmd.ExecuteNonQuery()
            MsgBox("SQL statement was executed", vbInformation, "Execute info")
            con.Close()

        Catch ex As Exception
            'Handle exception error
            txtresult.Clear()
            MsgBox("Error executing SQL statement" & vbNewLine & "Cause : " & ex.Message, vbExclamation, "Execute info")
            ' The error text goes both to the message box and to txtresult, which is cleared first
            ' so it only ever holds the latest failure.
            txtresult.Text = "Result executing SQL statement" & vbNewLine & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' btnAdvanced and btnAdvanced2 occupy the role of one toggle, and exactly one of them is
    ''' visible at any time.
    ''' </summary>
    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        btnAdvanced2.Visible = True
        btnAdvanced.Visible = False
        Me.Size = New Size(418, 461)
    End Sub

    Private Sub btnAdvanced2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced2.Click
        btnAdvanced.Visible = True
        btnAdvanced2.Visible = False
        Me.Size = New Size(418, 265)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Any node's text is copied, so selecting the root puts the database name into the table
        ' box.
        Me.txttable.Text = TreeView1.SelectedNode.Text
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' Only the SQL input and the result text are cleared; the tree and the table box keep
        ' their contents.
        txtresult.Text = ""
        RichTextBox1.Text = ""
    End Sub
End Class
