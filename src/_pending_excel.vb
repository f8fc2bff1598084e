' TEMPORARY compile placeholder (not to be committed in the end): replaced by the Excel stand-in in stubs/.
Namespace Global.Microsoft.Office.Interop.Excel
    Public Class Application
        Public Workbooks, ActiveWorkbook As Object
        Public Property Cells(r As Object, c As Object) As Object
            Get
                Return Nothing
            End Get
            Set(v As Object)
            End Set
        End Property
        Public Sub Quit()
        End Sub
    End Class
    Public Class Workbook
        Public ActiveSheet, Styles As Object
        Public Function Sheets(n As Object) As Object
            Return Nothing
        End Function
        Public Sub SaveAs(ParamArray a() As Object)
        End Sub
        Public Sub Close(ParamArray a() As Object)
        End Sub
    End Class
    Public Class Worksheet
        Public Visible, Application, Columns As Object
        Public Property Cells(r As Object, c As Object) As Object
            Get
                Return Nothing
            End Get
            Set(v As Object)
            End Set
        End Property
        Public Function ChartObjects(a As Object) As Object
            Return Nothing
        End Function
        Public Function Range(a As Object, b As Object) As Object
            Return Nothing
        End Function
        Public Sub SaveAs(f As Object)
        End Sub
    End Class
    Public Class Style
        Public Interior As Object
    End Class
    Public Class Range
    End Class
    Public Class Chart
        Public ChartType As Object
        Public Sub SetSourceData(a As Object, b As Object)
        End Sub
    End Class
    Public Class ChartObjects
        Public Function Add(a As Object, b As Object, c As Object, d As Object) As ChartObject
            Return Nothing
        End Function
    End Class
    Public Class ChartObject
        Public Chart As Chart
    End Class
    Public Enum XlSheetVisibility
        xlSheetVisible = -1
    End Enum
    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum
    Public Enum XlChartType
        xlColumnClustered = 51
    End Enum
End Namespace
