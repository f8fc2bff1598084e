Imports System.Runtime.InteropServices
Imports System.Data.Sql
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Text

Public Class frmlogin1
    ''' <summary>
    ''' con holds the connection opened by SQLWindows and by the current-database handlers. SQLUsers
    ''' declares its own local con instead, so the SQL-login path never touches this field.
    ''' </summary>
    Dim con As SqlClient.SqlConnection
    Dim adap As SqlClient.SqlDataAdapter
    Dim ds As DataSet

    ''' <summary>
    ''' Win32 SendMessage import. ChangeProgBarColor uses it to send a message straight to the
    ''' progress bar's window handle, passing the enum value as wParam and 0 as lParam.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    '+++++++++++++++++++++++++DRIVER DB LISTLOAD+++++++++++++
    Public Property ServerCombo As ComboBox
        Get
            ' Exposes the form's cboServer to other code. Setting it rebinds the field only; the
            ' control shown on the form is not replaced or added.
            Return cboServer
        End Get
        Set(ByVal value As ComboBox)
            cboServer = value
        End Set
    End Property
    '==========================================================
    Private Sub GetServerList()
        ' Full enumeration: fills cboServer with the four fixed entries and the "<Load more...>"
        ' placeholder, then appends every instance found on the network. The AppStarting cursor
        ' signals the wait, because GetDataSources blocks the UI thread while it scans.
        Me.Cursor = Cursors.AppStarting

        Dim aServers As SqlDataSourceEnumerator = SqlDataSourceEnumerator.Instance()
        ' GetDataSources returns one row per discovered instance, with ServerName and InstanceName
        ' columns; InstanceName is empty for a default instance.
        Dim datatable As DataTable = aServers.GetDataSources()

        Dim servername As String = String.Empty

        ' These fixed entries match GetServerListSql, so the common local names are still offered
        ' after the caller clears the list for a full scan.
        cboServer.Items.Add("localhost")
        cboServer.Items.Add("localhost\SQLEXPRESS")
        cboServer.Items.Add(".\MSSQLSERVER")
        cboServer.Items.Add("127.0.0.1\SQLEXPRESS")
        cboServer.Items.Add("<Load more...>")
        For Each dr As DataRow In datatable.Rows
            servername = String.Empty

            servername = CStr(dr("ServerName"))

            ' Example: ServerName "PC1" with InstanceName "SQLEXPRESS" becomes "PC1\SQLEXPRESS";
            ' with an empty InstanceName the entry is just "PC1".
            If dr("InstanceName").ToString().Length > 0 Then
                servername = servername & "\" & dr("InstanceName")
            End If
            cboServer.Items.Add(servername)
        Next


        Me.Cursor = Cursors.Default
    End Sub
    Private Sub frmlogin1_FormClosing(sender As Object, e As FormClosingEventArgs)
        ' ExitThread ends the UI message loop. Closing this form, including through Escape in
        ' Esc_KeyDown, therefore shuts down every form on this thread, not just this one.
        Application.ExitThread()
    End Sub

    ''' <summary>
    ''' ChangeProgBarColor sends these values as wParam; the names give the colour the bar takes for
    ''' each value.
    ''' </summary>
    Enum ProgressBarColor
        Green = &H1
        Red = &H2
        Yellow = &H3
    End Enum
    '+++LOAD PROGRESS BARCOLOR
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        ' wParam is the enum's integer value (1, 2 or 3). In this form SQLWindows passes Red and
        ' SQLUsers passes Yellow, so the bar's colour shows which kind of login succeeded.
        frmlogin1.SendMessage(ProgressBar_Name.Handle, &H410, ProgressBar_Color, 0)
    End Sub
    '-------------------------------------------------------------------
    Private Sub frmlogin1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The closing handler is attached in code rather than with Handles. The one-element array
        ' makes the loop run once, for this form.
        Dim Forms As Form() = {Me}
        For Each F As Form In Forms
            AddHandler F.FormClosing, AddressOf Me.frmlogin1_FormClosing
        Next

        btnAddDb.Enabled = True
        Dim Platform() As String = {"Microsoft SQL Server"}
        Dim TheOptions() As String = Platform



        ' Binding the one-entry list selects index 0, which raises cboEngine_SelectedIndexChanged.
        ' That fills cboServer with the SQL Server defaults and writes the platform file before
        ' the saved server name is restored below.
        cboEngine.DataSource = TheOptions.ToArray

        ProgressBar1.Visible = False
        ' Windows authentication is the default. Checking CheckBox1 also runs its handler, which
        ' clears and disables the user and password boxes.
        CheckBox1.Checked = True
        txtuser.Enabled = False
        txtpass.Enabled = False

        txthidecnn.Visible = False
        txthidesv.Visible = False
        TreeView1.Visible = False

        ' first_hide hides the database-step controls; Timer1_Tick shows them only when the bar
        ' reaches 100 after a successful login.
        first_hide()
        Try
            ' The saved server name is at a relative path, resolved against the current working
            ' directory. A missing file or folder throws, and the empty Catch leaves cboServer as
            ' cboEngine's handler filled it.
            Dim my_file_sv As String = "My settings\Cfg\NORVEDEX_Server.ini"
            ' Create an instance of StreamReader to read from a file.
            Dim a_reader_sv As StreamReader = New StreamReader(my_file_sv)

            ' The using block closes the file and 
            ' and releases the resources.
            Using a_reader_sv
                ' Read the stream to a string and put it in the hidden text box.
                Dim a_line_sv As String
                a_line_sv = a_reader_sv.ReadToEnd()
                txthidesv.Text = a_line_sv

            End Using

            If Not my_file_sv Is Nothing Then

                Dim enUnicode_sv As String = Nothing
                ' Decoding reverses the writer in btnValidate_Click: every character other than 0
                ' and 1, such as the separating spaces, is dropped, and each run of eight digits
                ' becomes one byte. Example: "01101100 01101111 " leaves 16 digits, which give two
                ' bytes, read as "lo".
                Dim s_sv As String = System.Text.RegularExpressions.Regex.Replace(txthidesv.Text, "[^01]", "")
                ' The upper bound is length/8 - 1, so 16 digits give 1, a two-byte array. An empty
                ' file gives -1, which declares a zero-length array; the loop then never runs and
                ' the restored server text is empty.
                Dim b_sv(Math.Round(s_sv.Length / 8 - 1, 0)) As Byte


                For i_sv = 0 To b_sv.Length - 1
                    b_sv(i_sv) = Convert.ToByte(s_sv.Substring(i_sv * 8, 8), 2)
                Next

                enUnicode_sv = System.Text.Encoding.ASCII.GetString(b_sv)

                txthidesv.Text = enUnicode_sv

                ' Setting Text rather than SelectedItem restores the saved name even when it is
                ' not one of the list entries.
                cboServer.Text = txthidesv.Text

            End If
        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Each tick advances the bar by 12, so the values run 12, 24, … 96 and then 100, because
    ''' Increment stops at Maximum. The ninth tick reaches Case 100 and switches the form to the
    ''' database step.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        ProgressBar1.Increment(12)

        ProgressBar1.UseWaitCursor = True

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        ' hiển thị dạng phần trăm
        lblbar.Text = CStr(CLng((ProgressBar1.Value * 100) / 100)) & " %"
        lblbar.Visible = True

        lblbar.ForeColor = System.Drawing.Color.Black

        ProgressBar1.Visible = True

        Select Case ProgressBar1.Value
            ' Stopping the timer first keeps later ticks from showing the bar again. The form is
            ' then resized to fit the database controls that first_show reveals.
            Case 100
                Timer1.Enabled = False
                Me.Size = New System.Drawing.Size(359, 320)

                ProgressBar1.Value = 100
                ProgressBar1.Visible = False
                btnValidate.Visible = False
                lblbar.Visible = False
                first_show()
        End Select
    End Sub

    '+++++++++++++++++++++++++++++++++++++++++++  SQLWINDOWS ++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub SQLWindows()
        ' Windows-authentication login: connects to the typed server with integrated security. If
        ' listing sys.databases returns a row, it fills cboData with the names and starts the
        ' progress animation that leads to the database step.
        Try

            Me.Cursor = Cursors.AppStarting

            Dim servername As String
            servername = cboServer.Text

            con = New SqlClient.SqlConnection

            Dim csb As New SqlClient.SqlConnectionStringBuilder()
            ' cboServer.Text is used, so a typed name works as well as a listed one. No database
            ' is set, so the login's default database is used for the query.
            csb.DataSource = cboServer.Text
            csb.IntegratedSecurity = True
            con.ConnectionString = csb.ConnectionString

            Dim sqls As String

            sqls = "Select name from sys.databases"
            con.Open()

            Dim cmds As SqlClient.SqlCommand
            cmds = New SqlClient.SqlCommand(sqls, con)


            Dim readers As SqlClient.SqlDataReader
            readers = cmds.ExecuteReader()


            ' The first Read both tests that a row exists and moves onto it, so that row is added
            ' explicitly before the While loop reads the rest. If no row comes back, nothing on
            ' the form changes.
            If readers.Read Then
                MsgBox("Connected", MsgBoxStyle.Information, "Login info")
                Me.Cursor = Cursors.Default


                Timer1.Start()
                ' Red marks the Windows-login path; from here Timer1_Tick drives the bar's
                ' progress.
                ChangeProgBarColor(ProgressBar1, ProgressBarColor.Red)

                ProgressBar1.Visible = True
                btnValidate.Visible = False

                cboData.Items.Clear()

                ' controls_hide removes the server and credential inputs so they cannot be changed
                ' while the timer runs.
                controls_hide()
                cboData.Items.Add(readers(0))
                While readers.Read
                    cboData.Items.Add(readers(0))
                End While
                con.Close()
            End If
        Catch ex As Exception
            ' Any failure in building, opening or querying ends here, and the provider's message
            ' is shown after the fixed text.
            MsgBox("Error login to server" & vbNewLine & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Login info")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    '+++++++++++++++++++++++++++++++++++++++++++  SQLUSERS ++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub SQLUsers()
        ' SQL-authentication counterpart of SQLWindows: same query and same success path, but the
        ' connection uses the user name and password boxes and a local connection object.
        Try

            Me.Cursor = Cursors.AppStarting

            Dim servername, username, password As String
            servername = cboServer.Text
            username = txtuser.Text
            password = txtpass.Text
            Me.Cursor = Cursors.AppStarting

            Dim con As SqlClient.SqlConnection
            con = New SqlClient.SqlConnection

            Dim csb As New SqlClient.SqlConnectionStringBuilder()
            csb.DataSource = servername
            csb.UserID = username
            csb.Password = password
            ' With IntegratedSecurity False the server checks the UserID and Password set above
            ' instead of the Windows account.
            csb.IntegratedSecurity = False
            con.ConnectionString = csb.ConnectionString

            Dim sqls As String

            sqls = "Select name from sys.databases"
            con.Open()

            Dim cmds As SqlClient.SqlCommand
            cmds = New SqlClient.SqlCommand(sqls, con)

            Dim readers As SqlClient.SqlDataReader
            readers = cmds.ExecuteReader()


            If readers.Read Then
                MsgBox("Connected: " & txtuser.Text, MsgBoxStyle.Information, "Login info")
                Me.Cursor = Cursors.Default
                Timer1.Start()

                ' Yellow marks the SQL-login path, against Red in SQLWindows.
                ChangeProgBarColor(ProgressBar1, ProgressBarColor.Yellow)

                ProgressBar1.Visible = True
                btnValidate.Visible = False


                cboData.Items.Clear()
                controls_hide()
                ' As in SQLWindows, the row found by the first Read is added before the loop.
                cboData.Items.Add(readers(0))

                While readers.Read
                    cboData.Items.Add(readers(0))
                End While
            End If

        Catch ex As Exception
            MsgBox("Error login to server" & vbNewLine & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Login info")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' The two check boxes work as a pair of options. Checking this one enables the credential
        ' boxes, unchecks CheckBox1 and suggests "sa" as the user; unchecking it does not check
        ' the other box.
        If CheckBox2.Checked = True Then
            txtuser.Enabled = True
            txtpass.Enabled = True
            CheckBox1.Checked = False
            txtuser.Text = "sa"
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Checking Windows login clears and disables the credentials, so old values are not
        ' carried into a later SQL-login attempt.
        If CheckBox1.Checked = True Then
            CheckBox2.Checked = False
            txtuser.Enabled = False
            txtpass.Enabled = False
            txtuser.Clear()
            txtpass.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Which of SQLWindows or SQLUsers runs depends on the checked box. If neither box is checked,
    ''' no login is attempted, but the server name is still saved below.
    ''' </summary>
    Private Sub btnValidate_Click(sender As System.Object, e As System.EventArgs) Handles btnValidate.Click
        Try
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            If cboServer.Text = "" AndAlso CheckBox1.Checked Then
                MsgBox("Please fill servername", MsgBoxStyle.Exclamation, "Connection info")
            ElseIf cboServer.Text = "" AndAlso CheckBox2.Checked Then
                MsgBox("Please fill servername", MsgBoxStyle.Exclamation, "Connection info")
            ElseIf cboServer.Text <> "" AndAlso CheckBox1.Checked Then
                ' Both login methods catch their own exceptions, so this outer Try seldom sees
                ' one.
                SQLWindows()

            ElseIf cboServer.Text <> "" AndAlso CheckBox2.Checked Then
                SQLUsers()

            End If

        Catch ex As Exception

        Finally


        End Try

        '========Write file==========================
        Try

            ' The server name is saved whether or not the login above succeeded, in the format the
            ' Load handler reads back: each ASCII byte as eight binary digits plus a space.
            ' Example: "." (46) is written as "00101110 ". ASCIIEncoding writes characters outside
            ' ASCII as "?".
            Dim enUnicode As String = Nothing
            Dim theMessage As New StringBuilder
            For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes(cboServer.Text)
                theMessage.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                theMessage.Append(" ")
            Next

            ' Subtracting 0 keeps the whole string, including the final space, which the decoder
            ' ignores.
            enUnicode = theMessage.ToString().Substring(0, theMessage.ToString().Length() - 0)
            txthidesv.Text = enUnicode

            ' StreamWriter creates or overwrites the file but not its folder. A missing "My
            ' settings\Cfg" folder throws, and the empty Catch skips the save without notice.
            Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Server.ini")
                ' Add text to the file.
                sw.Write(txthidesv.Text.ToCharArray())
                sw.Close()


            End Using
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Runs when a database is picked. It builds a connection string for the chosen engine and
    ''' login kind, saves it encoded, then reads and decodes it. It then passes that string with a
    ''' table-listing query to the engine's helper, saves the database name, and moves on to
    ''' frmSelectionPanel.
    ''' </summary>
    Private Sub connection_stringdb()
        Try


            '+++++++C+M+M+N+T+ ++++++++++++++++++++++++++++++++++++++++++
            If CheckBox1.Checked = True AndAlso cboEngine.SelectedIndex = 0 Then
                Dim enUnicode As String = Nothing
                Dim theMessage As New StringBuilder
                Dim csbWin As New SqlClient.SqlConnectionStringBuilder()
                ' Example: server "localhost" and database "shop" give "Data
                ' Source=localhost;Initial Catalog=shop;Integrated Security=True", which is then
                ' encoded byte by byte.
                csbWin.DataSource = cboServer.Text
                csbWin.InitialCatalog = cboData.SelectedItem.ToString
                csbWin.IntegratedSecurity = True
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes(csbWin.ConnectionString)
                    theMessage.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage.Append(" ")
                Next
                enUnicode = theMessage.ToString().Substring(0, theMessage.ToString().Length() - 0)
                txthidecnn.Text = enUnicode

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using
            ElseIf CheckBox1.Checked = True AndAlso cboEngine.SelectedIndex = 1 Then
                Dim enUnicode As String = Nothing
                Dim theMessage__ As New StringBuilder
                ' This branch and the matching SQL-login one build the string by concatenation, so
                ' the server and database text go in verbatim, without the quoting the builder
                ' adds.
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes("Server= " & cboServer.Text & "; Database= " & cboData.SelectedItem.ToString & "; IntegratedSecurity=yes")
                    theMessage__.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage__.Append(" ")
                Next
                enUnicode = theMessage__.ToString().Substring(0, theMessage__.ToString().Length() - 0)
                txthidecnn.Text = enUnicode

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using
            ElseIf CheckBox1.Checked = True AndAlso cboEngine.SelectedIndex = 2 Then
                Dim enUnicode As String = Nothing
                Dim theMessage__ As New StringBuilder
                ' For index 2 the server box holds the file path picked in open_access, and that
                ' path follows "Provider=".
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes("Provider= " & cboServer.Text & "; Data source= " & cboData.SelectedItem.ToString & "; Persist Security Info=False")
                    theMessage__.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage__.Append(" ")
                Next
                enUnicode = theMessage__.ToString().Substring(0, theMessage__.ToString().Length() - 0)
                txthidecnn.Text = enUnicode

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())

                    sw.Close()

                End Using

            ElseIf CheckBox2.Checked = True AndAlso cboEngine.SelectedIndex = 0 Then

                Dim enUnicode As String = Nothing
                Dim theMessage__ As New StringBuilder
                Dim csbSql As New SqlClient.SqlConnectionStringBuilder()
                csbSql.DataSource = cboServer.Text
                csbSql.InitialCatalog = cboData.SelectedItem.ToString
                csbSql.UserID = txtuser.Text
                csbSql.Password = txtpass.Text
                ' Unlike the Windows branches, this saved string carries the password.
                csbSql.IntegratedSecurity = False
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes(csbSql.ConnectionString)
                    theMessage__.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage__.Append(" ")
                Next
                enUnicode = theMessage__.ToString().Substring(0, theMessage__.ToString().Length() - 0)
                txthidecnn.Text = enUnicode

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using
            ElseIf CheckBox2.Checked = True AndAlso cboEngine.SelectedIndex = 1 Then
                Dim enUnicode As String = Nothing
                Dim theMessage__ As New StringBuilder
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes("Server= " & cboServer.Text & "; Database= " & cboData.SelectedItem.ToString & "; Uid = " & txtuser.Text & "; Pwd= " & txtpass.Text & "; IntegratedSecurity=no")
                    theMessage__.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage__.Append(" ")
                Next
                enUnicode = theMessage__.ToString().Substring(0, theMessage__.ToString().Length() - 0)
                txthidecnn.Text = enUnicode

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Cnn.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using

            End If


            ' The string is read back from the file rather than taken from the branch above, so
            ' the next steps use exactly what was saved.
            Dim my_file As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            ' Create an instance of StreamReader to read from a file.
            Dim a_reader As StreamReader = New StreamReader(my_file)

            ' The using block closes the file and 
            ' and releases the resources.
            Using a_reader
                ' Read the stream to a string and put it in the hidden text box.
                Dim a_line As String
                a_line = a_reader.ReadToEnd()
                txthidecnn.Text = a_line

            End Using

            '+++++++++++++++++++++C+V+R+++++++++++++++++++++++
            Dim deUnicode As String = Nothing
            ' Same decoding as in the Load handler: characters other than 0 and 1 are dropped, and
            ' each eight digits become one byte.
            Dim s As String = System.Text.RegularExpressions.Regex.Replace(txthidecnn.Text, "[^01]", "")
            Dim b(Math.Round(s.Length / 8 - 1, 0)) As Byte


            For i = 0 To b.Length - 1
                b(i) = Convert.ToByte(s.Substring(i * 8, 8), 2)
            Next

            deUnicode = System.Text.Encoding.ASCII.GetString(b)

            txthidecnn.Text = deUnicode

            '======READ ACCESS================================================================================
            Select Case cboEngine.SelectedIndex
                Case 0
                    Dim sql_listall As String = "SELECT NAME FROM SYS.TABLES"
                    SQLCNN.sql_dt(txthidecnn.Text, sql_listall)

                Case 1
                    ' Doubling the delimiter keeps a name containing it inside one quoted
                    ' identifier, e.g. a`b becomes `a``b`, and in the Access case a]b becomes
                    ' [a]]b].
                    Dim sql_listall_mysql As String = "SHOW tables from `" & cboData.Text.Replace("`", "``") & "`"
                    MYSQLCNN.sql_dt(txthidecnn.Text, sql_listall_mysql)

                Case 2

                    Dim sql_listall_access As String = "Select * from [" & cboData.Text.Replace("]", "]]") & "]"
                    ACCESSCNN.sql_dt(txthidecnn.Text, sql_listall_access)

            End Select
            '==================================================================================================

            '+++++++++++++++++Write DB++++++++++++++++++++++++++++++++++++++++++++++++
            Dim enUnicode_db As String = Nothing
            Dim theMessage_db As New StringBuilder
            ' The selected database name is saved in the same eight-digit format, to its own file,
            ' separate from the connection string.
            For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes(cboData.SelectedItem.ToString)
                theMessage_db.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                theMessage_db.Append(" ")
            Next

            enUnicode_db = theMessage_db.ToString().Substring(0, theMessage_db.ToString().Length() - 0)
            txthidedatabase.Text = enUnicode_db

            Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Database.ini")
                ' Add text to the file.
                sw.Write(txthidedatabase.Text.ToCharArray())
                sw.Close()


            End Using

            ' The login form is hidden rather than closed. Closing it would run
            ' frmlogin1_FormClosing and end the thread, taking the new panel with it.
            Dim selectionPanel As New frmSelectionPanel
            selectionPanel.Show()
            Me.Hide()

        Catch ex As Exception
            ' Unlike btnValidate_Click, this method reports its failures, such as a missing file,
            ' a decode error or no selected database.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fixed SQL Server entries. The last is the placeholder that cboServer_SelectedIndexChanged
    ''' turns into a full network scan.
    ''' </summary>
    Private Sub GetServerListSql()
        cboServer.Items.Add("localhost")
        cboServer.Items.Add("localhost\SQLEXPRESS")
        cboServer.Items.Add(".\MSSQLSERVER")
        cboServer.Items.Add("127.0.0.1\SQLEXPRESS")
        cboServer.Items.Add("<Load more...>")
    End Sub
    Private Sub GetServerListMySQL()
        ' The third entry uses the host,port form to give the port explicitly.
        Dim servers() As String = {"localhost", "127.0.0.1", "127.0.0.1,3306"}

        cboServer.DataSource = servers.ToArray


    End Sub
    Private Sub GetServerListAccess()

        ' A single placeholder; choosing it makes cboServer_SelectedIndexChanged open the file
        ' dialog.
        Dim servers() As String = {"<Browse for file...>"}

        cboServer.DataSource = servers.ToArray

    End Sub

    Private Sub btnAddDb_Click(sender As System.Object, e As System.EventArgs) Handles btnAddDb.Click
        Dim newDatabaseForm As New db_new
        ' db_new reads its connection from NORVEDEX_Cnn.ini, which holds this login only once a database is picked.
        Dim csb As New SqlClient.SqlConnectionStringBuilder With {.DataSource = cboServer.Text, .IntegratedSecurity = CheckBox1.Checked, .UserID = txtuser.Text, .Password = txtpass.Text}
        ' The Load handler gives the dialog a connection string to the server without a database.
        ' IntegratedSecurity follows CheckBox1, and with Windows login the user and password are
        ' empty because CheckBox1's handler cleared them.
        AddHandler newDatabaseForm.Load, Sub() newDatabaseForm.txtcnn.Text = csb.ConnectionString
        ' ShowDialog blocks until db_new closes.
        newDatabaseForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same steps as btnCurrentDb_Click_1, which carries the Handles clause for the button.
    ''' </summary>
    Private Sub btnCurrentDb_Click(sender As System.Object, e As System.EventArgs)

        Try

            Dim file_cnn As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            Using b As New System.IO.StreamReader(file_cnn)
                Dim _a_line As String
                _a_line = b.ReadToEnd()
                txthidecnn.Text = _a_line

            End Using
            '+++++++++++++++++++++C+V+R+++++++++++++++++++++++
            Dim enUnicode As String = Nothing
            Dim s As String = System.Text.RegularExpressions.Regex.Replace(txthidecnn.Text, "[^01]", "")
            Dim b_(Math.Round(s.Length / 8 - 1, 0)) As Byte
            For i = 0 To b_.Length - 1
                b_(i) = Convert.ToByte(s.Substring(i * 8, 8), 2)
            Next

            enUnicode = System.Text.Encoding.ASCII.GetString(b_)

            txthidecnn.Text = enUnicode

            ' The decoded string may name a database, but the query lists every database on that
            ' server regardless.
            con = New SqlClient.SqlConnection(txthidecnn.Text)


            Dim str As String

            str = "Select name from sys.databases"
            con.Open()

            cboData.Items.Clear()

            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand(str, con)

            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader()
            While reader.Read
                cboData.Items.Add(reader(0))
            End While
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' controls_hide and controls_show switch the server-step controls as a set, and first_hide and
    ''' first_show do the same for the database step. Timer1_Tick and btnBack_Click pair them so
    ''' only one step is visible at a time.
    ''' </summary>
    Private Sub controls_hide()
        GroupBox1.Visible = True
        Label1.Visible = False
        Label2.Visible = False
        Label4.Visible = False
        Label5.Visible = False

        cboServer.Visible = False
        cboEngine.Visible = False

        CheckBox2.Visible = False
        CheckBox1.Visible = False

        GroupBox2.Visible = False
        ' TreeView1 is disabled here; the Load handler has already made it invisible.
        TreeView1.Enabled = False


        txtuser.Visible = False
        txtpass.Visible = False

        btnValidate.Visible = False
    End Sub
    Private Sub controls_show()
        GroupBox1.Visible = True
        Label1.Visible = True
        Label2.Visible = True
        Label4.Visible = True
        Label5.Visible = True

        cboServer.Visible = True
        cboEngine.Visible = True

        CheckBox2.Visible = True
        CheckBox1.Visible = True

        GroupBox2.Visible = True
        TreeView1.Enabled = True


        txtuser.Visible = True
        txtpass.Visible = True

        btnValidate.Visible = True
    End Sub
    Private Sub first_hide()
        Label3.Visible = False
        Label14.Visible = False
        cboData.Visible = False
        btnAddDb.Visible = False
        GroupBox6.Visible = False
        GroupBox4.Visible = False

        btnBack.Visible = False
        btnCurrentDb.Visible = False
    End Sub
    Private Sub first_show()
        Label3.Visible = True
        Label14.Visible = True
        cboData.Visible = True
        btnAddDb.Visible = True
        GroupBox6.Visible = True
        GroupBox4.Visible = True

        btnBack.Visible = True
        btnCurrentDb.Visible = True

    End Sub

    ''' <summary>
    ''' Returns to the server step: the server inputs are shown, the database step is hidden, and
    ''' the form is resized one pixel wider than the size Timer1_Tick sets.
    ''' </summary>
    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        controls_show()
        first_hide()
        Me.Size = New System.Drawing.Size(360, 320)

    End Sub

    Private Sub cboData_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboData.SelectedIndexChanged
        Dim index As Integer = cboData.SelectedIndex
        ' Every selection change, including one made from code, runs the whole save-and-open
        ' sequence in connection_stringdb.
        connection_stringdb()

    End Sub

    Private Sub btnValidate_Accept(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter triggers the Validate button, so login can start from the keyboard. Esc_KeyDown
        ' handles Escape on the same KeyDown event.
        If e.KeyCode = Keys.Enter Then
            btnValidate.PerformClick()
        End If
    End Sub
    Private Sub Esc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Close raises FormClosing, whose handler ends the thread.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each engine choice refills cboServer with that engine's defaults. It also saves a fixed word
    ''' for the engine, encoded like the other settings, to the platform file.
    ''' </summary>
    Private Sub cboEngine_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboEngine.SelectedIndexChanged

        Select Case cboEngine.SelectedIndex

            Case 0

                GetServerListSql()
                Dim enUnicode As String = Nothing
                Dim theMessage As New StringBuilder
                ' The saved word for index 0 is "SQLSERVER"; indexes 1 and 2 save "MYSQL" and
                ' "ACCESS".
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes("SQLSERVER")
                    theMessage.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage.Append(" ")
                Next

                enUnicode = theMessage.ToString().Substring(0, theMessage.ToString().Length() - 0)
                txthidecnn.Text = enUnicode

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Platform.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using

            Case 1
                GetServerListMySQL()
                Dim enUnicode__ As String = Nothing
                Dim theMessage__ As New StringBuilder
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes("MYSQL")
                    theMessage__.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage__.Append(" ")
                Next

                enUnicode__ = theMessage__.ToString().Substring(0, theMessage__.ToString().Length() - 0)
                txthidecnn.Text = enUnicode__

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Platform.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using

            Case 2
                GetServerListAccess()
                Dim enUnicode__ As String = Nothing
                Dim theMessage__ As New StringBuilder
                For Each ch As Byte In System.Text.ASCIIEncoding.ASCII.GetBytes("ACCESS")
                    theMessage__.Append(Convert.ToString(ch, 2).PadLeft(8, "0"))
                    theMessage__.Append(" ")
                Next

                enUnicode__ = theMessage__.ToString().Substring(0, theMessage__.ToString().Length() - 0)
                txthidecnn.Text = enUnicode__

                Using sw As New StreamWriter("My settings\Cfg\NORVEDEX_Platform.ini")
                    ' Add text to the file.
                    sw.Write(txthidecnn.Text.ToCharArray())
                    sw.Close()


                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Only the placeholder entries act here. "&lt;Load more...&gt;" with engine 0 clears the list
    ''' and runs the network scan, and "&lt;Browse for file...&gt;" with engine 2 opens the file
    ''' dialog. Any other choice simply becomes the server text.
    ''' </summary>
    Private Sub cboServer_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboServer.SelectedIndexChanged
        Select Case cboEngine.SelectedIndex
            Case 0
                Dim datasql As String = cboServer.SelectedItem.ToString
                Select Case datasql
                    Case "<Load more...>"
                        Try
                            ' The list is cleared first because GetServerList adds the fixed
                            ' entries again itself.
                            cboServer.Items.Clear()
                            GetServerList()
                        Catch ex As Exception
                        End Try
                End Select
            Case 2
                Dim dataaccess As String = cboServer.SelectedItem.ToString
                Select Case dataaccess
                    Case "<Browse for file...>"
                        open_access()
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Lets the user choose a database file. The chosen path becomes the first server entry, so
    ''' connection_stringdb uses it as the server text.
    ''' </summary>
    Private Sub open_access()
        Try
            Dim openFileDialog1 As New OpenFileDialog
            With openFileDialog1
                .FileName = ""
                .Filter = "Access Database Files (*.accdb)|*.accdb|(*.mdb)|*.mdb|(*.mde)|*.mde|(*.accde)|*.accde"
                .Multiselect = True
            End With

            ' With Multiselect on, FileName holds the first of the selected files.
            If (openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                If (openFileDialog1 IsNot Nothing) Then
                    Dim servers() As String = {openFileDialog1.FileName, "localhost", "local", ".\MSSQLSERVER", "127.0.0.1\SQLEXPRESS", "<Browse for more...>"}

                    ' Replacing DataSource selects index 0, the chosen path, which fires
                    ' cboServer_SelectedIndexChanged again with a non-placeholder value.
                    cboServer.DataSource = servers.ToArray
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads and decodes the saved connection file, opens that connection, and lists the server's
    ''' databases into cboData. Errors are swallowed; a failure before the Clear call leaves cboData
    ''' as it was.
    ''' </summary>
    Private Sub btnCurrentDb_Click_1(sender As System.Object, e As System.EventArgs) Handles btnCurrentDb.Click
        Try

            Dim file_cnn As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            If Not file_cnn Is Nothing Then
                Using b As New System.IO.StreamReader(file_cnn)
                    Dim _a_line As String
                    _a_line = b.ReadToEnd()
                    txthidecnn.Text = _a_line

                End Using
            End If


            '+++++++++++++++++++++C+V+R+++++++++++++++++++++++
            Dim enUnicode As String = Nothing
            Dim s As String = System.Text.RegularExpressions.Regex.Replace(txthidecnn.Text, "[^01]", "")
            Dim b_(Math.Round(s.Length / 8 - 1, 0)) As Byte
            For i = 0 To b_.Length - 1
                b_(i) = Convert.ToByte(s.Substring(i * 8, 8), 2)
            Next

            enUnicode = System.Text.Encoding.ASCII.GetString(b_)

            txthidecnn.Text = enUnicode

            con = New SqlClient.SqlConnection(txthidecnn.Text)

            Dim str As String

            str = "Select name from sys.databases"
            con.Open()

            ' Clearing before filling means the next pick in cboData runs connection_stringdb
            ' against the freshly listed names.
            cboData.Items.Clear()

            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand(str, con)

            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader()
            While reader.Read
                cboData.Items.Add(reader(0))
            End While
        Catch ex As Exception
        End Try

    End Sub

End Class
