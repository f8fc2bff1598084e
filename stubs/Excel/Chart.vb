' Stands in for Excel's COM interop (Microsoft.Office.Interop.Excel): the chart members frmchart calls.
' No chart is drawn into the saved workbook.
Public Class ChartObjects
    Public Function Add(Left As Double, Top As Double, Width As Double, Height As Double) As ChartObject
        Return New ChartObject
    End Function
End Class

Public Class ChartObject
    Public ReadOnly Property Chart As New Chart
End Class

Public Class Chart
    Public Property ChartType As XlChartType

    Public Sub SetSourceData(Source As Range, Optional PlotBy As Object = Nothing)
    End Sub
End Class

Public Enum XlChartType
    xlColumnClustered = 51
End Enum
