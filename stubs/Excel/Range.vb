' Stands in for Excel's COM interop (Microsoft.Office.Interop.Excel): a cell, or with row 0 all the cells
' of a sheet. Value goes to the sheet; the formatting members only keep what they are given.
Public Class Range
    Private ReadOnly sheet As Worksheet
    Private ReadOnly row, col As Integer
    Public Property Style As Object
    Public ReadOnly Property Font As New Font
    Public ReadOnly Property Borders As New Borders
    Public ReadOnly Property Interior As New Interior

    Friend Sub New(ws As Worksheet, r As Integer, c As Integer)
        sheet = ws
        row = r
        col = c
    End Sub

    ' Cells(r, c): the cell at row r, column c; Cells(r, c) = v writes v to it.
    Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
        Get
            Return New Range(sheet, RowIndex, ColumnIndex)
        End Get
        Set(v As Object)
            Dim cell As New Range(sheet, RowIndex, ColumnIndex)
            cell.Value = v
        End Set
    End Property

    Public Property Value As Object
        Get
            Dim cols As SortedDictionary(Of Integer, Object) = Nothing
            If sheet.Values.TryGetValue(row, cols) AndAlso cols.ContainsKey(col) Then Return cols(col)
            Return Nothing
        End Get
        Set(v As Object)
            If Not sheet.Values.ContainsKey(row) Then sheet.Values(row) = New SortedDictionary(Of Integer, Object)
            sheet.Values(row)(col) = v
        End Set
    End Property

    ' The merged range the cell belongs to: the cell itself (no cells are merged here).
    Public ReadOnly Property MergeArea As Range
        Get
            Return Me
        End Get
    End Property

    Public Sub AutoFit()
    End Sub
End Class

' Colours are OLE colour numbers, as COM takes them.
Public Class Font
    Public Property Size As Object
    Public Property Bold As Object
    Public Property Color As Integer
End Class

Public Class Borders
    Public Property Color As Integer
End Class

Public Class Interior
    Public Property Color As Integer
End Class
