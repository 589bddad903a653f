''' <summary>
''' The rules the jobs rest on: unit conversions, specific gravity, the decomposition over days and
''' the validation limits.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub ChemicalUnitsConvertBothWaysThroughTheSpecificGravity()
        ' 1 wt% at SG 1.2 is 10 g/kg x 1.2 kg/L = 12 g/L; 1000 ppb is 1 mg/kg, times 1.2 gives 1.2
        ' mg/L.
        Assert.Equal(12D, UnitConverter.ConvertChemicalUnit(1D, 1.2D, ChemicalUnit.WtPct, ChemicalUnit.GPL))
        Assert.Equal(1D, UnitConverter.ConvertChemicalUnit(12D, 1.2D, ChemicalUnit.GPL, ChemicalUnit.WtPct))
        Assert.Equal(1.2D, UnitConverter.ConvertChemicalUnit(1000D, 1.2D, ChemicalUnit.ppb, ChemicalUnit.mgPL))
        Assert.Equal(1000D, UnitConverter.ConvertChemicalUnit(1.2D, 1.2D, ChemicalUnit.mgPL, ChemicalUnit.ppb))
    End Sub

    <Fact>
    Public Sub StrengthUnitsConvertBothWaysAsAvailableChlorine()
        ' Available chlorine is Cl2: 70.906 / 74.44217 = 0.9525 of the NaOCl mass.
        Assert.Equal(0.9525, CDbl(UnitConverter.ConvertNaOClUnit(100D, 1D, NaOClUnit.NaOClGPL, NaOClUnit.Cl2GPL)) / 100, 4)
        Assert.Equal(100D, Math.Round(UnitConverter.ConvertNaOClUnit(95.25D, 1D, NaOClUnit.Cl2GPL, NaOClUnit.NaOClGPL), 1))
        ' 10 Cl2 wt% at SG 1.2 is 12 trade %, which is 120 g/L Cl2.
        Assert.Equal(120D, UnitConverter.ConvertNaOClUnit(10D, 1.2D, NaOClUnit.Cl2WtPct, NaOClUnit.Cl2GPL))
        Assert.Equal(10D, UnitConverter.ConvertNaOClUnit(120D, 1.2D, NaOClUnit.Cl2GPL, NaOClUnit.Cl2WtPct))
        ' Between the two weight percents the SG cancels, leaving only the 0.9525 ratio.
        Assert.Equal(0.9525, CDbl(UnitConverter.ConvertNaOClUnit(10D, 1D, NaOClUnit.NaOClWtPct, NaOClUnit.Cl2WtPct)) / 10, 4)
    End Sub

    <Fact>
    Public Sub TemperaturesStepThroughCelsius()
        ' 212 °F is 100 °C, and adding 273.15 gives 373.15 K; the reverse goes back through 100
        ' °C.
        Assert.Equal(373.15D, UnitConverter.ConvertTemperature(212D, TemperatureUnit.Fahrenheit, TemperatureUnit.Kelvin))
        Assert.Equal(212D, UnitConverter.ConvertTemperature(373.15D, TemperatureUnit.Kelvin, TemperatureUnit.Fahrenheit))
        Assert.Equal(32D, UnitConverter.ConvertTemperature(0D, TemperatureUnit.Celsius, TemperatureUnit.Fahrenheit))
    End Sub

    <Fact>
    Public Sub EachBleachTypeHasItsSpecificGravityCurve()
        Dim hsls As Decimal = SpecificGravityCalculator.CalculateSG(BleachTypes.DilutedHSLS, 100D, NaOClUnit.NaOClGPL)
        ' Both HSLS types share one curve: 100 g/L gives 1.110 for each.
        Assert.Equal(1.11, CDbl(hsls), 3)
        Assert.Equal(hsls, SpecificGravityCalculator.CalculateSG(BleachTypes.ConcHSLS, 100D, NaOClUnit.NaOClGPL))
        Dim traditional As Decimal = SpecificGravityCalculator.CalculateSG(BleachTypes.Traditional, 100D, NaOClUnit.NaOClGPL)
        ' The traditional curve differs: the same 100 g/L gives exactly 1.128948.
        Assert.Equal(1.128948D, traditional)
        Assert.Equal(1.178, CDbl(SpecificGravityCalculator.CalculateSG(BleachTypes.Traditional, 12D, NaOClUnit.NaOClWtPct)), 3)
        Dim inCl2 As Decimal = UnitConverter.ConvertNaOClUnit(100D, 1D, NaOClUnit.NaOClGPL, NaOClUnit.Cl2GPL)
        ' The same strength given in Cl2 g/L gives the same SG to six places, so the unit is
        ' accounted for before the curve is applied.
        Assert.Equal(CDbl(traditional), CDbl(SpecificGravityCalculator.CalculateSG(BleachTypes.Traditional, inCl2, NaOClUnit.Cl2GPL)), 6)
        ' 10 g/L NaClO3 and 5 g/L NaOH add 0.029; 30 °C takes 0.0045 off.
        Assert.Equal(traditional + 0.029D - 0.0045D, SpecificGravityCalculator.AdjustTraditionalSG(traditional, 10D, 5D, 30D))
    End Sub

    ''' <summary>
    ''' A 150 g/L NaOCl study held at one temperature; only nickel, temperature and length change
    ''' between calls.
    ''' </summary>
    Private Shared Function Study(Optional nickelPpb As Decimal = 0, Optional celsius As Decimal = 25, Optional days As Integer = 30) As Dictionary(Of Integer, Decomposition)
        Dim input As New UserInput With {.DaysToGraph = days, .NaOClUnit = NaOClUnit.NaOClGPL, .ChemicalUnit = ChemicalUnit.GPL,
            .NaClO4Unit = ChemicalUnit.mgPL, .MetalUnit = ChemicalUnit.ppb, .TemperatureUnit = TemperatureUnit.Celsius,
            .NaOClConcentration = 150, .NaClConcentration = 120, .NaClO3Concentration = 1, .NaOHConcentration = 8,
            .SpecificGravity = 1.2D, .InitialTemperature = celsius, .FinalTemperature = celsius, .NiConcentration = nickelPpb}
        ' Gives one entry per day, keyed from 0 to days inclusive.
        Return DecompCalculator.GetCalculationsForEachDay(input)
    End Function

    <Fact>
    Public Sub NaOClFallsDayByDayWhileItsProductsRise()
        Dim days As Dictionary(Of Integer, Decomposition) = Study()
        ' 30 days give 31 entries, and day 0 keeps the input concentrations.
        Assert.Equal(31, days.Count)
        Assert.Equal(150.0, CDbl(days(0).NaOClGPL), 6)
        Assert.Equal(120.0, CDbl(days(0).NaClGPL), 6)
        For day As Integer = 1 To 30
            Assert.True(days(day).NaOClMolarity < days(day - 1).NaOClMolarity)
            Assert.True(days(day).NaClMolarity > days(day - 1).NaClMolarity)
            Assert.True(days(day).NaClO3Molarity > days(day - 1).NaClO3Molarity)
            Assert.True(days(day).NaClO4Molarity > days(day - 1).NaClO4Molarity)
            Assert.True(days(day).O2Molarity > days(day - 1).O2Molarity)
        Next
        ' Zero days still yield day 0 alone.
        Assert.Equal({0}, Study(days:=0).Keys)
    End Sub

    <Fact>
    Public Sub NickelAndHeatSpeedTheDecomposition()
        Dim plain As Decimal = Study()(30).NaOClMolarity
        ' 200 ppb nickel speeds the loss, but 50 ppb leaves day 30 unchanged, so nickel at that
        ' level has no effect.
        Assert.True(Study(nickelPpb:=200)(30).NaOClMolarity < plain)
        Assert.Equal(plain, Study(nickelPpb:=50)(30).NaOClMolarity)
        ' A run 10 °C warmer also loses more NaOCl by day 30.
        Assert.True(Study(celsius:=35)(30).NaOClMolarity < plain)
    End Sub

    ''' <summary>
    ''' A small type with an array and a nested object for the reflection helper.
    ''' </summary>
    Public Class Sample
        Public Property Numbers As Decimal()
        Public Property Input As UserInput
    End Class

    <Fact>
    Public Sub ReflectionReadsSetsAndCopiesArraysAndNestedObjects()
        Dim original As New Sample With {.Numbers = {1D, 2D}, .Input = New UserInput With {.DaysToGraph = 30}}
        ' An array reads as its items joined by "; ".
        Assert.Equal("1; 2", ReflectionHelper.GetValue(original, "Numbers"))
        Dim numbers As Decimal() = {3D, 4D}
        ReflectionHelper.SetValue(original, "Numbers", numbers)
        ' SetValue stores a copy of the array, not the caller's own array.
        Assert.NotSame(numbers, original.Numbers)
        Assert.Equal(numbers, original.Numbers)
        ' DeepCopy copies arrays and nested objects instead of sharing them.
        Dim copy As Sample = ReflectionHelper.DeepCopy(original)
        Assert.NotSame(original.Numbers, copy.Numbers)
        Assert.Equal(numbers, copy.Numbers)
        Assert.NotSame(original.Input, copy.Input)
        Assert.Equal(30, copy.Input.DaysToGraph)
    End Sub

    <Fact>
    Public Sub EachBleachTypeHasItsOwnLimits()
        ' Uses the shared window in edit; the Finally block cancels so the changes don't reach
        ' other tests.
        Dim form As Form1 = StartedForm()
        form.btnEdit.PerformClick()
        Try
            Dim check = Function(bt As BleachTypes, propertyName As String, text As String) As String
                            Dim box As jDecompTextbox = AppUnderTest.Box(bt, propertyName)
                            box.Text = text
                            Return form.ErrorProvider1.GetError(box)
                        End Function
            ' The 210 that breaks the traditional limit is accepted for diluted HSLS, so limits
            ' depend on the type.
            Assert.Equal("", check(BleachTypes.DilutedHSLS, "NaOClConcentration", "210"))
            Assert.Equal("Value must be between 0 and 1750", check(BleachTypes.Traditional, "CuConcentration", "1751"))
            ' The upper limit is inclusive: 1750 passes where 1751 fails.
            Assert.Equal("", check(BleachTypes.Traditional, "CuConcentration", "1750"))
            Assert.Equal("Value must be between 31.35 and 209.58", check(BleachTypes.Traditional, "NaOClConcentration", "210"))
            Assert.Equal("Value must be between 1 and 1.4", check(BleachTypes.DilutedHSLS, "SpecificGravity", "1.5"))
            ' Specific gravity limits differ by type too: 1 to 1.4 for diluted HSLS, 1.056 to
            ' 1.274 for traditional.
            Assert.Equal("Value must be between 1.056 and 1.274", check(BleachTypes.Traditional, "SpecificGravity", "1.3"))
            Assert.Equal("Value must be between 0.4 and 20", check(BleachTypes.Traditional, "NaClO3Concentration", "0.3"))
            Assert.Equal("Value must be between 0 and 60", check(BleachTypes.DilutedHSLS, "InitialTemperature", "61"))
        Finally
            form.btnCancel.PerformClick()
        End Try
    End Sub
End Class
