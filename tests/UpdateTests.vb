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
                   Dim main = Session.MainWindow("up_newer")
                   Assert.True(main.btn.Visible)
                   main.btn.PerformClick()
                   Assert.Equal("Update info|A new version 99.1 is available" & vbNewLine & "Get it from : http://localhost/get", UI.LastMessage())
               End Sub)
    End Sub

    <Fact>
    Public Sub Older_version_leaves_the_button_hidden_and_the_check_says_up_to_date()
        Source("0.9")
        Maria.FreshDb("up_older", "CREATE TABLE t (id INT PRIMARY KEY)")
        UI.Run(Sub()
                   Dim main = Session.MainWindow("up_older")
                   Assert.False(main.btn.Visible)
                   Web_update.Main()
                   Assert.StartsWith("Update info|The program is up to date", UI.LastMessage())
               End Sub)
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
