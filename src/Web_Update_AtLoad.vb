Imports System.Net

Module Web_Update_AtLoad
    ' Reads the update source (My.Settings.UpdateSource): its first line is the latest version
    ' number, the next one where to get it.
    Friend Function update_lines() As String()
        Using web As New WebClient
            Return web.DownloadString(My.Settings.UpdateSource).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ' Shows btnUpdate on the main window that is loading when a newer version exists; says nothing
    ' when it does not or the source can't be read.
    Sub Main()
        Try
            If New Version(update_lines()(0).Trim) > My.Application.Info.Version Then
                Application.OpenForms.OfType(Of frmSelectionPanel).Last.UpdateButton.Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub
End Module
