' The login window: SQL Server authentication against the stand-in, the database list, the main window.
Public Class LoginTests
    <Fact>
    Public Sub Login_lists_every_database_and_opens_the_main_window()
        ' Two fresh databases give names the list is known to contain.
        Maria.FreshDb("lg_first")
        Maria.FreshDb("lg_second")
        UI.Run(Sub()
                   Dim f = Session.LoginWindow()
                   Assert.Contains("Login info|Connected: sa", UI.Messages)
                   Dim names = f.cboData.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList()
                   ' The expected list comes from the server's own SHOW DATABASES, so matching
                   ' counts means the combo lists every database, not just the two made here.
                   Dim expected = Maria.Rows("", "SHOW DATABASES").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToList()
                   Assert.Contains("lg_first", names)
                   Assert.Contains("lg_second", names)
                   Assert.Equal(expected.Count, names.Count)
                   ' Picking a database must open a visible main window and hide the login window.
                   f.cboData.SelectedItem = "lg_second"
                   UI.WaitFor(Function() Application.OpenForms.OfType(Of frmSelectionPanel).Any(Function(p) p.Visible))
                   Assert.False(f.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Wrong_password_shows_the_login_error()
        UI.Run(Sub()
                   Dim f = Session.LoginWindow("wrong-password")
                   Assert.StartsWith("Login info|Error login to server", UI.LastMessage())
                   ' A failed login must leave the database list empty.
                   Assert.Equal(0, f.cboData.Items.Count)
                   f.Hide()
               End Sub)
    End Sub
End Class
