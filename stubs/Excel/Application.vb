' Stands in for Excel's COM interop (Microsoft.Office.Interop.Excel): there is no Excel and no COM on
' these machines. Own code written from NORVEDEX's callers; it holds only the members they call.
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    Public Property ActiveWorkbook As Workbook

    ' The cells of the active sheet.
    Public ReadOnly Property Cells As Range
        Get
            Return ActiveWorkbook.ActiveSheet.Cells
        End Get
    End Property

    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Private ReadOnly app As Application

    Friend Sub New(a As Application)
        app = a
    End Sub

    Public Function Add(Optional Template As Object = Nothing) As Workbook
        app.ActiveWorkbook = New Workbook(app)
        Return app.ActiveWorkbook
    End Function
End Class

' A workbook of one sheet, "Sheet1".
Public Class Workbook
    Public ReadOnly Property ActiveSheet As Object
    Public ReadOnly Property Styles As New Styles

    Friend Sub New(app As Application)
        ActiveSheet = New Worksheet(app)
    End Sub

    Public Function Sheets(Index As Object) As Worksheet
        Return ActiveSheet
    End Function

    Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                      Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                      Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ConflictResolution As Object = Nothing,
                      Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing,
                      Optional Local As Object = Nothing)
        ActiveSheet.SaveAs(Filename)
    End Sub

    ' The book was saved by SaveAs; closing changes nothing.
    Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
    End Sub
End Class

Public Class Styles
    Public Function Add(Name As String, Optional BasedOn As Object = Nothing) As Style
        Return New Style
    End Function
End Class

Public Class Style
    Public ReadOnly Property Interior As New Interior
End Class

Public Enum XlSheetVisibility
    xlSheetVisible = -1
End Enum

Public Enum XlSaveAsAccessMode
    xlNoChange = 1
End Enum
