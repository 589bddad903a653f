' Estimates the specific gravity of sodium hypochlorite bleach from its strength, and corrects a
' 20°C value for temperature, chlorate and caustic. CalculateSG routes by bleach type. HSLS types
' use one fitted curve per strength unit. Traditional bleach is first normalized through
' UnitConverter to NaOCl g/L or NaOCl wt%, then uses one of two curves. The AdjustTraditionalSG
' overloads are separate entries applied to an SG already computed, and every method is shared and
' keeps no state.
Imports BleachDecompControlLibrary

Public Class SpecificGravityCalculator
    ''' <summary>
    ''' Traditional bleach has its own curves, and DilutedHSLS and ConcHSLS share one set. Any other
    ''' bleach type returns 0 instead of throwing.
    ''' </summary>
    Public Shared Function CalculateSG(ByVal bleachType As BleachTypes, ByVal decNaOCl As Decimal, ByVal unit As NaOClUnit) As Decimal
        Select Case bleachType
            Case BleachTypes.DilutedHSLS, BleachTypes.ConcHSLS
                Return CalculateHSLSSG(decNaOCl, unit)
            Case BleachTypes.Traditional
                Return CalculateTraditionalSG(decNaOCl, unit)
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Polynomial equation obtained from experimental results, based on g/L.
    ''' </summary>
    ''' <param name="decSG">The specific gravity of the sample at 20C.</param>
    ''' <param name="decTemperature">The temperature at which the specific gravity is adjusted to.</param>
    Public Overloads Shared Function AdjustTraditionalSG(ByVal decSG As Decimal, ByVal decTemperature As Decimal, ByVal TempUnit As TemperatureUnit) As Decimal
        Dim tempInCelsius As Decimal
        Dim tempAdjustSG As Decimal
        Dim adjustedSG As Decimal

        ' Convert to Celsius
        tempInCelsius = UnitConverter.ConvertTemperature(decTemperature, TempUnit, TemperatureUnit.Celsius)

        ' The correction is 4.5e-3 for each 10°C away from 20°C. At 30°C it is 0.0045, so an SG of
        ' 1.2000 becomes 1.1955. Below 20°C the term is negative and the SG rises.
        tempAdjustSG = Decimal.Multiply(CDec(4.5) * 10 ^ -3, Decimal.Subtract(tempInCelsius, 20))
        tempAdjustSG = Decimal.Divide(tempAdjustSG, 10)

        adjustedSG = Decimal.Subtract(decSG, tempAdjustSG)

        Return adjustedSG
    End Function
    ''' <returns>A polynomial equation estimating the specific gravity based on NaClO3 g/L and NaOH g/L obtained experimentally.</returns>
    Public Overloads Shared Function AdjustTraditionalSG(ByVal decSG As Decimal, ByVal NaClO3GPL As Decimal, ByVal NaOHGPL As Decimal) As Decimal
        Dim adjSG As Decimal

        ' Each g/L of NaClO3 adds 2 × 1.2e-3 = 0.0024, and each g/L of NaOH adds 0.001. For
        ' example, 5 g/L NaClO3 and 10 g/L NaOH raise 1.2 to 1.222.
        adjSG = Decimal.Add(decSG, Decimal.Multiply(NaClO3GPL * 2, 1.2 * 10 ^ -3))
        adjSG = Decimal.Add(adjSG, Decimal.Multiply(1.0 * 10 ^ -3, NaOHGPL))

        Return adjSG
    End Function
    ''' <summary>
    ''' Applies both impurity terms and then the temperature term. It expects the temperature
    ''' already in Celsius and does no unit conversion.
    ''' </summary>
    Public Overloads Shared Function AdjustTraditionalSG(ByVal decSG As Decimal, ByVal NaClO3GPL As Decimal, ByVal NaOHGPL As Decimal, ByVal tempInCelsius As Decimal) As Decimal
        Dim adjSG As Decimal

        adjSG = Decimal.Add(decSG, Decimal.Multiply(NaClO3GPL * 2, 1.2 * 10 ^ -3))
        adjSG = Decimal.Add(adjSG, Decimal.Multiply(1.0 * 10 ^ -3, NaOHGPL))

        adjSG = Decimal.Subtract(adjSG, Decimal.Divide(Decimal.Multiply(CDec(4.5) * 10 ^ -3, Decimal.Subtract(tempInCelsius, 20)), 10))

        Return adjSG
    End Function
    ''' <summary>
    ''' Traditional curves exist only for NaOCl g/L and NaOCl wt%, so each unit is first normalized
    ''' into one of them. These conversions use only fixed factors and molar-mass ratios, never the
    ''' specific-gravity argument, so the 1 passed has no effect.
    ''' </summary>
    Private Shared Function CalculateTraditionalSG(ByVal NaOCl As Decimal, ByVal Unit As NaOClUnit) As Decimal
        Select Case Unit
            Case NaOClUnit.NaOClGPL, NaOClUnit.Cl2GPL, NaOClUnit.TradePct
                NaOCl = UnitConverter.ConvertNaOClUnit(NaOCl, 1, Unit, NaOClUnit.NaOClGPL)
            Case NaOClUnit.Cl2WtPct, NaOClUnit.NaOClWtPct
                NaOCl = UnitConverter.ConvertNaOClUnit(NaOCl, 1, Unit, NaOClUnit.NaOClWtPct)
            Case Else
                ' Any value outside the five units stops here, so the second Select only sees
                ' handled units.
                Throw New NotImplementedException("NaOCl unit not specified in select case.")
        End Select

        ' Chooses on the original unit, which tells which family the value was normalized into.
        Select Case Unit
            Case NaOClUnit.NaOClWtPct, NaOClUnit.Cl2WtPct
                Return CalculateTradSGForNaOClWtPct(NaOCl)
            Case NaOClUnit.NaOClGPL, NaOClUnit.Cl2GPL, NaOClUnit.TradePct
                Return CalculateTradSGForNaOClGPL(NaOCl)
        End Select

    End Function
    Private Shared Function CalculateSGForNaOClWtPct(ByVal decNaOClConcentration As Decimal) As Decimal
        ' sg = -0.00000291059222106566 * x^3 + 0.0000940877 * x^2 + 0.011056069x + 1.004934544
        Dim sg As Decimal

        Const newCoeff1 As Decimal = -0.00000291059222106566D
        Const newCoeff2 As Decimal = 0.0000940877D
        Const newCoeff3 As Decimal = 1.1056069E-02
        Const newCoeff4 As Decimal = 1.004934544
        ' At x = 10 this gives about -0.0029 + 0.0094 + 0.1106 + 1.0049 ≈ 1.1220.
        sg = newCoeff1 * (decNaOClConcentration ^ 3) + newCoeff2 * (decNaOClConcentration ^ 2) + Decimal.Multiply(newCoeff3, decNaOClConcentration) + newCoeff4

        Return sg
    End Function
    Private Shared Function CalculateSGForNaOClGPL(ByVal decNaOClConcentration As Decimal) As Decimal
        ' sg = -0.0000007230487293 * x^2 + 0.0011315456137846x + 1.00416743726868
        Dim sg As Decimal

        ' At 100 g/L this gives -0.00723 + 0.11315 + 1.00417 ≈ 1.1101.
        sg = -0.0000007230487293 * decNaOClConcentration ^ 2 + Decimal.Multiply(0.0011315456137846D, decNaOClConcentration) + 1.00416743726868

        Return sg
    End Function
    Private Shared Function CalculateSGForCl2GPL(ByVal decNaOClConcentration As Decimal) As Decimal
        ' sg = -0.0000007969657234xL^2 + 0.0011879771943717xL + 1.00416743726867

        Dim sg As Decimal

        sg = -0.0000007969657234 * decNaOClConcentration ^ 2 + Decimal.Multiply(0.0011879771943717D, decNaOClConcentration) + 1.00416743726867

        Return sg
    End Function
    Private Shared Function CalculateSGForCl2TradePct(ByVal decNaOClConcentration As Decimal) As Decimal
        ' sg = -0.796965723434482 * (x/100)^2 + 1.18797719437208(x/100) + 1.00416743726863
        Dim sg As Decimal
        Dim xNew As Decimal

        ' Dividing by 100 makes this curve equal to the Cl2 g/L curve at ten times the input,
        ' matching UnitConverter's ×10 step from trade % to Cl2 g/L. An input of 10 gives ≈
        ' 1.1150, the same as 100 g/L Cl2.
        xNew = Decimal.Divide(decNaOClConcentration, 100)

        sg = -0.796965723434482 * xNew ^ 2 + Decimal.Multiply(1.18797719437208D, xNew) + 1.00416743726863


        Return sg
    End Function
    Private Shared Function CalculateSGForCl2WtPct(ByVal decNaOClConcentration As Decimal) As Decimal
        Dim sg As Decimal
        Dim NaOClWtPct As Decimal

        'convert to NaOCl 
        NaOClWtPct = UnitConverter.ConvertNaOClUnit(decNaOClConcentration, 1, NaOClUnit.Cl2WtPct, NaOClUnit.NaOClWtPct)
        ' The conversion above uses only the molar-mass ratio, so its SG of 1 has no effect. The
        ' HSLS wt% cubic is then evaluated at the NaOCl strength.
        sg = CalculateSGForNaOClWtPct(NaOClWtPct)

        Return sg
    End Function
    ''' <summary>
    ''' Polynomial equation obtained from experimental result.
    ''' </summary>
    ''' <param name="decNaOClConcentration">The sodium hypochlorite percent.</param>
    ''' <returns>The specific gravity of the sample.</returns>
    Private Shared Function CalculateTradSGForNaOClWtPct(ByVal decNaOClConcentration As Decimal) As Decimal
        ' SG = 0.911903756 * (x / 100) * x / 100 + 1.355565126 * x / 100 + 1.001811616
        Dim sg As Decimal

        ' Quadratic in the fraction x/100. An input of 10% gives 0.0091 + 0.1356 + 1.0018 ≈
        ' 1.1465.
        sg = 0.911903756D * ((decNaOClConcentration / 100) * decNaOClConcentration / 100) + 1.355565126D * decNaOClConcentration / 100 + 1.001811616D
        Return sg
    End Function
    Private Shared Function CalculateTradSGForNaOClGPL(ByVal decNaOClConcentration As Decimal) As Decimal
        ' -0.00000059 * x^2 + 0.00132148 * x + 1.0027
        Dim sg As Decimal

        ' At 100 g/L this gives -0.0059 + 0.1321 + 1.0027 ≈ 1.1289.
        sg = -0.00000059D * (decNaOClConcentration * decNaOClConcentration) + 0.00132148D * decNaOClConcentration + 1.0027D

        Return sg
    End Function
    Private Shared Function CalculateHSLSSG(ByVal NaOCl As Decimal, ByVal Unit As NaOClUnit) As Decimal
        ' Each of the five units has its own HSLS curve, so no normalization is needed. A value
        ' outside the enum matches no case, and the function returns Decimal's default of 0.
        Select Case Unit
            Case NaOClUnit.NaOClWtPct
                Return CalculateSGForNaOClWtPct(NaOCl)
            Case NaOClUnit.NaOClGPL
                Return CalculateSGForNaOClGPL(NaOCl)
            Case NaOClUnit.Cl2WtPct
                Return CalculateSGForCl2WtPct(NaOCl)
            Case NaOClUnit.Cl2GPL
                Return CalculateSGForCl2GPL(NaOCl)
            Case NaOClUnit.TradePct
                Return CalculateSGForCl2TradePct(NaOCl)
        End Select
    End Function
End Class
