' TEMPORARY compile placeholders (not to be committed in the end): each is replaced by its real code.
Partial Public Class frmSelectionPanel
    Private Sub add_table()
    End Sub
    Private Sub remove_table()
    End Sub
    Private Sub remove_others_tabs()
    End Sub
    Private Sub save_querytable()
    End Sub
    Private Sub open_querytable()
    End Sub
End Class
