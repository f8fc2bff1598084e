' Lets the user create SQL Server databases, list the databases on a server and run typed SQL
' text, using a connection string and a server name read from two ini files. On load, each file's
' text is reduced to its 0 and 1 characters, read as 8-bit groups and turned into ASCII, and the
' results are kept in hidden text boxes. The add, refresh and execute handlers each open a new
' connection from the decoded connection text, so they depend on the load step having filled it.
' Two toggle buttons switch the form between a short and a tall layout.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions                      ' using regex - - - - - - '
Imports System.IO

Public Class db_new
    Dim adap As SqlDataAdapter
    ''' <summary>
    ''' Shared by the add and execute handlers so that their catch blocks can close the connection
    ''' that was opened before a failure.
    ''' </summary>
    Dim con As SqlConnection
    Dim ds As DataSet
    Dim cmd As SqlCommand
    Private Sub Esc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub db_new_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' - - - - - - - - - - - - - - - - - - - - '
            ' - -  set ini to textbox : connection -  '
            ' - - - - - - - - - - - - - - - - - - - - '
            txthidesv.Visible = False
            txtcnn.Visible = False
            btnAdvanced2.Visible = False
            ' Starts in the short layout, the same size btnAdvanced2 restores; btnAdvanced
            ' switches to height 468.
            Me.Size = New System.Drawing.Size(418, 258)
            Dim fileshow1 As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            ' Relative path, so it is resolved against the process's current directory; a missing
            ' file throws, and the empty catch below silently ends loading with the hidden boxes
            ' left unfilled.
            Using sr As StreamReader = New StreamReader(fileshow1)
                Dim fileContents_cnn As String = sr.ReadToEnd()
                txtcnn.Text = fileContents_cnn
            End Using
            ' - - - - - - - - - - - - - - - - - - - - '
            ' -  decode the connection and server  -  '
            ' - - - - - - - - - - - - - - - - - - - - '
            If fileshow1 IsNot Nothing Then
                Dim strResult As String = Nothing
                ' Any character other than 0 or 1, such as spaces or line breaks, is dropped, so
                ' the bits may be spread across lines in the file.
                Dim strBeforeHash As String = Regex.Replace((txtcnn.Text), "[^01]", "")     ' using regex to clear & get only 0-1 for get back true code  - - - - - '
                Dim bytBeforeHash((strBeforeHash.Length / 8) - 1) As Byte
                For i As Integer = 0 To bytBeforeHash.Length - 1

                    ' Each 8-character slice is parsed as base 2, for example "01000001" becomes
                    ' 65, which ASCII maps to "A".
                    bytBeforeHash(i) = Convert.ToByte(strBeforeHash.Substring(i * 8, 8), 2)
                Next
                strResult = System.Text.Encoding.ASCII.GetString(bytBeforeHash)   ' create asci code group for readable string  - - - - - - - - - - - - - - '
                txtcnn.Text = strResult
            End If
            ' - - - - - - - - - - - - - - - - - - - - '
            ' - - -  set ini to textbox : server  - - '
            ' - - - - - - - - - - - - - - - - - - - - '
            Dim fileshow As String = "My settings\Cfg\NORVEDEX_Server.ini"
            Using sr As StreamReader = New StreamReader(fileshow)
                Dim fileContents_server As String = sr.ReadToEnd()
                txthidesv.Text = fileContents_server
            End Using
            ' - - - - - - - - - - - - - - - - - - - - '
            ' - - - decode text from textbox - - - -  '
            ' - - - - - - - - - - - - - - - - - - - - '
            If fileshow IsNot Nothing Then
                Dim strResult As String = Nothing
                ' Same bit-to-ASCII decoding as the connection file above.
                Dim strBeforeHash As String = Regex.Replace((txthidesv.Text), "[^01]", "")     ' using regex to clear & get only 0-1 for get back true code  - - - - - '
                Dim bytBeforeHash((strBeforeHash.Length / 8) - 1) As Byte
                For i As Integer = 0 To bytBeforeHash.Length - 1

                    bytBeforeHash(i) = Convert.ToByte(strBeforeHash.Substring(i * 8, 8), 2)
                Next
                strResult = System.Text.Encoding.ASCII.GetString(bytBeforeHash)   ' create asci code group for readable string  - - - - - - - - - - - - - - '
                txthidesv.Text = strResult
            End If

            ' - - - - - - - - - - - - - - - - - -' 
            ' - -  show server to text - - - -  '
            ' - - - - - - - - - - - - - - - - - '
            txtsvshow.Text = txthidesv.Text

        Catch ex As Exception

        End Try
    End Sub
    '------------ start add databases -----------'
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Try
            ' An empty name does nothing and shows no message.
            If txtdatabase.Text <> "" Then
                Dim currentserver As String = txthidesv.Text
                Dim cnnstring As String = txtcnn.Text
                con = New SqlConnection(cnnstring)
                cmd = con.CreateCommand
                ' The name is wrapped in brackets with each ] doubled, so "a]b" becomes CREATE
                ' DATABASE [a]]b] and cannot end the identifier early.
                Dim statement = "CREATE DATABASE [" & txtdatabase.Text.Replace("]", "]]") & "]"
                con.Open()
                cmd.CommandText = statement
                cmd.ExecuteNonQuery()
                ' The message box appears before Close, so the connection stays open until the
                ' user dismisses it.
                MsgBox("New database '" & txtdatabase.Text & "' was added", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "New database info")
                con.Close()
                txtdatabase.Clear()
            End If
        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Error adding database" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Create database info")
            ' The name box is cleared on failure as well as on success.
            txtdatabase.Clear()
        End Try
    End Sub
    '------------ start refresh databases -----------'
    Private Sub btnRefresh_Click_1(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Try
            ' Lists every name returned from sys.databases under one root node labelled with the
            ' decoded server name.
            con = New SqlConnection(txtcnn.Text)
            Dim query As String = "Select name from sys.databases"
            con.Open()
            Dim dbcmd As SqlCommand = New SqlCommand(query, con)
            Dim result As SqlDataReader
            result = dbcmd.ExecuteReader()
            Dim img As New ImageList
            ' The icon path is relative like the ini files; if loading it throws, the exception is
            ' swallowed and the tree keeps its old contents, because Clear has not run yet.
            img.Images.Add("Server", New Icon("My settings\db16.ico"))
            TreeView1.ImageList = img
            Me.Controls.Add(TreeView1)
            TreeView1.Nodes.Clear()
            Dim parentnodes = New TreeNode(txthidesv.Text)
            TreeView1.Nodes.Add(parentnodes)
            While result.Read()
                ' Nodes(0) is the root just added, since Clear emptied the tree first.
                TreeView1.Nodes(0).Nodes.Add(New TreeNode(CStr(result(0))))
            End While
            con.Close()
            Dim i = 0
            ' Every database node gets the same color and the same Tag text.
            For Each node As TreeNode In TreeView1.Nodes(0).Nodes
                node.ForeColor = Color.Chocolate
                node.Tag = "Select databse"
                i += +1
            Next
        Catch ex As Exception
        End Try
    End Sub
    '------------ start execute sql script -----------'
    Private Sub btnExecute_Click(sender As System.Object, e As System.EventArgs) Handles btnExecute.Click
        Try
            lblMessage.Visible = False
            Dim currentserver As String = txthidesv.Text
            Dim cnnstring As String = txtcnn.Text
            con = New SqlConnection(cnnstring)
            cmd = con.CreateCommand
            Dim input As String = RichTextBox1.Text
            Dim arr As String() = input.Split(System.Environment.NewLine)
            ' The rejoined text is sent as a single command text, so the whole box runs as one
            ' batch in one ExecuteNonQuery call.
            Dim statement As String = Join(arr, System.Environment.NewLine)
            con.Open()
            cmd.CommandText = statement
            cmd.ExecuteNonQuery()
            MsgBox("SQL statement was executed", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Execute info")
            con.Close()
        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            ' Error text goes both to a message box and to txtresult; success writes nothing to
            ' txtresult.
            txtresult.Clear()
            MsgBox("Error executing SQL statement" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Execute info")
            txtresult.Text = "Result executing SQL statement" & vbNewLine & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Restores the short 258-high layout and shows btnAdvanced again, the reverse of the handler
    ''' below.
    ''' </summary>
    Private Sub btnAdvanced2_Click(sender As System.Object, e As System.EventArgs) Handles btnAdvanced2.Click
        btnAdvanced.Visible = True
        btnAdvanced2.Visible = False
        Me.Size = New System.Drawing.Size(418, 258)
    End Sub
    Private Sub btnAdvanced_Click(sender As System.Object, e As System.EventArgs) Handles btnAdvanced.Click
        btnAdvanced2.Visible = True
        btnAdvanced.Visible = False
        Me.Size = New System.Drawing.Size(418, 468)
    End Sub
    ''' <summary>
    ''' Clears both the script input and the result text.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        RichTextBox1.Text = ""
        txtresult.Text = ""
    End Sub
End Class
