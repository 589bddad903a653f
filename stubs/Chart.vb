' Stand-in for the charting library (System.Windows.Forms.DataVisualization.Charting), whose Mono
' build is unimplemented. It holds only the members the program calls and draws plain lines.
Imports System.ComponentModel
Imports System.Drawing.Imaging

''' <summary>
''' Draws each series as a line on the first chart area's axes, with the axis titles and a legend
''' of series names. Moving the mouse raises GetToolTipText with what lies under the cursor.
''' </summary>
Public Class Chart
    Inherits Control
    Implements ISupportInitialize

    Private Shared ReadOnly Palette() As Color = {Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick, Color.MediumPurple, Color.SaddleBrown, Color.DeepPink, Color.Gray}
    Private Const LEGEND_WIDTH As Integer = 220
    Private Const HIT_RADIUS As Integer = 5

    Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

    Public ReadOnly Property ChartAreas As New List(Of ChartArea)
    Public ReadOnly Property Legends As New List(Of Legend)
    Public ReadOnly Property Series As SeriesCollection
    Public ReadOnly Property BorderSkin As New BorderSkin
    Public Property BorderlineColor As Color
    Public Property BorderlineDashStyle As ChartDashStyle
    Public Property BorderlineWidth As Integer

    Public Sub New()
        Series = New SeriesCollection(Me)
        SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        Invalidate()
    End Sub

    Private ReadOnly Property Area As ChartArea
        Get
            ' With no chart area, the stub draws on a fresh default area. Each series' ChartArea
            ' name is ignored, so every series shares the first area.
            Return If(ChartAreas.Count > 0, ChartAreas(0), New ChartArea())
        End Get
    End Property

    ''' <summary>
    ''' An axis limit that was set is kept; otherwise the data decide it, and the minimum never
    ''' lies above 0.
    ''' </summary>
    Private Shared Function AxisLimit(setValue As Double, values As List(Of Double), isMaximum As Boolean) As Double
        If Not Double.IsNaN(setValue) Then Return setValue
        If values.Count = 0 Then Return If(isMaximum, 1, 0)
        ' IsStartedFromZero is never read, so the minimum always includes 0. The library lets
        ' IsStartedFromZero = False start the axis above 0.
        Return If(isMaximum, values.Max(), Math.Min(0, values.Min()))
    End Function

    Private Function GetPlotArea(bounds As Rectangle, ByRef minX As Double, ByRef maxX As Double, ByRef minY As Double, ByRef maxY As Double) As Rectangle
        Dim points As List(Of DataPoint) = Series.SelectMany(Function(s) s.Points).ToList()
        Dim xValues As List(Of Double) = points.Select(Function(p) p.XValue).ToList()
        Dim yValues As List(Of Double) = points.Select(Function(p) p.YValues(0)).ToList()
        minX = AxisLimit(Area.AxisX.Minimum, xValues, False)
        maxX = AxisLimit(Area.AxisX.Maximum, xValues, True)
        minY = AxisLimit(Area.AxisY.Minimum, yValues, False)
        maxY = AxisLimit(Area.AxisY.Maximum, yValues, True)
        If maxX <= minX Then maxX = minX + 1
        If maxY <= minY Then maxY = minY + 1
        Dim legendWidth As Integer = If(Legends.Count > 0, LEGEND_WIDTH, 0)
        Return New Rectangle(bounds.Left + 80, bounds.Top + 20, Math.Max(1, bounds.Width - 100 - legendWidth), Math.Max(1, bounds.Height - 70))
    End Function

    Private Shared Function ToPixel(plot As Rectangle, minX As Double, maxX As Double, minY As Double, maxY As Double, x As Double, y As Double) As PointF
        Return New PointF(plot.Left + CSng((x - minX) / (maxX - minX) * plot.Width), plot.Bottom - CSng((y - minY) / (maxY - minY) * plot.Height))
    End Function

    Private Sub DrawChart(g As Graphics, bounds As Rectangle)
        Dim minX, maxX, minY, maxY As Double
        Dim plot As Rectangle = GetPlotArea(bounds, minX, maxX, minY, maxY)
        g.Clear(BackColor)
        g.DrawRectangle(Pens.Gray, plot)

        Using labelFont As New Font(Font.FontFamily, 8), centered As New StringFormat With {.Alignment = StringAlignment.Center}
            Dim xInterval As Double = If(Area.AxisX.LabelStyle.Interval > 0, Area.AxisX.LabelStyle.Interval, (maxX - minX) / 5)
            For x As Double = minX To maxX Step xInterval
                Dim p As PointF = ToPixel(plot, minX, maxX, minY, maxY, x, minY)
                ' Label font, colour and the "0.##" format are fixed here, so the LabelStyle Font,
                ' ForeColor, Format and Enabled settings have no effect. The library applies them.
                g.DrawString(x.ToString("0.##"), labelFont, Brushes.Gray, p.X, plot.Bottom + 2, centered)
            Next
            Dim yInterval As Double = If(Area.AxisY.Interval > 0, Area.AxisY.Interval, (maxY - minY) / 5)
            For y As Double = minY To maxY Step yInterval
                Dim p As PointF = ToPixel(plot, minX, maxX, minY, maxY, minX, y)
                ' Horizontal grid lines are always drawn and vertical ones never, whatever
                ' MajorGrid.Enabled says on either axis.
                g.DrawLine(Pens.LightGray, plot.Left, p.Y, plot.Right, p.Y)
                g.DrawString(y.ToString("0.##"), labelFont, Brushes.Gray, plot.Left - 40, p.Y - 6)
            Next
            g.DrawString(Area.AxisX.Title, If(Area.AxisX.TitleFont, Font), Brushes.Gray, plot.Left + plot.Width \ 2, plot.Bottom + 22, centered)
            ' The Y title reads upwards beside the axis.
            Dim state As Drawing2D.GraphicsState = g.Save()
            g.TranslateTransform(bounds.Left + 8, plot.Top + plot.Height \ 2)
            g.RotateTransform(-90)
            g.DrawString(Area.AxisY.Title, If(Area.AxisY.TitleFont, Font), Brushes.Gray, 0, 0, centered)
            g.Restore(state)
        End Using

        Dim legendTop As Single = plot.Top
        For i As Integer = 0 To Series.Count - 1
            Dim aSeries As Series = Series(i)
            Dim points() As PointF = aSeries.Points.Select(Function(p) ToPixel(plot, minX, maxX, minY, maxY, p.XValue, p.YValues(0))).ToArray()
            Using linePen As New Pen(Palette(i Mod Palette.Length), Math.Max(1, aSeries.BorderWidth))
                If points.Length > 1 Then g.DrawLines(linePen, points)
            End Using
            If Legends.Count > 0 AndAlso aSeries.IsVisibleInLegend Then
                Using swatch As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillRectangle(swatch, plot.Right + 10, legendTop + 3, 12, 8)
                End Using
                ' Entries use the control's Font and sit to the right of the plot. The Legend's
                ' own Font and docking settings and each series' Legend name are ignored.
                g.DrawString(aSeries.Name, Font, Brushes.Black, plot.Right + 26, legendTop)
                legendTop += g.MeasureString(aSeries.Name, Font).Height + 4
            End If
        Next
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        DrawChart(e.Graphics, ClientRectangle)
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Writes the drawing, at the control's size, to the file.
    ''' </summary>
    Public Sub SaveImage(imageFileName As String, format As ImageFormat)
        Using image As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g As Graphics = Graphics.FromImage(image)
                DrawChart(g, New Rectangle(0, 0, image.Width, image.Height))
            End Using
            image.Save(imageFileName, format)
        End Using
    End Sub

    ''' <summary>
    ''' The data point within a few pixels of (x, y), or PointIndex -1 where there is none.
    ''' </summary>
    Public Function HitTest(x As Integer, y As Integer) As HitTestResult
        Dim minX, maxX, minY, maxY As Double
        Dim plot As Rectangle = GetPlotArea(ClientRectangle, minX, maxX, minY, maxY)
        For Each aSeries As Series In Series
            For i As Integer = 0 To aSeries.Points.Count - 1
                Dim p As PointF = ToPixel(plot, minX, maxX, minY, maxY, aSeries.Points(i).XValue, aSeries.Points(i).YValues(0))
                If Math.Abs(p.X - x) <= HIT_RADIUS AndAlso Math.Abs(p.Y - y) <= HIT_RADIUS Then
                    Return New HitTestResult With {.ChartElementType = ChartElementType.DataPoint, .Series = aSeries, .PointIndex = i}
                End If
            Next
        Next
        Return New HitTestResult With {.ChartElementType = ChartElementType.Nothing, .PointIndex = -1}
    End Function

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        RaiseEvent GetToolTipText(Me, New ToolTipEventArgs(e.X, e.Y, HitTest(e.X, e.Y)))
    End Sub
End Class
