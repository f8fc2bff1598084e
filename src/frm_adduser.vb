Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO
''' <summary>
''' Form for SQL Server logins: page 0 adds a login with a password and a user for it in the
''' current database, page 1 lists the server's logins and the database's users, page 2 deletes
''' the user picked together with its login of the same name.
''' </summary>
Public Class frm_adduser
    ''' <summary>
    ''' The handlers share con and cmd. Each handler replaces both with a new connection built from
    ''' txtcnn.Text, so nothing is kept between clicks.
    ''' </summary>
    Dim con As SqlConnection
    Dim cmd As SqlCommand

    Private Sub Esc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The connection string is kept on disk as runs of eight 0/1 characters, one run per ASCII
    ''' byte. Every other character is removed before decoding. Any error here (a missing file, a
    ''' bad digit) is swallowed silently, which leaves txtcnn with the undecoded text or empty.
    ''' </summary>
    Private Sub frm_adduser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtcnn.Visible = False
            Dim path As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            Using b As New StreamReader(path)
                txtcnn.Text = b.ReadToEnd
            End Using
            'DECODE connect file
            Dim binaryDigits As String = Regex.Replace(txtcnn.Text, "[^01]", "")
            ' The upper bound is digits/8 - 1, so 24 digits give bounds 0 to 2, which is three
            ' bytes.
            Dim byteArray(binaryDigits.Length / 8 - 1) As Byte
            For i As Integer = 0 To byteArray.Length - 1
                ' Each run of eight digits is parsed in base 2. For example, "01000001" becomes
                ' 65, which the ASCII step below turns into "A".
                byteArray(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
            Next
            txtcnn.Text = System.Text.Encoding.ASCII.GetString(byteArray)
        Catch ex As Exception

        End Try
        ' The refresh runs even if decoding failed, so a bad or missing connection file shows up
        ' as its error message.
        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds all three lists from scratch. sys.sql_logins holds only SQL-authentication logins,
    ''' and type 'S' selects SQL users, so Windows logins and users never appear. cboUser gets the
    ''' same names as lstUsers, so a delete always picks a database user.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try
            lstLogins.Items.Clear()
            lstUsers.Items.Clear()
            cboUser.Items.Clear()
            con = New SqlConnection(txtcnn.Text)
            con.Open()
            cmd = New SqlCommand("SELECT name FROM sys.sql_logins", con)
            Using rd As SqlDataReader = cmd.ExecuteReader()
                While rd.Read()
                    lstLogins.Items.Add(CStr(rd(0)))
                End While
            End Using
            cmd = New SqlCommand("SELECT name FROM sys.database_principals WHERE type = 'S'", con)
            Using rd As SqlDataReader = cmd.ExecuteReader()
                While rd.Read()
                    lstUsers.Items.Add(CStr(rd(0)))
                    cboUser.Items.Add(CStr(rd(0)))
                End While
            End Using
            con.Close()
        Catch ex As Exception
            MsgBox("Error listing logins and users" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Users info")
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' An empty login name does nothing and shows no message.
            If txtlogin.Text <> "" Then
                ' DDL takes no parameters: the name is bracket-quoted with ] doubled and the
                ' password quoted with ' doubled.
                Dim name As String = "[" & txtlogin.Text.Replace("]", "]]") & "]"
                con = New SqlConnection(txtcnn.Text)
                cmd = con.CreateCommand
                con.Open()
                ' The login is created first because CREATE USER ... FOR LOGIN needs it to exist.
                ' If the second statement fails, the login stays on the server and only the error
                ' is shown.
                cmd.CommandText = "CREATE LOGIN " & name & " WITH PASSWORD = '" & txtpassword.Text.Replace("'", "''") & "'"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "CREATE USER " & name & " FOR LOGIN " & name
                cmd.ExecuteNonQuery()
                con.Close()
                MsgBox("User '" & txtlogin.Text & "' was added", MsgBoxStyle.Information, "Add user info")
                ' The inputs are cleared only after both statements succeed. After an error, the
                ' typed name and password stay in the boxes.
                txtlogin.Clear()
                txtpassword.Clear()
                btnRefresh_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox("Error adding user" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Add user info")
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If cboUser.Text <> "" Then
                Dim confirm As DialogResult = MessageBox.Show("Do you want to delete user '" & cboUser.Text & "' and its login?", "Delete user", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If confirm = System.Windows.Forms.DialogResult.Yes Then
                    Dim name As String = "[" & cboUser.Text.Replace("]", "]]") & "]"
                    con = New SqlConnection(txtcnn.Text)
                    cmd = con.CreateCommand
                    con.Open()
                    ' Both drops use the same bracketed name. The login removed is therefore the
                    ' one named like the user, not necessarily the login the user was mapped to.
                    ' If DROP USER fails, DROP LOGIN is never run.
                    cmd.CommandText = "DROP USER " & name
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "DROP LOGIN " & name
                    cmd.ExecuteNonQuery()
                    con.Close()
                    MsgBox("User '" & cboUser.Text & "' was deleted", MsgBoxStyle.Information, "Delete user info")
                    ' Refreshing rebuilds cboUser, so the deleted name disappears from the picker.
                    btnRefresh_Click(sender, e)
                End If
            End If
        Catch ex As Exception
            MsgBox("Error deleting user" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Delete user info")
        End Try
    End Sub
End Class
