Imports System.IO
Imports System.Text

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

#Region "Result tabs"
    ' Built like the "Table 1" tab of Load: the grid is the page's Controls(0).
    Private Sub add_table()
        Dim tb As New TabPage
        TabControl2.TabPages.Add(tb)
        Dim SlaveGrid As New DataGridView
        tb.Controls.Add(SlaveGrid)
        SlaveGrid.Dock = DockStyle.Fill
        SlaveGrid.BackgroundColor = Color.WhiteSmoke
        tb.Text = "Table " & TabControl2.TabPages.Count
        TabControl2.SelectedTab = tb
        addgv = SlaveGrid
    End Sub

    ' The last tab stays, since every routine reads TabControl2.SelectedTab.Controls(0).
    Private Sub remove_table()
        If TabControl2.TabPages.Count > 1 Then
            TabControl2.TabPages.Remove(TabControl2.SelectedTab)
        End If
    End Sub

    Private Sub remove_others_tabs()
        For Each tb As TabPage In TabControl2.TabPages.Cast(Of TabPage).ToList
            If tb IsNot TabControl2.SelectedTab Then TabControl2.TabPages.Remove(tb)
        Next
    End Sub
#End Region

#Region "Saved searches"
    ' Same encoding as frmCustomView's save_view and save_settings: the name goes to
    ' NORVEDEX_Customview.ini and the current search to NORVEDEX_Customcnn0.ini.
    Private Sub save_querytable()
        Try
            Dim name As String = InputBox("Name of the new search", "Save search", TabControl2.SelectedTab.Text)
            If name <> "" Then
                Dim bld As New StringBuilder
                For Each b As Byte In Encoding.ASCII.GetBytes(name)
                    bld.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                    bld.Append(" ")
                Next b
                Using sw As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customview.ini")
                    sw.Write(bld.ToString.ToCharArray)
                    sw.Close()
                End Using

                Dim bld1 As New StringBuilder
                For Each b As Byte In Encoding.ASCII.GetBytes(txthidecustom.Text)
                    bld1.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                    bld1.Append(" ")
                Next b
                Using sw As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn0.ini")
                    sw.Write(bld1.ToString.ToCharArray)
                    sw.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox("The search cannot be saved" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Save search info")
        End Try
    End Sub

    ' The custom view window reads the saved search back in its Load and reruns it on "run saved view".
    Private Sub open_querytable()
        Try
            Dim frm As New frmCustomView
            frm.Show(Me)
        Catch ex As Exception
            MsgBox("The saved search cannot be opened" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Saved search info")
        End Try
    End Sub
#End Region

End Class
