Imports System.Data.SqlClient

Module SQLCNN
    ' Opens a Sql connection with the string, runs the statement and returns its rows.
    ' A failure is not caught here: it reaches the caller's Catch.
    Public Function sql_dt(ByVal cnnstring As String, ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(cnnstring)
            Using adap As New SqlDataAdapter(sql, con)
                adap.Fill(dt)
            End Using
        End Using
        Return dt
    End Function
End Module
