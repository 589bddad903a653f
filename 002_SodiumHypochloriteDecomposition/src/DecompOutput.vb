''' <summary>
''' Turns one Decomposition state into display values. Each quantity is converted from its fixed
''' internal unit (Kelvin, NaOCl g/L, g/L or mg/L) into the unit currently held in the shared
''' SelectedUnits, then converted to Double and rounded. Temperature is read-only, so the
''' constructor writes its backing field _Temperature directly.
''' </summary>
Public Class DecompOutput
    Public ReadOnly Property Temperature As Double
    Public Property NaOCl As Double
    Public Property NaCl As Double
    Public Property NaClO3 As Double
    Public Property NaClO4 As Double
    Public Property O2Liters As Double

    Public Sub New(decomposition As Decomposition, specificGravity As Decimal)
        With decomposition
            Me._Temperature = CDbl(UnitConverter.ConvertTemperature(.TemperatureInKelvin, TemperatureUnit.Kelvin, SelectedUnits.Temperature))
            Me.NaOCl = CDbl(UnitConverter.ConvertNaOClUnit(.NaOClGPL, specificGravity, NaOClUnit.NaOClGPL, SelectedUnits.NaOCl))
            Me.NaCl = CDbl(UnitConverter.ConvertChemicalUnit(.NaClGPL, specificGravity, ChemicalUnit.GPL, SelectedUnits.OtherElementsUnit))
            Me.NaClO3 = CDbl(UnitConverter.ConvertChemicalUnit(.NaClO3GPL, specificGravity, ChemicalUnit.GPL, SelectedUnits.OtherElementsUnit))
            Me.NaClO4 = CDbl(UnitConverter.ConvertChemicalUnit(.NaClO4mgPL, specificGravity, ChemicalUnit.mgPL, SelectedUnits.NaClO4))
            ' O2Molarity is moles per liter of solution, so this gives liters of gas per liter.
            ' Example: 0.01 mol/L times 22.4 is 0.224 L.
            Me.O2Liters = CDbl(.O2Molarity) * DecompCalculator.DecompConstants.LITERS_PER_MOLE_OF_GAS 'in one mole of any gas, there is 22.4L at standard temperature and pressure.
            ' Rounding comes after every conversion, so the conversions use full precision.
            ' AwayFromZero turns 0.125 into 0.13 rather than the banker's 0.12. Temperature keeps
            ' one decimal, concentrations keep two, and oxygen keeps three.
            Me._Temperature = Math.Round(Me.Temperature, 1, MidpointRounding.AwayFromZero)
            Me.NaOCl = Math.Round(Me.NaOCl, 2, MidpointRounding.AwayFromZero)
            Me.NaCl = Math.Round(Me.NaCl, 2, MidpointRounding.AwayFromZero)
            Me.NaClO3 = Math.Round(Me.NaClO3, 2, MidpointRounding.AwayFromZero)
            Me.NaClO4 = Math.Round(Me.NaClO4, 2, MidpointRounding.AwayFromZero)
            Me.O2Liters = Math.Round(Me.O2Liters, 3, MidpointRounding.AwayFromZero)
        End With
    End Sub
End Class
