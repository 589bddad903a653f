' Projects sodium hypochlorite decomposition day by day in molar concentrations.
' GetCalculationsForEachDay builds day 0 from DayZeroCalculations and computes an ionic strength
' once, then keeps it fixed. Each day raises the temperature and derives a second-order rate
' constant from an Eyring-form k∞ scaled by ionic strength and metal catalysts. It then decays
' NaOCl from the previous day's value. NaCl, NaClO3 and O2 grow in proportion to that loss, NaClO4
' from a separate per-day rate, and every result becomes the next day's base.
Imports System.Runtime.CompilerServices
Imports BleachDecompControlLibrary

Public Class DecompCalculator
    Structure DecompConstants
        Public Const SOME_CONSTANT As Decimal = 0.14103D
        Public Const LITERS_PER_MOLE_OF_GAS As Decimal = 22.4D
        Public Const IDEAL_GAS_CONSTANT_R As Decimal = 8.3145D
        Public Const BOLTZMANN_CONST As Decimal = 0.0000000000000000000000138065D
        Public Const PLANKS_CONST As Decimal = 0D
        Public Const BOLTZ_OVER_PLANKS As Decimal = 20836617900D
        Public Const ENTHALPY_FOR_NaOCl As Decimal = 102200 'joules/mole
        Public Const ENTROPY_FOR_NaOCl As Decimal = -55.2D 'J/(K*mol)
        Public Const ENTHALPY_FOR_NaClO4 As Decimal = 101000
        Public Const ENTROPY_FOR_NaClO4 As Decimal = -106
        Public Const OBSERVED_NaOCl_DECOMP_RATE As Decimal = 0.146D
        Public Const OBSERVED_SLOPE_OF_ClO4_FORMATION_CONSTANT As Decimal = 0.0788D
        Public Const SECONDS_IN_A_DAY As Decimal = 86400
    End Structure

    ''' <summary>
    ''' Returns days 0 through DaysToGraph. When DaysToGraph is below 1, only day 0 is returned. Day
    ''' 0 must be added first because the loop starts from calculationsByDay(0).
    ''' </summary>
    Public Shared Function GetCalculationsForEachDay(ByVal UserInput As UserInput) As Dictionary(Of Integer, Decomposition)
        Dim calculationsByDay As New Dictionary(Of Integer, Decomposition)

        Dim dayZero = New DayZeroCalculations(UserInput)
        AddDayZeroDecomp(dayZero, calculationsByDay)

        Dim initialDecomp As Decomposition = calculationsByDay(0)

        ' Evaluated once from day-0 values and reused for every day's NaOCl and NaClO4 rates.
        Dim ionicStrength As Decimal = CalculateIonicStrengthOfNaOCl(initialDecomp.NaOClMolarity,
                                                                     initialDecomp.NaClO3Molarity,
                                                                     initialDecomp.NaClMolarity,
                                                                     dayZero.pH)

        For i = 1 To UserInput.DaysToGraph
            Dim dailyDecomp As New Decomposition(Chemistry.MolarMass)

            With dailyDecomp
                ' Adds the daily change to the previous day's Kelvin value, so day n equals the
                ' initial temperature plus n changes.
                .TemperatureInKelvin = initialDecomp.TemperatureInKelvin + dayZero.DailyChangeInTemperature
                Dim kInfinity As Decimal = CalculatekInfinity(.TemperatureInKelvin,
                                                              DecompConstants.ENTHALPY_FOR_NaOCl,
                                                              DecompConstants.ENTROPY_FOR_NaOCl)
                Dim k2 As Decimal = CalculateSecondOrderRateConstant(kInfinity,
                                                                     DecompConstants.OBSERVED_NaOCl_DECOMP_RATE,
                                                                     ionicStrength)

                k2 = Adjustk2IfCatalyzed(k2, dayZero.Ni, dayZero.Mn, dayZero.Cu)
                .NaOClMolarity = CalculateFACforGivenDay(initialDecomp.NaOClMolarity,
                                                         k2)
                Dim DecompositionNaOCl = (initialDecomp.NaOClMolarity - .NaOClMolarity)
                ' Each mole of NaOCl lost adds 2/3 mole of NaCl, 1/3.24 of NaClO3 and 1/27 of O2.
                ' A 0.03 M loss adds 0.02, 0.00926 and 0.00111 M.
                .NaClMolarity = initialDecomp.NaClMolarity + ((DecompositionNaOCl * 2) / 3)
                .NaClO3Molarity = initialDecomp.NaClO3Molarity + (DecompositionNaOCl / 3.24D)
                ' Uses the previous day's NaClO3, not the value just updated.
                .NaClO4Molarity = initialDecomp.NaClO4Molarity + CalculateNaClO4Gained(ionicStrength,
                                                                                       .TemperatureInKelvin,
                                                                                       initialDecomp.NaClO3Molarity)
                .O2Molarity = initialDecomp.O2Molarity + (DecompositionNaOCl / 27D)

            End With
            calculationsByDay.Add(i, dailyDecomp)
            ' Chaining means each day decays from the day before rather than from day 0.
            initialDecomp = dailyDecomp
        Next

        Return calculationsByDay
    End Function

    ''' <summary>
    ''' Cl2 g/L becomes NaOCl g/L, with SG passed as zero, and NaClO4 mg/L is divided by 1000. Each
    ''' g/L is then divided by its molar mass. O2 is not set here.
    ''' </summary>
    Private Shared Sub AddDayZeroDecomp(ByVal dayZero As DayZeroCalculations, ByVal calculationsByDay As IDictionary(Of Integer, Decomposition))
        Dim day0 As New Decomposition(Chemistry.MolarMass)

        With day0
            .NaOClMolarity = UnitConverter.ConvertNaOClUnit(dayZero.Cl2GPL, Decimal.Zero, NaOClUnit.Cl2GPL, NaOClUnit.NaOClGPL) / Chemistry.MolarMass(ChemicalElement.NaOCl)
            .NaClMolarity = dayZero.NaClGPL / Chemistry.MolarMass(ChemicalElement.NaCl)
            .NaClO3Molarity = dayZero.NaClO3GPL / Chemistry.MolarMass(ChemicalElement.NaClO3)
            .NaClO4Molarity = (dayZero.NaClO4mgPL / 1000) / Chemistry.MolarMass(ChemicalElement.NaClO4)
            .TemperatureInKelvin = dayZero.InitialTemperatureInKelvin
        End With
        calculationsByDay.Add(0, day0)
    End Sub

    ''' <summary>
    ''' Nickel at 0.1 or above uses a quadratic, multiplied by an Mn term when Mn exceeds 0.5.
    ''' Copper at 0.8 or above counts only when Ni is below 0.1. Ni 0.2 gives 1.42158, and with Mn 1
    ''' that becomes 1.42158*1.4445 = 2.0535. Cu 1 gives 1.4. Otherwise the factor stays 1.
    ''' </summary>
    Private Shared Function Adjustk2IfCatalyzed(ByVal k2 As Decimal,
                                                ByVal decNi As Decimal,
                                                ByVal decMn As Decimal,
                                                ByVal decCu As Decimal) As Decimal
        Dim catalystFactor As Decimal = 1
        If decNi >= 0.1D Then
            catalystFactor = (13.641D * decNi * decNi) - (0.6458D * decNi) + 1.0051D

            If decMn > 0.5D Then
                catalystFactor = catalystFactor * (0.8889D * decMn + 0.5556D)
            End If

        Else
            If decCu >= 0.8D Then
                catalystFactor = (1.3333D * decCu) + 0.0667D
            End If
        End If

        Return k2 * catalystFactor
    End Function

    ''' <summary>
    ''' Solves k2 = 2 kOx + 3 kCl for kOx.
    ''' </summary>
    Private Shared Function CalculatekOxUsingk2AndkCl(ByVal k2 As Decimal, ByVal deckCl As Decimal) As Decimal
        Return (k2 - (3D * deckCl)) / 2D
    End Function

    Private Shared Function CalculateNaClO3GPL(ByVal decNaClO3GPL As Decimal,
                                               ByVal decNaClO3MolarMass As Decimal,
                                               ByVal deckCl As Decimal,
                                               ByVal FAC As Decimal,
                                               ByVal k2 As Decimal) As Decimal
        ' Converts g/L to moles, adds kCl*FAC²/(1+k2*FAC) and converts back to g/L.
        Return ((decNaClO3GPL / decNaClO3MolarMass) _
                + ((deckCl * FAC * FAC) / (1 + (k2 * FAC)))) _
                * decNaClO3MolarMass
    End Function

    ''' <summary>
    ''' Adds hydroxide as 10^-(14 - pH) to the three molarities. pH 13 contributes 0.1 M.
    ''' </summary>
    Private Shared Function CalculateIonicStrengthOfNaOCl(ByVal FAC As Decimal,
                                                          ByVal decNaClO3Molarity As Decimal,
                                                          ByVal decNaClMolarity As Decimal,
                                                          ByVal decNaOClpH As Decimal) As Decimal
        Return FAC + decNaClO3Molarity + decNaClMolarity _
            + (1D / (10D ^ (14D - decNaOClpH)))
    End Function

    ''' <summary>
    ''' Integrated second-order law over one day: C0/(1 + k2*C0). With C0 = 2 and k2 = 0.01, the
    ''' result is 2/1.02 = 1.9608.
    ''' </summary>
    Private Shared Function CalculateFACforGivenDay(ByVal decPreviousFAC As Decimal, ByVal k2 As Decimal) As Decimal
        Return decPreviousFAC / (1 + (k2 * decPreviousFAC))
    End Function

    Private Shared Function CalculateOxygenGainPerOClLoss(ByVal FAC As Decimal, ByVal k2 As Decimal, ByVal kOx As Decimal) As Decimal
        ' Converts the kOx decay term to litres at 22.4 L per mole.
        Return ((kOx * FAC * FAC) / (1 + (k2 * FAC))) * DecompConstants.LITERS_PER_MOLE_OF_GAS
    End Function

    ''' <summary>
    ''' kOx here is k2/27 and kCl below is k2/3.24, the same divisors the daily loop applies for O2
    ''' and NaClO3.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Shared Function CalculatekOxRate(ByVal k2 As Decimal) As Decimal
        Return k2 / 27D
    End Function

    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Shared Function CalculatekClRate(ByVal k2 As Decimal) As Decimal
        Return k2 / 3.24D
    End Function

    ''' <summary>
    ''' Per-day perchlorate rate: the NaClO4 k∞ times 10^(0.0788*I), written as a base-10 exponent
    ''' around log10(k∞).
    ''' </summary>
    Private Shared Function CalculatekClO4Rate(ByVal decTemperature As Decimal,
                                               ByVal decIonicConcentration As Decimal) As Decimal
        Return (10D ^ ((DecompConstants.OBSERVED_SLOPE_OF_ClO4_FORMATION_CONSTANT * decIonicConcentration) _
                        + Math.Log10(CalculatekInfinity(decTemperature,
                                                        DecompConstants.ENTHALPY_FOR_NaClO4,
                                                        DecompConstants.ENTROPY_FOR_NaClO4)))) _
            * DecompConstants.SECONDS_IN_A_DAY
    End Function

    Private Shared Function CalculateObservedRateOfClO4Formation(ByVal kClO4 As Decimal,
                                                                 ByVal FAC As Decimal,
                                                                 ByVal NaClO3Molarity As Decimal) As Decimal
        Return (kClO4 * FAC) * NaClO3Molarity
    End Function

    ''' <summary>
    ''' Computes k∞ = (kB/h)*T*exp(-ΔH/RT)*exp(ΔS/R), with T in Kelvin. Math.Exp works in Double.
    ''' </summary>
    Private Shared Function CalculatekInfinity(ByVal decTemperature As Decimal,
                                               ByVal decEnthalpy As Decimal,
                                               ByVal decEntropy As Decimal) As Decimal
        Return DecompConstants.BOLTZ_OVER_PLANKS * decTemperature * Math.Exp(-decEnthalpy / (DecompConstants.IDEAL_GAS_CONSTANT_R *
                decTemperature)) * Math.Exp(decEntropy / DecompConstants.IDEAL_GAS_CONSTANT_R)
    End Function

    Private Shared Function CalculateSecondOrderRateConstant(ByVal deckInfinity As Decimal,
                                                             ByVal decSlope As Decimal,
                                                             ByVal decIonicConcentration As Decimal) As Decimal
        ' Equals k∞*10^(slope*I) scaled from per second to per day. At I = 1 the ionic factor is
        ' about 1.40.
        Return CDec(10D ^ ((decSlope * decIonicConcentration) + Math.Log10(deckInfinity))) * DecompConstants.SECONDS_IN_A_DAY
    End Function

    ''' <summary>
    ''' Computes the same per-day rate as CalculatekClO4Rate, times the previous NaClO3 molarity,
    ''' giving mol/L gained.
    ''' </summary>
    Private Shared Function CalculateNaClO4Gained(ByVal ionicStrength As Decimal,
                                                  ByVal temperatureKelvin As Decimal,
                                                  ByVal previousNaClO3Molarity As Decimal) As Decimal
        Dim kInfinity As Decimal = CalculatekInfinity(temperatureKelvin,
                                                      DecompConstants.ENTHALPY_FOR_NaClO4,
                                                      DecompConstants.ENTROPY_FOR_NaClO4)
        Dim kClO4 As Decimal = (10 ^ (DecompConstants.OBSERVED_SLOPE_OF_ClO4_FORMATION_CONSTANT * ionicStrength + Math.Log10(kInfinity)))
        Return kClO4 * DecompConstants.SECONDS_IN_A_DAY * previousNaClO3Molarity
    End Function

End Class
