Module Web_update
    ' The update check on demand: says in an "Update info" message whether a newer version exists.
    Sub Main()
        Try
            Dim lines = Web_Update_AtLoad.update_lines()
            If New Version(lines(0).Trim) > My.Application.Info.Version Then
                MsgBox("A new version " & lines(0).Trim & " is available" & vbNewLine & "Get it from : " & If(lines.Length > 1, lines(1), My.Settings.UpdateSource), MsgBoxStyle.Information, "Update info")
            Else
                MsgBox("The program is up to date (version " & My.Application.Info.Version.ToString & ")", MsgBoxStyle.Information, "Update info")
            End If
        Catch ex As Exception
            MsgBox("Error checking for updates" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Update info")
        End Try
    End Sub
End Module
