' Converts chemical concentrations, sodium hypochlorite strengths and temperatures between units,
' and wraps decomposition results for output. Each public converter subtracts the integer values
' of the two enum members, and the sign picks a high-to-low or low-to-high walker. The walker
' moves the unit one enum value at a time and applies the factor for the unit being left, so the
' enum order defines the conversion chain. Specific gravity enters only at the ppm↔mg/L and Cl2
' wt%↔trade % steps, and the class keeps no state besides one constant.
Imports BleachDecompControlLibrary

''' <summary>
''' The debugger steps over these methods instead of into them.
''' </summary>
<DebuggerStepThrough()>
Public Class UnitConverter

#Region " Constants "
    Private Const CELSIUS_TO_KELVIN As Decimal = 273.15D
#End Region

#Region " Functions "
    Private Shared Function ConvertHToL(ByVal value As Decimal, ByVal specificGravity As Decimal, ByVal fromUnit As ChemicalUnit, ByVal targetUnit As ChemicalUnit) As Decimal
        ' The chain from WtPct down to GPL is ×1e7 to ppb, ÷1000 to ppm, ×SG to mg/L and ÷1000 to
        ' g/L. For example, 1 wt% at SG 1.2 becomes 1e7 ppb, 1e4 ppm, 12000 mg/L and then 12 g/L.
        While fromUnit > targetUnit
            Select Case fromUnit
                Case ChemicalUnit.WtPct : value *= 10000000
                Case ChemicalUnit.ppb : value /= 1000
                Case ChemicalUnit.ppm : value *= specificGravity
                Case ChemicalUnit.mgPL : value /= 1000
            End Select
            fromUnit -= 1
        End While
        Return value
    End Function

    Private Shared Function ConvertLToH(ByVal value As Decimal, ByVal specificGravity As Decimal, ByVal fromUnit As ChemicalUnit, ByVal targetUnit As ChemicalUnit) As Decimal
        ' Each step is the exact inverse of the matching ConvertHToL step, so a round trip with
        ' the same SG returns the input. A zero SG throws DivideByZeroException only when the walk
        ' leaves mg/L.
        While fromUnit < targetUnit
            Select Case fromUnit
                Case ChemicalUnit.GPL : value *= 1000
                Case ChemicalUnit.mgPL : value /= specificGravity
                Case ChemicalUnit.ppm : value *= 1000
                Case ChemicalUnit.ppb : value /= 10000000
            End Select
            fromUnit += 1
        End While
        Return value
    End Function

    ''' <summary>
    ''' Calculates the conversion of units of a chemical.
    ''' </summary>
    ''' <param name="value">The value to be converted.</param>
    ''' <param name="decspecificGravity">Specific gravity of the given value.</param>
    ''' <param name="fromUnit">The unit of the given value.</param>
    ''' <param name="targetUnit">The unit to which the given value is converted.</param>
    ''' <returns>The new value converted to the target unit.</returns>
    Public Shared Function ConvertChemicalUnit(ByVal value As Decimal, ByVal decspecificGravity As Decimal, ByVal fromUnit As ChemicalUnit, ByVal targetUnit As ChemicalUnit) As Decimal
        ' Subtracting the enum members gives their integer distance. Equal units return the value
        ' unchanged, and SG is not used.
        Select Case fromUnit - targetUnit
            Case Is > 0 : Return ConvertHToL(value, decspecificGravity, fromUnit, targetUnit)
            Case Is < 0 : Return ConvertLToH(value, decspecificGravity, fromUnit, targetUnit)
            Case 0 : Return value
        End Select
    End Function

    Private Shared Function ConvertNaOClHToL(ByVal decNaOCl As Decimal, ByVal decspecificGravity As Decimal, ByVal fromUnit As NaOClUnit, ByVal targetUnit As NaOClUnit) As Decimal
        Dim convertNaOCl As Decimal
        convertNaOCl = decNaOCl
        ' The chain from NaOCl wt% down is the molar-mass ratio to Cl2 wt%, ×SG to trade %, ×10 to
        ' Cl2 g/L, then the inverse ratio to NaOCl g/L. The two ratios cancel, so 10 NaOCl wt% at
        ' SG 1.2 gives 120 g/L NaOCl.
        While fromUnit > targetUnit
            Select Case fromUnit
                Case NaOClUnit.NaOClWtPct : convertNaOCl = (convertNaOCl * Chemistry.MolarMass(ChemicalElement.ChlorineGas)) / Chemistry.MolarMass(ChemicalElement.NaOCl)
                Case NaOClUnit.Cl2WtPct : convertNaOCl *= decspecificGravity
                Case NaOClUnit.TradePct : convertNaOCl *= 10
                Case NaOClUnit.Cl2GPL : convertNaOCl = (convertNaOCl * Chemistry.MolarMass(ChemicalElement.NaOCl)) / Chemistry.MolarMass(ChemicalElement.ChlorineGas)
            End Select
            fromUnit -= 1
        End While
        Return convertNaOCl
    End Function

    Private Shared Function ConvertNaOClLToH(ByVal decNaOCl As Decimal, ByVal specificGravity As Decimal, ByVal fromUnit As NaOClUnit, ByVal targetUnit As NaOClUnit) As Decimal
        Dim convertNaOCl As Decimal
        convertNaOCl = decNaOCl
        ' Mirrors the high-to-low walk. Going above trade % divides by SG, so a zero SG throws
        ' there, while going from NaOCl g/L up to trade % needs no SG.
        While fromUnit < targetUnit
            Select Case fromUnit
                Case NaOClUnit.NaOClGPL : convertNaOCl = (convertNaOCl * Chemistry.MolarMass(ChemicalElement.ChlorineGas)) / Chemistry.MolarMass(ChemicalElement.NaOCl)
                Case NaOClUnit.Cl2GPL : convertNaOCl /= 10
                Case NaOClUnit.TradePct : convertNaOCl /= specificGravity
                Case NaOClUnit.Cl2WtPct : convertNaOCl = (convertNaOCl * Chemistry.MolarMass(ChemicalElement.NaOCl)) / Chemistry.MolarMass(ChemicalElement.ChlorineGas)
            End Select
            fromUnit += 1
        End While
        Return convertNaOCl
    End Function

    Public Shared Function ConvertNaOClUnit(ByVal value As Decimal, ByVal specificGravity As Decimal, ByVal fromUnit As NaOClUnit, ByVal targetUnit As NaOClUnit) As Decimal

        ' Uses the same sign-based dispatch as ConvertChemicalUnit, assigning the result and
        ' returning it after the Select.
        Select Case fromUnit - targetUnit
            Case Is > 0 : value = ConvertNaOClHToL(value, specificGravity, fromUnit, targetUnit)
            Case Is < 0 : value = ConvertNaOClLToH(value, specificGravity, fromUnit, targetUnit)
            Case 0 : value = value
        End Select

        Return value
    End Function

    Public Shared Function ConvertTemperature(ByVal temperature As Decimal, ByVal fromTemperatureUnit As TemperatureUnit, ByVal toTemperatureUnit As TemperatureUnit) As Decimal
        ' The enum order is Kelvin, Celsius, Fahrenheit, so converting between Kelvin and
        ' Fahrenheit always passes through Celsius. For example, 212°F converted to Kelvin becomes
        ' 100°C and then 373.15 K.
        Select Case fromTemperatureUnit - toTemperatureUnit
            Case Is < 0 : Return ConvertTemperatureLtoH(temperature, fromTemperatureUnit, toTemperatureUnit)
            Case Is > 0 : Return ConvertTemperatureHtoL(temperature, fromTemperatureUnit, toTemperatureUnit)
            Case 0 : Return temperature
        End Select
    End Function
    Private Shared Function ConvertTemperatureHtoL(ByVal temperature As Decimal, ByVal fromUnit As TemperatureUnit, ByVal targetUnit As TemperatureUnit) As Decimal
        While fromUnit > targetUnit
            Select Case fromUnit
                Case TemperatureUnit.Fahrenheit : temperature = ConvertFahrenheitToCelsius(temperature)
                Case TemperatureUnit.Celsius : temperature += CELSIUS_TO_KELVIN
            End Select
            fromUnit -= 1
        End While
        Return temperature
    End Function
    Private Shared Function ConvertTemperatureLtoH(ByVal temperature As Decimal, ByVal fromUnit As TemperatureUnit, ByVal targetUnit As TemperatureUnit) As Decimal
        While fromUnit < targetUnit
            Select Case fromUnit
                Case TemperatureUnit.Kelvin : temperature -= CELSIUS_TO_KELVIN
                Case TemperatureUnit.Celsius : temperature = ConvertCelsiusToFahrenheit(temperature)
            End Select
            fromUnit += 1
        End While
        Return temperature
    End Function
    Private Shared Function ConvertFahrenheitToCelsius(ByVal temperature As Decimal) As Decimal
        Return ((temperature - 32) * 5) / 9
    End Function
    Private Shared Function ConvertCelsiusToFahrenheit(ByVal temperature As Decimal) As Decimal
        Return ((9D / 5D) * temperature) + 32
    End Function

    ''' <summary>
    ''' Builds a new dictionary with the same keys, wrapping each Decomposition in a DecompOutput
    ''' with the single SG passed in. The input dictionary itself is only read.
    ''' </summary>
    Public Shared Function ConvertToSelectedUnits(ByVal DecompCalculations As Dictionary(Of Integer, Decomposition), ByVal SG As Decimal) As Dictionary(Of Integer, DecompOutput)
        Dim decompOutput As New Dictionary(Of Integer, DecompOutput)
        For Each decomp As KeyValuePair(Of Integer, Decomposition) In DecompCalculations
            decompOutput.Add(decomp.Key, New DecompOutput(decomp.Value, SG))
        Next

        Return decompOutput
    End Function
#End Region

End Class
