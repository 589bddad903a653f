' Stand-in for the charting library (System.Windows.Forms.DataVisualization.Charting): the chart's
' parts, with only the members the program calls. Appearance settings that the plain drawing does
' not use are kept as plain properties.

Public Enum ChartDashStyle
    NotSet
    Solid
End Enum
Public Enum AreaAlignmentOrientations
    None
End Enum
Public Enum AreaAlignmentStyles
    None
    PlotPosition
End Enum
Public Enum IntervalAutoMode
    FixedCount
    VariableCount
End Enum
Public Enum AxisEnabled
    Auto
    [True]
    [False]
End Enum
Public Enum DateTimeIntervalType
    Auto
    Number
End Enum
Public Enum LegendStyle
    Column
End Enum
Public Enum LegendTableStyle
    Tall
End Enum
Public Enum SeriesChartType
    Line
End Enum
''' <summary>
''' Only these two element types exist, so a hit test reports a data point or nothing. The library
''' also reports axes, legend items, the plotting area and other elements.
''' </summary>
Public Enum ChartElementType
    [Nothing]
    DataPoint
End Enum

''' <summary>
''' These values are only stored. The stub chart draws no border skin, and it also ignores the
''' chart's Borderline settings, which the library draws.
''' </summary>
Public Class BorderSkin
    Public Property BackColor As Color
    Public Property BorderWidth As Integer
End Class

Public Class Grid
    Public Property Enabled As Boolean = True
    Public Property LineColor As Color
End Class

Public Class TickMark
    Inherits Grid
End Class

Public Class LabelStyle
    Public Property Enabled As Boolean = True
    Public Property IsEndLabelVisible As Boolean = True
    Public Property Font As Font
    Public Property ForeColor As Color
    Public Property Interval As Double
    Public Property Format As String
End Class

Public Class AxisScaleView
    Public Property SizeType As DateTimeIntervalType
End Class

''' <summary>
''' Minimum and Maximum are NaN until set, and the chart then takes them from the data.
''' </summary>
Public Class Axis
    Public Property Title As String
    Public Property TitleFont As Font
    Public Property TitleForeColor As Color
    Public Property Minimum As Double = Double.NaN
    Public Property Maximum As Double = Double.NaN
    Public Property Interval As Double
    Public Property Enabled As AxisEnabled
    Public Property IntervalAutoMode As IntervalAutoMode
    Public Property IsMarksNextToAxis As Boolean
    Public Property IsStartedFromZero As Boolean = True
    Public Property LabelAutoFitMaxFontSize As Integer
    Public Property LabelAutoFitMinFontSize As Integer
    Public Property LineColor As Color
    Public Property LineWidth As Integer
    Public Property MaximumAutoSize As Single
    Public ReadOnly Property LabelStyle As New LabelStyle
    Public ReadOnly Property MajorGrid As New Grid
    Public ReadOnly Property MajorTickMark As New TickMark
    Public ReadOnly Property ScaleView As New AxisScaleView
End Class

Public Class ChartArea
    Public Property Name As String
    Public ReadOnly Property AxisX As New Axis
    Public ReadOnly Property AxisY As New Axis
    ''' <summary>
    ''' The secondary axes are kept but never drawn by the stub chart.
    ''' </summary>
    Public ReadOnly Property AxisX2 As New Axis
    Public ReadOnly Property AxisY2 As New Axis
    Public Property AlignmentOrientation As AreaAlignmentOrientations
    Public Property AlignmentStyle As AreaAlignmentStyles
    Public Property BackColor As Color
    Public Property BorderColor As Color
    Public Property BorderDashStyle As ChartDashStyle
    Public Property BorderWidth As Integer
    Public Property IsSameFontSizeForAllAxes As Boolean
    Public Property ShadowColor As Color

    ''' <summary>
    ''' The chart works out its scale each time it draws, so there is nothing to keep here.
    ''' </summary>
    Public Sub RecalculateAxesScale()
    End Sub
End Class

Public Class Legend
    Public Property Name As String
    Public Property BackColor As Color
    Public Property BackImageTransparentColor As Color
    Public Property DockedToChartArea As String
    Public Property Font As Font
    Public Property IsDockedInsideChartArea As Boolean
    Public Property IsTextAutoFit As Boolean
    Public Property LegendStyle As LegendStyle
    Public Property MaximumAutoSize As Single
    Public Property TableStyle As LegendTableStyle
    Public Property TextWrapThreshold As Integer
    Public Property TitleAlignment As StringAlignment
End Class

Public Class DataPoint
    Public Property XValue As Double
    Public Property YValues As Double()
End Class

''' <summary>
''' The chart draws the points when it paints, so suspending and resuming updates keeps nothing.
''' </summary>
Public Class DataPointCollection
    Inherits List(Of DataPoint)

    ''' <summary>
    ''' Replaces the points with one point per pair of values, paired by index.
    ''' </summary>
    Public Sub DataBindXY(xValues As IEnumerable, yValues As IEnumerable)
        Clear()
        Dim ys As List(Of Object) = yValues.Cast(Of Object).ToList()
        Dim i As Integer = 0
        For Each x As Object In xValues
            Add(New DataPoint With {.XValue = Convert.ToDouble(x), .YValues = {Convert.ToDouble(ys(i))}})
            i += 1
        Next
    End Sub

    Public Sub SuspendUpdates()
    End Sub

    Public Sub ResumeUpdates()
    End Sub
End Class

Public Class Series
    Public Property Name As String
    Public Property Tag As Object
    Public Property ChartType As SeriesChartType
    Public Property ChartArea As String
    Public Property Legend As String
    Public Property BorderWidth As Integer = 1
    Public Property Font As Font
    Public Property IsVisibleInLegend As Boolean = True
    Public ReadOnly Property Points As New DataPointCollection
End Class

''' <summary>
''' Resuming updates redraws the chart.
''' </summary>
Public Class SeriesCollection
    Inherits List(Of Series)
    Private ReadOnly owner As Chart

    Public Sub New(chart As Chart)
        owner = chart
    End Sub

    Public Sub SuspendUpdates()
    End Sub

    Public Sub ResumeUpdates()
        owner.Invalidate()
    End Sub
End Class

Public Class HitTestResult
    Public Property ChartElementType As ChartElementType
    Public Property Series As Series
    Public Property PointIndex As Integer
End Class

''' <summary>
''' Unlike the library's ToolTipEventArgs, this has no Text property for the handler to set, so the
''' stub chart shows no tooltip.
''' </summary>
Public Class ToolTipEventArgs
    Inherits EventArgs
    Public ReadOnly Property X As Integer
    Public ReadOnly Property Y As Integer
    Public ReadOnly Property HitTestResult As HitTestResult

    Public Sub New(x As Integer, y As Integer, result As HitTestResult)
        Me.X = x
        Me.Y = y
        HitTestResult = result
    End Sub
End Class
