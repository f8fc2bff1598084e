' TEMPORARY compile placeholders (not to be committed in the end): each is replaced by its real code.
Partial Public Class frmSelectionPanel
    Private Sub open_tsql()
    End Sub
    Private Sub close_tsql()
    End Sub
    Private Sub open_query()
    End Sub
End Class
