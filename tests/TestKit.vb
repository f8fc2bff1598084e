Imports System.Threading
Imports System.Collections.Concurrent
Imports System.Reflection
Imports MySqlConnector

' Shared test kit: one UI thread for every form, answers for modal message boxes and dialogs,
' MariaDB access, and the login through the real frmlogin1.
Public Module UI
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private Worker As Thread
    Private WithEvents Watch As System.Windows.Forms.Timer

    ' Every message box shown, as "caption|text", in order.
    Public ReadOnly Messages As New List(Of String)
    ' The answer given to the next Yes/No or OK/Cancel message boxes.
    Public Reply As DialogResult = DialogResult.Yes
    ' Called with any other modal form (file dialogs, the program's own dialogs); the test closes it.
    Public OnModal As Action(Of Form)

    ' Runs the action on the UI thread and waits; an exception in it fails the caller.
    Public Sub Run(job As Action)
        If Worker Is Nothing Then Start()
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Jobs.Add(Sub()
                         Try
                             job()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            If Not done.Wait(120000) Then Throw New TimeoutException("UI job did not end")
        End Using
        If failure IsNot Nothing Then Throw New TargetInvocationException(failure.Message, failure)
    End Sub

    Private Sub Start()
        Using ready As New ManualResetEventSlim
            Worker = New Thread(Sub()
                                    Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
                                    ' Mono's file dialogs open in the Desktop folder and refuse to save while it is missing.
                                    IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
                                    Watch = New System.Windows.Forms.Timer With {.Interval = 100}
                                    Watch.Start()
                                    ready.Set()
                                    For Each job In Jobs.GetConsumingEnumerable()
                                        job()
                                    Next
                                End Sub)
            Worker.SetApartmentState(ApartmentState.STA)
            Worker.IsBackground = True
            Worker.Start()
            ready.Wait()
        End Using
    End Sub

    ' On the UI thread: lets events and timers run for the given time.
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ' On the UI thread: pumps until the condition holds, or fails after the timeout.
    Public Sub WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 15000)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do Until cond()
            If Date.Now > until Then Throw New TimeoutException("condition not met")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    Private ReadOnly Seen As New HashSet(Of Form)

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        Dim open = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.Modal AndAlso Not Seen.Contains(f)).ToList()
        Dim boxes = open.Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList()
        For Each f In boxes
            Seen.Add(f)
            Messages.Add(f.Text & "|" & MessageText(f))
            Dim buttons = FieldsOf(Of Button)(f).Concat(FieldsOf(Of Button())(f).Where(Function(a) a IsNot Nothing).SelectMany(Function(a) a)) _
                .Where(Function(b) b IsNot Nothing AndAlso b.Visible).ToList()
            Dim pick = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Reply.ToString), buttons.FirstOrDefault())
            If pick IsNot Nothing Then pick.PerformClick() Else f.DialogResult = DialogResult.OK
        Next
        ' Another modal form is answered once no message box stands over it, and posted, so that
        ' this tick ends and can answer a message box the answer opens.
        If boxes.Count = 0 AndAlso OnModal IsNot Nothing Then
            Dim answer = OnModal
            For Each f In open
                Seen.Add(f)
                f.BeginInvoke(Sub() answer(f))
            Next
        End If
        Seen.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
    End Sub

    Private Function FieldsOf(Of T)(o As Object) As IEnumerable(Of T)
        Return o.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public) _
            .Where(Function(fi) GetType(T).IsAssignableFrom(fi.FieldType)).Select(Function(fi) CType(fi.GetValue(o), T))
    End Function

    Private Function MessageText(f As Form) As String
        Return String.Join(" ", FieldsOf(Of String)(f).Where(Function(s) s IsNot Nothing AndAlso s <> f.Text))
    End Function

    ' The last message box shown, as "caption|text".
    Public Function LastMessage() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    ' Answers Mono's open or save dialog as a user does: types the file name and presses its button.
    Public Sub AnswerFileDialog(f As Form, fileName As String)
        Const all = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim dlg = f.GetType.GetField("owner", all).GetValue(f)
        CType(GetType(FileDialog).GetField("fileNameComboBox", all).GetValue(dlg), ComboBox).Text = fileName
        CType(GetType(FileDialog).GetField("openSaveButton", all).GetValue(dlg), Button).PerformClick()
    End Sub

    ' Calls a member of the program that its own code calls but that is not visible to tests.
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function
End Module

' MariaDB, reached directly, to make test data and to look at what the program wrote.
Public Module Maria
    Public Const User As String = "sa"
    Public Const Password As String = "Sa-pass1"

    Private Function Open(Optional db As String = "") As MySqlConnection
        Dim con As New MySqlConnection("Server=127.0.0.1;Port=3306;Uid=" & User & ";Pwd=" & Password & ";Database=" & db & ";SslMode=None;AllowUserVariables=true")
        con.Open()
        Return con
    End Function

    Public Sub Exec(db As String, ParamArray sqls() As String)
        Using con = Open(db)
            For Each statement In sqls
                Using cmd As New MySqlCommand(statement, con)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Public Function Rows(db As String, sql As String) As DataTable
        Dim dt As New DataTable
        Using con = Open(db), adap As New MySqlDataAdapter(sql, con)
            adap.Fill(dt)
        End Using
        Return dt
    End Function

    ' Drops and creates a fresh database, then runs the statements in it.
    Public Sub FreshDb(db As String, ParamArray sqls() As String)
        Exec("", "DROP DATABASE IF EXISTS `" & db & "`", "CREATE DATABASE `" & db & "`")
        Exec(db, sqls)
    End Sub
End Module

' The program as a user starts it: the login window, SQL Server authentication, a database picked.
Public Module Session
    ' On the UI thread: logs in through the real frmlogin1 and returns it with the database list filled.
    Public Function LoginWindow(Optional password As String = Maria.Password, Optional user As String = Maria.User) As frmlogin1
        Dim f As New frmlogin1
        f.Show()
        UI.Pump(100)
        f.cboServer.Text = "localhost"
        f.CheckBox2.Checked = True
        f.txtuser.Text = user
        f.txtpass.Text = password
        f.btnValidate.PerformClick()
        UI.Pump(300)
        Return f
    End Function

    ' On the UI thread: logs in and picks the database; returns the main window the program opens.
    Public Function MainWindow(db As String) As frmSelectionPanel
        For Each old In Application.OpenForms.OfType(Of frmSelectionPanel).ToList()
            old.Dispose()
        Next
        Dim f = LoginWindow()
        f.cboData.SelectedItem = db
        UI.WaitFor(Function() Application.OpenForms.OfType(Of frmSelectionPanel).Any(Function(p) p.Visible))
        Dim main = Application.OpenForms.OfType(Of frmSelectionPanel).First(Function(p) p.Visible)
        UI.Pump(500)
        Return main
    End Function

    ' The grid of the main window's current tab.
    Public Function Grid(main As frmSelectionPanel) As DataGridView
        Return CType(main.TabControl2.SelectedTab.Controls(0), DataGridView)
    End Function

    ' On the UI thread: refreshes the main window's tree with its button and opens the table as a
    ' double click on its node does.
    Public Sub OpenTable(main As frmSelectionPanel, table As String)
        main.ToolStripButton5.PerformClick()
        main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = table)
        UI.CallPrivate(main, "two_clicks")
        UI.Pump(200)
    End Sub
End Module
