' The update check, pointed at a version file on this machine through the program's setting.
Public Class UpdateTests
    Private Shared Function Source(text As String) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "norvedex-version.txt")
        IO.File.Delete(path)
        If text IsNot Nothing Then IO.File.WriteAllText(path, text)
        My.Settings.UpdateSource = New Uri(path).AbsoluteUri
        Return path
    End Function

    <Fact>
    Public Sub Newer_version_shows_the_update_button_and_the_check_names_it()
        Source("99.1" & vbLf & "http://localhost/get")
        Maria.FreshDb("up_newer", "CREATE TABLE t (id INT PRIMARY KEY)")
        UI.Run(Sub()
                   ' The check runs when the main window loads the table opened last.
                   Session.OpenTable(Session.MainWindow("up_newer"), "t")
                   Dim main = Session.MainWindow("up_newer")
                   Assert.True(main.UpdateButton.Visible)
                   main.UpdateButton.PerformClick()
                   Assert.Equal("Update info|A new version 99.1 is available" & vbNewLine & "Get it from : http://localhost/get", UI.LastMessage())
               End Sub)
    End Sub

    <Fact>
    Public Sub Older_version_leaves_the_button_hidden_and_the_check_says_up_to_date()
        Source("0.9")
        Maria.FreshDb("up_older", "CREATE TABLE t (id INT PRIMARY KEY)")
        UI.Run(Sub()
                   Session.OpenTable(Session.MainWindow("up_older"), "t")
                   Dim main = Session.MainWindow("up_older")
                   Assert.False(main.UpdateButton.Visible)
                   Web_update.Main()
                   Assert.StartsWith("Update info|The program is up to date", UI.LastMessage())
               End Sub)
    End Sub

    ' As the README says: the address edited in NORVEDEX.exe.config beside the program. The program
    ' runs in a domain of its own (as in its own process), where its update check reads it.
    <Fact>
    Public Sub Address_edited_in_the_programs_config_file_is_followed()
        Dim dir = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "m17_program")).FullName
        Dim exe = GetType(frmlogin1).Assembly.Location
        IO.File.Copy(exe, IO.Path.Combine(dir, "NORVEDEX.exe"), True)
        IO.File.WriteAllText(IO.Path.Combine(dir, "version.txt"), "99.2")
        IO.File.WriteAllText(IO.Path.Combine(dir, "NORVEDEX.exe.config"), IO.File.ReadAllText(exe & ".config").Replace("http://localhost:8080/NORVEDEX/version.txt", New Uri(IO.Path.Combine(dir, "version.txt")).AbsoluteUri))
        Dim program = AppDomain.CreateDomain("program", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Dim run As New Threading.Thread(Sub() program.ExecuteAssembly(IO.Path.Combine(dir, "NORVEDEX.exe")))
        run.Start()
        program.DoCallBack(AddressOf CheckAndQuit)
        run.Join()
        Assert.Equal("99.2", program.GetData("latest"))
        AppDomain.Unload(program)
    End Sub

    ' In the program's domain: once its login window is up, reads the update source and closes it.
    Private Shared Sub CheckAndQuit()
        Do While Application.OpenForms.Count = 0
            Threading.Thread.Sleep(50)
        Loop
        AppDomain.CurrentDomain.SetData("latest", Web_Update_AtLoad.update_lines()(0))
        Application.OpenForms(0).Invoke(New MethodInvoker(AddressOf Application.ExitThread))
    End Sub

    <Fact>
    Public Sub Missing_source_says_why_the_check_failed()
        Source(Nothing)
        UI.Run(Sub()
                   Web_update.Main()
                   Assert.StartsWith("Update info|Error checking for updates", UI.LastMessage())
                   Assert.Contains("norvedex-version.txt", UI.LastMessage())
               End Sub)
    End Sub
End Class
