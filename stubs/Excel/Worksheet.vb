' Stands in for Excel's COM interop (Microsoft.Office.Interop.Excel): a sheet keeps the values written to
' its cells and SaveAs writes them to a real .xlsx workbook (values only, no formatting).
Imports DocumentFormat.OpenXml.Packaging
Imports S = DocumentFormat.OpenXml.Spreadsheet

''' <summary>
''' Written cell values are kept by row, then by column. SaveAs writes each non-empty value as an
''' inline text cell of a single Sheet1 in a new .xlsx, so numbers arrive as text, unlike Excel.
''' </summary>
Public Class Worksheet
    ' Row number -> (column number -> value)
    Friend ReadOnly Values As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, Object))
    Public Property Visible As XlSheetVisibility = XlSheetVisibility.xlSheetVisible
    Public ReadOnly Property Application As Application
    Public ReadOnly Property Cells As Range
    Public ReadOnly Property Columns As Range

    Friend Sub New(app As Application)
        Application = app
        Cells = New Range(Me, 0, 0)
        Columns = Cells
    End Sub

    ' The range's first cell.
    Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
        Return New Range(Me, 1, 1)
    End Function

    Public Function ChartObjects(Optional Index As Object = Nothing) As Object
        Return New ChartObjects
    End Function

    Public Sub SaveAs(Filename As Object)
        Dim data As New S.SheetData()
        For Each r In Values
            Dim row As New S.Row() With {.RowIndex = CUInt(r.Key)}
            For Each c In r.Value
                If c.Value Is Nothing OrElse IsDBNull(c.Value) Then Continue For
                row.Append(New S.Cell(New S.InlineString(New S.Text(c.Value.ToString()))) With {.CellReference = ColumnName(c.Key) & r.Key, .DataType = S.CellValues.InlineString})
            Next
            data.Append(row)
        Next
        Using doc = SpreadsheetDocument.Create(CStr(Filename), DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)
            Dim book = doc.AddWorkbookPart()
            Dim part = book.AddNewPart(Of WorksheetPart)()
            part.Worksheet = New S.Worksheet(data)
            book.Workbook = New S.Workbook(New S.Sheets(New S.Sheet() With {.Id = book.GetIdOfPart(part), .SheetId = 1UI, .Name = "Sheet1"}))
        End Using
    End Sub

    Private Shared Function ColumnName(c As Integer) As String
        ColumnName = ""
        Do While c > 0
            ColumnName = Chr(65 + (c - 1) Mod 26) & ColumnName
            c = (c - 1) \ 26
        Loop
    End Function
End Class
