' Converts one user input into the day-zero starting state, with every value in a fixed unit.
' Temperatures become Kelvin and the hypochlorite concentration becomes Cl2 g/L. NaOH, NaCl and
' NaClO3 become g/L, while NaClO4 and the four metals become mg/L, all using the input's specific
' gravity. The constructor does all the work in order: temperatures first, because the daily
' change reads the Kelvin properties, and the converted g/L values last, because they feed the
' NaCl molarity and the pH.
Imports BleachDecompControlLibrary

Public Class DayZeroCalculations

    Public Property Cl2GPL As Decimal
    Public Property NaOHGPL As Decimal
    Public Property NaClGPL As Decimal
    Public Property NaClO3GPL As Decimal
    Public Property NaClO4mgPL As Decimal
    Public Property NaClMolarity As Decimal
    Public Property InitialTemperatureInKelvin As Decimal
    Public Property FinalTemperatureInKelvin As Decimal
    Public Property DailyChangeInTemperature As Decimal
    Public Property Fe As Decimal
    Public Property Cu As Decimal
    Public Property Ni As Decimal
    Public Property Mn As Decimal
    Public Property pH As Decimal

    ''' <summary>
    ''' Takes 14 minus pOH, treating the NaOH molarity as the hydroxide concentration, so it expects
    ''' a positive molarity. Example: 4 g/L NaOH at about 40 g/mol is 0.1 mol/L, and 14 + log10(0.1)
    ''' gives 13.
    ''' </summary>
    Private Function CalculatepH(molesOfSubstance As Decimal) As Decimal
        Dim pH As Decimal = 14 + Math.Log10(molesOfSubstance)
        Return pH
    End Function

    Private Function CalculateDailyChangeInTemperature(DaysToGraph As Integer) As Decimal
        ' With no days to graph there is no daily change. Example: 293.15 K to 303.15 K over 20
        ' days gives 0.5 K per day.
        If DaysToGraph = 0 Then Return 0
        Return (FinalTemperatureInKelvin - InitialTemperatureInKelvin) / DaysToGraph
    End Function

    Public Sub New(UserInput As UserInput)
        With UserInput
            Me.InitialTemperatureInKelvin = UnitConverter.ConvertTemperature(.InitialTemperature, .TemperatureUnit, TemperatureUnit.Kelvin)
            Me.FinalTemperatureInKelvin = UnitConverter.ConvertTemperature(.FinalTemperature, .TemperatureUnit, TemperatureUnit.Kelvin)

            ' This must follow the two Kelvin assignments above, because
            ' CalculateDailyChangeInTemperature reads those properties rather than the raw input.
            Me.DailyChangeInTemperature = CalculateDailyChangeInTemperature(.DaysToGraph)
            Me.Cl2GPL = UnitConverter.ConvertNaOClUnit(.NaOClConcentration, .SpecificGravity, .NaOClUnit, NaOClUnit.Cl2GPL)
            Me.NaOHGPL = UnitConverter.ConvertChemicalUnit(.NaOHConcentration, .SpecificGravity, .ChemicalUnit, ChemicalUnit.GPL)
            Me.NaClGPL = UnitConverter.ConvertChemicalUnit(.NaClConcentration, .SpecificGravity, .ChemicalUnit, ChemicalUnit.GPL)
            Me.NaClO3GPL = UnitConverter.ConvertChemicalUnit(.NaClO3Concentration, .SpecificGravity, .ChemicalUnit, ChemicalUnit.GPL)
            ' NaClO4 uses its own input unit, and the metals use the metal unit. The other
            ' chemicals all share the input's ChemicalUnit.
            Me.NaClO4mgPL = UnitConverter.ConvertChemicalUnit(.NaClO4Concentration, .SpecificGravity, .NaClO4Unit, ChemicalUnit.mgPL)
            Me.Fe = UnitConverter.ConvertChemicalUnit(.FeConcentration, .SpecificGravity, .MetalUnit, ChemicalUnit.mgPL)
            Me.Cu = UnitConverter.ConvertChemicalUnit(.CuConcentration, .SpecificGravity, .MetalUnit, ChemicalUnit.mgPL)
            Me.Ni = UnitConverter.ConvertChemicalUnit(.NiConcentration, .SpecificGravity, .MetalUnit, ChemicalUnit.mgPL)
            Me.Mn = UnitConverter.ConvertChemicalUnit(.MnConcentration, .SpecificGravity, .MetalUnit, ChemicalUnit.mgPL)
            ' Dividing g/L by g/mol gives mol/L.
            Me.NaClMolarity = Me.NaClGPL / Chemistry.MolarMass(ChemicalElement.NaCl)
            ' The NaOH molarity is computed from the g/L value converted above, so the pH reflects
            ' the user's unit choice only through that conversion.
            Me.pH = CalculatepH(Me.NaOHGPL / Chemistry.MolarMass(ChemicalElement.NaOH))
        End With
    End Sub
End Class
