' Describes one chart: its title, its axis titles, and the data series to plot for its GraphName.
' The constructor takes the title and the chemical to plot from the GraphName, splitting its enum
' name at "vs". UpdateGraph rebuilds the series from the data tables in Form1.dataset for each
' checked study, draws them on Form1.Chart1, and sizes the axes. The axes are sized from MaxX and
' MaxY, which return a manually set value or else the largest series maximum.
Imports BleachDecompControlLibrary

Public Class clsLineGraph
    Private Const DEFAULT_MAX_VALUE As Decimal = -1234567.0
    ''' <summary>
    ''' Shares the alias and label provider held by frmChangeUnits, so unit changes made there
    ''' affect the labels built here.
    ''' </summary>
    Private Aliases As clsAliases = frmChangeUnits.Aliases
    Private wasMaxXSetManually, wasYMaxSetManually As Boolean
    Private ParsedGraphName As List(Of SeriesName)

    Private _Title As String
    Private _GraphName As GraphName
    Private _strAlias As String
    Private _series As List(Of clsSeries)
    Private _MaxX, _MaxY As Decimal
    Private _XAxisTitle, _YAxisTitle As String

    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property

    Public Property GraphName() As GraphName
        Get
            Return _GraphName
        End Get
        Set(ByVal value As GraphName)
            _GraphName = value
        End Set
    End Property

    Public ReadOnly Property aAlias() As String
        Get
            Return _strAlias
        End Get
    End Property

    Public Property Series() As List(Of clsSeries)
        Get
            Return _series
        End Get
        Set(ByVal value As List(Of clsSeries))
            _series = value
        End Set
    End Property


#Region "Axes"
    Private Enum Axis
        X
        Y
    End Enum


    Public Property MaxX() As Decimal
        Get
            ' Once a value has been assigned, the flag stays set in this class and the computed
            ' maximum is no longer used.
            If wasMaxXSetManually Then
                Return _MaxX
            End If
            Return GetMaxValue(Axis.X)
        End Get
        Set(ByVal value As Decimal)
            _MaxX = value
            wasMaxXSetManually = True
        End Set
    End Property

    Public Property XAxisTitle() As String
        Get
            Return _XAxisTitle
        End Get
        Set(ByVal value As String)
            _XAxisTitle = value
        End Set
    End Property

    Public Property YAxisTitle() As String
        Get
            Return _YAxisTitle
        End Get
        Set(ByVal value As String)
            _YAxisTitle = value
        End Set
    End Property

    Public Property MaxY() As Decimal
        Get
            If wasYMaxSetManually Then
                Return _MaxY
            End If
            Return GetMaxValue(Axis.Y)
        End Get
        Set(ByVal value As Decimal)
            _MaxY = value
            wasYMaxSetManually = True
        End Set
    End Property
#End Region

