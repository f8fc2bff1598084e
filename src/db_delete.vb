' A Windows Forms dialog that lists the databases on a SQL Server instance, drops a chosen one and
' runs free-form SQL text. On load it reads two settings files written as runs of binary digits,
' turns them into a connection string and a server name, and keeps both in hidden text boxes.
' Every later handler reads those boxes, so Load has to succeed before Refresh, Delete or Execute
' can connect. Refresh fills the tree, selecting a node copies its text into the database box, and
' Delete drops whatever name that box holds.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Public Class db_delete
    Dim adap As SqlDataAdapter
    ''' <summary>
    ''' Shared by the click handlers, each of which assigns a new connection here rather than
    ''' reusing the previous one.
    ''' </summary>
    Dim con As SqlConnection
    Dim ds As DataSet
    Dim cmd As SqlCommand

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try
            ' The connection string is the text that Load decoded into the hidden txtcnn box.
            con = New SqlConnection(txtcnn.Text)
            Dim sql As String = "Select name from sys.databases"
            Dim cmd As SqlCommand
            Dim myreader As SqlDataReader
            Dim node As TreeNode
            Dim node2 As TreeNode
            con.Open()
            cmd = New SqlCommand(sql, con)
            myreader = cmd.ExecuteReader
            Dim imgList As New ImageList
            ' The icon path is relative to the working directory, so a missing file throws and the
            ' Catch closes the connection and shows the cause.
            imgList.Images.Add("Server", New Icon("My settings\db16.ico"))
            TreeView1.ImageList = imgList
            Me.Controls.Add(TreeView1)
            TreeView1.Nodes.Clear()
            ' The root node shows the server name and each database becomes its child, so Nodes(0)
            ' below always refers to that root.
            node2 = New TreeNode(txthidesv.Text)
            TreeView1.Nodes.Add(node2)
            While myreader.Read()
                TreeView1.Nodes(0).Nodes.Add(New TreeNode(myreader.Item(0)))
            End While
            con.Close()
            Dim index As Integer = 0
            ' Colour and Tag are set on the database children only, so the root keeps its
            ' defaults.
            For Each node In TreeView1.Nodes(0).Nodes
                node.ForeColor = Color.Chocolate
                node.Tag = "Select databse"
                index += 1
            Next
        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Error refreshing databases" + vbNewLine + "Cause : " + ex.Message, vbExclamation, "Delete database info")
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If txtdatabase.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("Do you want to delete database '" + txtdatabase.Text + "'?", "Delete database", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                    Dim serverName As String = txthidesv.Text
                    Dim strconnect As String
                    Dim strsql As String
                    strconnect = txtcnn.Text
                    con = New SqlConnection(strconnect)
                    cmd = con.CreateCommand
                    ' Closing brackets are doubled so the name stays one quoted identifier: a]b
                    ' becomes DROP DATABASE [a]]b].
                    strsql = "DROP DATABASE [" + txtdatabase.Text.Replace("]", "]]") + "]"
                    con.Open()
                    cmd.CommandText = strsql
                    ' SQL Server refuses to drop a database that is in use; that error reaches the
                    ' Catch, which shows the cause and clears the box.
                    cmd.ExecuteNonQuery()
                    MsgBox("Database '" + txtdatabase.Text + "' was deleted", vbInformation, "Delete database info")
                    txtdatabase.Clear()
                    con.Close()
                End If
            End If
        Catch ex As Exception
            MsgBox("Error deleting a database" + vbNewLine + "Cause : " + ex.Message, vbExclamation, "Delete database info")
            txtdatabase.Clear()
        End Try
    End Sub

    Private Sub db_delete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure, such as a missing file, is swallowed, leaving the hidden boxes with raw
        ' file text or empty, so later connections fail with their own messages.
        Try
            txthidesv.Visible = False
            txtcnn.Visible = False
            btnAdvanced2.Visible = False
            ' 266 is the compact height; the Advanced button grows the form to 468.
            Me.Size = New Size(418, 266)
            Dim CnnPath = "My settings\Cfg\NORVEDEX_Cnn.ini"
            Using CnnName As StreamReader = New StreamReader(CnnPath)
                Dim string11 As String = CnnName.ReadToEnd()
                txtcnn.Text = string11
            End Using
            If CnnPath IsNot Nothing Then
                Dim cnndecrypt As String = Nothing
                ' Every character other than 0 and 1 is removed, line breaks included, so the file
                ' may wrap its digits.
                Dim strCnn As String = System.Text.RegularExpressions.Regex.Replace(txtcnn.Text, "[^01]", "")
                ' The upper bound is count/8 - 1: 16 digits give bound 1 and two bytes, while an
                ' empty file gives bound -1, an empty array and an empty result. A count that is
                ' not a multiple of 8 can round the bound up so Substring throws into the empty
                ' Catch.
                Dim octet(CInt(strCnn.Length / 8 - 1)) As Byte

                For i As Integer = 0 To octet.Length - 1
                    ' Each 8-digit group is parsed in base 2, so 00110001 becomes 49.
                    octet(i) = Convert.ToByte(strCnn.Substring(i * 8, 8), 2)
                Next

                ' Bytes above 127 have no ASCII character and come out as question marks.
                cnndecrypt = Encoding.ASCII.GetString(octet)
                txtcnn.Text = cnndecrypt
            End If
            ''''''''''''''''''''''''''''''GET SERVER NAME 1''''''''''''''''''''''''''''''
            Dim sqlpath = "My settings\Cfg\NORVEDEX_Server.ini"
            ' The server name file uses the same digit-to-byte scheme as the connection file
            ' above.
            Using sqlName As StreamReader = New StreamReader(sqlpath)
                Dim string12 As String = sqlName.ReadToEnd()
                txthidesv.Text = string12
            End Using
            If sqlpath IsNot Nothing Then
                Dim sqldecrypt As String = Nothing
                Dim sqlBinaryInput As String = System.Text.RegularExpressions.Regex.Replace(txthidesv.Text, "[^01]", "")
                Dim octetserver(CInt(sqlBinaryInput.Length / 8 - 1)) As Byte

                For i As Integer = 0 To octetserver.Length - 1
                    octetserver(i) = Convert.ToByte(sqlBinaryInput.Substring(i * 8, 8), 2)
                Next

                sqldecrypt = Encoding.ASCII.GetString(octetserver)
                txthidesv.Text = sqldecrypt
            End If
            txtsvshow.Text = txthidesv.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Esc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Try
            lblMessage.Visible = False
            Dim query As String
            Dim str2() As String
            Dim strconnect As String
            Dim serverName As String = txthidesv.Text
            Dim result As String
            strconnect = txtcnn.Text
            con = New SqlConnection(strconnect)
            cmd = con.CreateCommand
            query = RichTextBox1.Text
            ' The text is split and rejoined with newlines, then sent as one command rather than
            ' as separate statements.
            str2 = query.Split(System.Environment.NewLine)
            result = Microsoft.VisualBasic.Strings.Join(str2, Environment.NewLine)
            con.Open()
            cmd.CommandText = result
            ' The rows-affected count is discarded; success only shows a message, and txtresult is
            ' written only on error.
            cmd.ExecuteNonQuery()
            MsgBox("SQL statement was executed", vbInformation, "Execute info")
            con.Close()
        Catch ex As Exception
            txtresult.Clear()
            MsgBox("Error executing SQL statement" + vbNewLine + "Cause : " + ex.Message, vbExclamation, "Execute info")
            txtresult.Text = "Result executing SQL statement" + vbNewLine + ex.Message
        End Try

    End Sub

    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        ' Swaps which of the two buttons is visible so the same spot toggles between the expanded
        ' and compact sizes.
        btnAdvanced2.Visible = True
        btnAdvanced.Visible = False
        Me.Size = New Size(418, 468)
    End Sub

    Private Sub btnAdvanced2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced2.Click
        btnAdvanced.Visible = True
        btnAdvanced2.Visible = False
        Me.Size = New Size(418, 266)
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Selecting the root puts the server name in the box, and Delete would then try to drop a
        ' database of that name.
        txtdatabase.Text = TreeView1.SelectedNode.Text
    End Sub

    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' Clears the query text and the error output together.
        RichTextBox1.Text = ""
        txtresult.Text = ""
    End Sub
End Class
