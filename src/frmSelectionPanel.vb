' Holds an integer-keyed integer map and a row count alongside the designer-built form.
Imports MySql.Data.MySqlClient
Partial Public Class frmSelectionPanel
    Dim store As New Dictionary(Of Int32, Int32)
    Dim numberOfRows As Integer = initialSize

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