#Region "Functions"
    Private Function GetMaxValue(ByVal anAxis As Axis) As Decimal
        ' Starts from the negative sentinel, so with no series the sentinel itself is returned.
        ' Otherwise the largest per-series maximum wins.
        Dim maxValue As Decimal = DEFAULT_MAX_VALUE
        Dim axisMax As Decimal

        For Each aSeries As clsSeries In _series
            If anAxis = Axis.X Then
                axisMax = aSeries.MaxX
            Else
                axisMax = aSeries.MaxY
            End If

            If axisMax > maxValue Then
                maxValue = axisMax
            End If
        Next

        Return maxValue
    End Function

    Private Function IndexOfSeriesInDataTable(ByVal name As SeriesName) As Integer

        ' Fixed column positions in the study data tables: Day is column 0, NaOCl 2, NaClO3 4,
        ' NaClO4 5 and Oxygen 6.
        Select Case name
            Case Is = SeriesName.Day
                Return 0
            Case Is = SeriesName.NaOCl
                Return 2
            Case Is = SeriesName.NaClO3
                Return 4
            Case Is = SeriesName.NaClO4
                Return 5
            Case Is = SeriesName.Oxygen
                Return 6
            Case Else
                Throw New NotImplementedException
        End Select
    End Function

    Private Function GetAxisValues(ByVal DT As DataTable, ByVal colIndex As Integer) As Decimal()
        Dim axisValues As New List(Of Decimal)

        For Each intRowNumber As Integer In Enumerable.Range(0, DT.Rows.Count)
            ' Each cell is converted to Decimal, so every row must hold a numeric value in that
            ' column.
            axisValues.Add(DT.Rows(intRowNumber)(colIndex))
        Next

        Return axisValues.ToArray
    End Function

    Private Function GetYAxisTitle(ByVal name As SeriesName) As String
        Select Case name
            Case Is = SeriesName.NaOCl
                ' NaOCl takes its whole label from the alias provider, the other chemicals prefix
                ' a formula to a unit label, and oxygen is fixed at litres.
                Return Aliases.GetNaOClLabel(SelectedUnits.NaOCl)
            Case SeriesName.NaClO3
                Return "NaClO3 " & Aliases.GetChemicalUnitLabel(SelectedUnits.OtherElementsUnit)
            Case SeriesName.NaClO4
                Return "NaClO4 " & Aliases.GetChemicalUnitLabel(SelectedUnits.NaClO4)
            Case SeriesName.Oxygen
                Return "O2 L"
            Case Else
                Throw New NotImplementedException
        End Select
    End Function

    Public Sub UpdateGraph(ByVal MasterDictionary As Dictionary(Of Integer, Dictionary(Of BleachTypes, BleachStudy)))
        ' Both the chart and the internal list are emptied first, so repeated updates replace the
        ' series instead of stacking them.
        Form1.Chart1.Series.Clear()
        _series.Clear()

        _XAxisTitle = "Day"
        ' Only the first parsed chemical sets the Y title, and the parsed list holds just one
        ' entry.
        _YAxisTitle = GetYAxisTitle(ParsedGraphName.First)

        For Each intPage In MasterDictionary.Keys
            For Each bleachType As BleachTypes In MasterDictionary(intPage).Keys
                Dim UserInput As UserInput = MasterDictionary(intPage)(bleachType).UserInput

                ' Only checked studies other than the concentrate are plotted.
                If UserInput.IsChecked AndAlso UserInput.BleachType <> BleachTypes.ConcHSLS Then
                    For Each chemElement As SeriesName In ParsedGraphName
                        ' Get corresponding data table
                        Dim strTableName As String = Aliases.GetDataTableName(intPage, bleachType)
                        ' Each page and bleach type maps to a named table, and a missing table is
                        ' skipped rather than treated as an error.
                        Dim DT As DataTable = Form1.dataset.Tables(strTableName)

                        If Not IsNothing(DT) Then
                            ' Populate x and y value data
                            Dim series As New clsSeries(chemElement, intPage, bleachType, UserInput)
                            ' X values always come from the Day column, and Y values from the
                            ' column for the chemical being plotted.
                            series.XValues = GetAxisValues(DT, IndexOfSeriesInDataTable(SeriesName.Day))
                            series.YValues = GetAxisValues(DT, IndexOfSeriesInDataTable(chemElement))

                            Me.Series.Add(series)
                        End If
                    Next
                End If
            Next
        Next


        With Form1.Chart1
            ' Suspending updates around the loop lets the chart redraw once instead of once per
            ' added series.
            .Series.SuspendUpdates()

            For Each aSeries As clsSeries In Me.Series
                .Series.Add(aSeries.ToChartSeries())
            Next

            .Series.ResumeUpdates()
        End With


        With Form1.Chart1.ChartAreas(0)
            .AlignmentStyle = DataVisualization.Charting.AreaAlignmentStyles.PlotPosition

            .AxisX.Title = _XAxisTitle
            .AxisY.Title = _YAxisTitle

            .AxisX.TitleFont = New Font("Lucida Sans Unicode", 9)
            .AxisY.TitleFont = New Font("Lucida Sans Unicode", 9)
            .AxisX.TitleForeColor = Color.FromKnownColor(KnownColor.GrayText)
            .AxisY.TitleForeColor = Color.FromKnownColor(KnownColor.GrayText)

            .AxisX.LabelStyle.Font = New Font("Lucida Sans Unicode", 9)
            .AxisY.LabelStyle.Font = New Font("Lucida Sans Unicode", 9)
            .AxisX.LabelStyle.ForeColor = Color.Gray
            .AxisY.LabelStyle.ForeColor = Color.Gray

            ' With no series the maxima are the negative sentinel, so the scale is left as it was.
            If Me.Series.Count = 0 Then Exit Sub
            .AxisX.Minimum = 0
            ' Pads the X range by one past the largest day, so a last day of 30 gives a maximum of
            ' 31.
            .AxisX.Maximum = MaxX + 1
            .AxisX.LabelStyle.Interval = 10
            .AxisY.LabelStyle.Format = "{0.00}"
            ' The Y range is split into six steps with half a step of headroom. For example, MaxY
            ' 12 gives an interval of 2 and a maximum of 13.
            .AxisY.Interval = MaxY / 6
            .AxisY.Maximum = MaxY + .AxisY.Interval / 2

            .RecalculateAxesScale()
        End With


    End Sub

    Private Function GetGraphTitle(ByVal name As GraphName) As String
        Select Case name
            Case GraphName.NaOClvsDay
                Return "NaOCl Decomposition Model"
            Case GraphName.NaClO3vsDay
                Return "Chlorate Formation Model"
            Case GraphName.OxygenvsDay
                Return "Oxygen Formation Model"
            Case GraphName.NaClO4vsDay
                Return "Perchlorate Formation Model"
            Case Else
                Throw New NotImplementedException
        End Select
    End Function

    Private Function GetLinesFromGraphName(ByVal graphName As GraphName) As List(Of SeriesName)
        Dim lstChemElement As New List(Of SeriesName)


        ' "NaOClvsDay" splits into "NaOCl" and "Day". Only the first part is parsed, and it must
        ' match a SeriesName member or Enum.Parse throws.
        Dim strLineNames() As String = Split(graphName.ToString, "vs")
        Dim lineName As SeriesName = [Enum].Parse(GetType(SeriesName), strLineNames.First)


        lstChemElement.Add(lineName)


        Return lstChemElement
    End Function
#End Region

#Region "Constructor"
    Public Sub New(ByVal aGraphName As GraphName)
        ' The title and parsed series names are fixed here from the enum name. A GraphName with no
        ' title case throws NotImplementedException.
        Me.GraphName = aGraphName
        Title = GetGraphTitle(aGraphName)
        ParsedGraphName = GetLinesFromGraphName(aGraphName)
        Series = New List(Of clsSeries)
    End Sub
#End Region
End Class
