' Holds the X and Y arrays for one plotted line, together with its legend name and a tag.
' Assigning either array also refreshes its cached maximum, which clsLineGraph reads to size the
' axes. The constructor builds the legend text from the page, bleach type, chemical, temperature
' and filter state. It also builds a "page;bleachType" tag. ToChartSeries turns the stored values
' into a line series for the chart control.
Imports BleachDecompControlLibrary

Public Class clsSeries
    Private Const DefaultAlias As String = ""
    Private Const DEFAULT_MAX_VALUE As Decimal = -1234567.0
    Private Aliases As clsAliases = frmChangeUnits.Aliases

    Private _SeriesName As SeriesName
    Private _Alias As String
    Private _XValues() As Decimal
    Private _YValues() As Decimal
    Private _MaxX, _MaxY As Decimal
    Private _Tag As String

    Public Property SeriesName() As SeriesName
        Get
            Return _SeriesName
        End Get
        Set(ByVal value As SeriesName)
            _SeriesName = value
        End Set
    End Property

    Public Property AliasName() As String
        Get
            Return _Alias
        End Get
        Set(ByVal value As String)
            _Alias = value
        End Set
    End Property

    Public Property XValues() As Decimal()
        Get
            Return _XValues
        End Get
        Set(ByVal value As Decimal())
            ' The maximum is refreshed only on assignment, so editing the array in place leaves
            ' MaxX stale.
            _XValues = value
            _MaxX = GetMaxValue(_XValues)
        End Set
    End Property

    Public Property YValues() As Decimal()
        Get
            Return _YValues
        End Get
        Set(ByVal value As Decimal())
            _YValues = value
            _MaxY = GetMaxValue(_YValues)
        End Set
    End Property

    Public ReadOnly Property MaxX() As Decimal
        Get
            Return _MaxX
        End Get
    End Property

    Public ReadOnly Property MaxY() As Decimal
        Get
            Return _MaxY
        End Get
    End Property

    Public Property Tag() As String
        Get
            Return _Tag
        End Get
        Set(ByVal value As String)
            _Tag = value
        End Set
    End Property

#Region "Functions"
    ' --------------------------------------------------------------------------------
    ' Returns the largest element within the given array.
    ' --------------------------------------------------------------------------------
    Private Function GetMaxValue(ByVal values() As Decimal) As Decimal
        ' An empty array returns the negative sentinel unchanged, and a Nothing array fails in the
        ' For Each.
        Dim maxValue As Decimal = DEFAULT_MAX_VALUE

        For Each decElement As Decimal In values
            If decElement > maxValue Then
                maxValue = decElement
            End If
        Next

        Return maxValue
    End Function

    ' --------------------------------------------------------------------------------
    ' Parses the current series data and creates a chart series with the properties
    ' that are set within the class.
    ' --------------------------------------------------------------------------------
    Public Function ToChartSeries() As DataVisualization.Charting.Series
        Dim series As New DataVisualization.Charting.Series
        With series
            .ChartType = DataVisualization.Charting.SeriesChartType.Line
            .Tag = _Tag
            .Points.SuspendUpdates()

            ' Points pair X and Y by position, so both arrays should be the same length.
            .Points.DataBindXY(_XValues, _YValues)

            ' The alias becomes the series name, which the chart legend shows.
            .Name = _Alias
            .Font = New Font("Cambria", 11)
            .BorderWidth = 3

            .IsVisibleInLegend = True

            .Points.ResumeUpdates()
        End With

        Return series
    End Function
#End Region

#Region "Constructor"
    Public Sub New(ByVal name As SeriesName, ByVal page As Integer, ByVal bleachType As BleachTypes, ByVal UserInput As UserInput)
        _SeriesName = name
        ' The legend text is built from the page, bleach type alias and chemical name, then a line
        ' break, then the temperature rounded to one decimal with its unit label and the filter
        ' label. Away-from-zero rounding turns 21.25 into 21.3.
        _Alias = page & " " & Aliases.GetBleachTypeAlias(bleachType) & " " & name.ToString() & vbCrLf & " " & Math.Round(UserInput.InitialTemperature, 1, MidpointRounding.AwayFromZero) & Aliases.GetTemperatureLabel(SelectedUnits.Temperature) & " " & Aliases.GetFilteredLabel(UserInput.IsFiltered)
        ' Produces text such as "2;" followed by the bleach type's enum name, which identifies the
        ' source study.
        _Tag = page & ";" & bleachType.ToString
    End Sub

#End Region
End Class
