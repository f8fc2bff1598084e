' Stands in for the charting library System.Windows.Forms.DataVisualization (Mono holds only an
' empty shell). Own code, written from NORVEDEX's callers (frmchart and its designer): the chart
' elements, their collections and the enums those callers touch, nothing more.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Chart elements only hold the values their callers set and draw nothing. Each collection
    ''' keeps a plain list reached by index or by name. Once a SeriesCollection has given a Series
    ''' its Chart, the Series reads its points from that chart's DataTable.
    ''' </summary>
    Public Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Friend ReadOnly List As New List(Of T)
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return List(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As T
            Get
                Dim found = List.Find(Function(x) x.Name = name)
                If found Is Nothing Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found in the '" & GetType(T).Name & "Collection'.")
                Return found
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Overridable Sub Add(item As T)
            ' An unnamed element gets its type name plus the list count plus one, and no name is
            ' checked for duplicates. The library, by contrast, picks unique names and throws
            ' ArgumentException when a name is already in use.
            If item.Name = "" Then item.Name = GetType(T).Name & (List.Count + 1)
            List.Add(item)
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits ChartNamedElementCollection(Of ChartArea)
    End Class

    Public Class SeriesCollection
        Inherits ChartNamedElementCollection(Of Series)
        Friend Chart As Chart
        Public Overrides Sub Add(item As Series)
            MyBase.Add(item)
            item.Chart = Chart
        End Sub
    End Class

    Public Class TitleCollection
        Inherits ChartNamedElementCollection(Of Title)
        ' Like the library, the string becomes the new title's text.
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    Public Class LegendCollection
        Inherits ChartNamedElementCollection(Of Legend)
        Public Overloads Function Add(name As String) As Legend
            Dim l As New Legend With {.Name = name}
            Add(l)
            Return l
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AlignmentOrientation As AreaAlignmentOrientations
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property BackColor As Color = Color.White
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderDashStyle As ChartDashStyle
        Public Property ShadowColor As Color
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Inclination As Integer
        Public Property IsClustered As Boolean
        Public Property LightStyle As LightStyle
    End Class

    Public Class Axis
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public Property Interval As Double
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        Public Property Font As New Font("Microsoft Sans Serif", 8)
        Public Property Format As String = ""
    End Class

    Public Class CustomLabel
        Inherits ChartNamedElement
    End Class

    Public Class CustomLabelsCollection
        Inherits ChartNamedElementCollection(Of CustomLabel)
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color
        Public Property Font As New Font("Microsoft Sans Serif", 8)
        Public Property BorderColor As Color
        Public Property BorderDashStyle As ChartDashStyle
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property BackColor As Color = Color.White
        Public Property ForeColor As Color = Color.Black
        Public Property Font As New Font("Microsoft Sans Serif", 8)
        Public Property Title As String = ""
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Friend Chart As Chart
        Private ReadOnly pts As New DataPointCollection
        Private boundKey As String
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public Property Font As New Font("Microsoft Sans Serif", 8)
        Public Property YValueType As ChartValueType
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelForeColor As Color = Color.Black
        Public Property LabelFormat As String = ""

        ' The points come from the chart's DataSource (a DataTable): one point per row, the X
        ' member as the point's label, the Y member as its value. They are bound again whenever the
        ' source or the members changed since the last read.
        Public ReadOnly Property Points As DataPointCollection
            Get
                ' Unlike the library, where points are added or filled by DataBind, points here
                ' exist only while the series belongs to a chart whose DataSource is a DataTable,
                ' and they are rebuilt on a read after a change.
                If Chart IsNot Nothing Then
                    Dim key = Chart.DataVersion & "|" & XValueMember & "|" & YValueMembers
                    If key <> boundKey Then
                        boundKey = key
                        pts.List.Clear()
                        Dim t = TryCast(Chart.DataSource, DataTable)
                        If t IsNot Nothing AndAlso YValueMembers <> "" Then
                            For Each row As DataRow In t.Rows
                                Dim p As New DataPoint With {.YValues = {Convert.ToDouble(row(YValueMembers))}}
                                If XValueMember <> "" Then p.AxisLabel = row(XValueMember).ToString
                                pts.List.Add(p)
                            Next
                        End If
                    End If
                End If
                Return pts
            End Get
        End Property
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double() = {0}
    End Class

    Public Class DataPointCollection
        Friend ReadOnly List As New List(Of DataPoint)
        Default Public ReadOnly Property Item(index As Integer) As DataPoint
            Get
                Return List(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function FindMaxByValue() As DataPoint
            Dim best As DataPoint = Nothing
            For Each p In List
                If best Is Nothing OrElse p.YValues(0) > best.YValues(0) Then best = p
            Next
            Return best
        End Function
    End Class

    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Enum SeriesChartType
        Line = 3
        Bar = 7
        Column = 10
        Area = 13
        Pie = 17
        Funnel = 33
        Pyramid = 34
    End Enum

    Public Enum ChartValueType
        Auto = 0
        [Double] = 1
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dot = 4
        Solid = 5
    End Enum

    Public Enum BorderSkinStyle
        None = 0
        Emboss = 1
    End Enum

    <Flags> Public Enum AreaAlignmentOrientations
        None = 0
        All = 3
    End Enum

    Public Enum LightStyle
        None = 0
    End Enum

    <Flags> Public Enum LabelAutoFitStyles
        None = 0
        IncreaseFont = 1
        WordWrap = 64
    End Enum

    Public Enum GradientStyle
        None = 0
        HorizontalCenter = 6
    End Enum

    Public Enum ChartColorPalette
        None = 0
    End Enum

    Public Enum TextAntiAliasingQuality
        High = 0
        Normal = 1
    End Enum

    Public Enum AxisName
        X = 0
        Y = 1
    End Enum

End Namespace
