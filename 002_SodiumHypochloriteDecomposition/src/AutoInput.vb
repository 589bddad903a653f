' Fills in derived values on two panels of Form1, always working in g/L internally.
' UpdateTraditionalOtherElementsValues takes the entered NaOCl strength and estimates NaClO3, NaOH
' and NaCl from empirical fits. It then computes specific gravity and writes the results in the
' selected other-elements unit. UpdateDilutedHSLSValues reads the concentrated and diluted HSLS
' inputs and passes each non-metal chemical, with both NaOCl g/L strengths, to
' Chemistry.CalculateDilutedGPL.
Imports BleachDecompControlLibrary

Public Class AutoInput

    ''' <summary>
    ''' Linear g/L fits against NaOCl g/L. At 150 g/L: NaOH = 5.04 + 0.9412 = 5.9812, NaClO3 = 0.765
    ''' - 0.0692 = 0.6958 and NaCl = 120.09 - 0.3639 = 119.7261. An element outside the three cases
    ''' returns the Decimal default of zero.
    ''' </summary>
    Private Shared Function CalculateTraditionalExcessValueFromGPL(ByVal decNaOCl As Decimal, ByVal aExcessElement As BleachDecompControlLibrary.ChemicalElement) As Decimal
        Select Case aExcessElement
            Case ChemicalElement.NaClO3
                Return (0.0051D * decNaOCl) - 0.0692D
            Case ChemicalElement.NaOH
                Return (0.0336D * decNaOCl) + 0.9412D
            Case ChemicalElement.NaCl
                Return (0.8006D * decNaOCl) - 0.3639D
        End Select
    End Function

    ''' <summary>
    ''' Quadratic fits on the weight fraction, so the percent is divided by 100 first. At 12.5 wt %,
    ''' x = 0.125 and NaOH = 58.028*0.015625 + 32.717*0.125 + 0.9649 = 5.9612. The ^ operator works
    ''' in Double, so each sum is converted back to Decimal on return.
    ''' </summary>
    Private Shared Function CalculateTraditionalExcessValueFromWtPct(ByVal decNaOCl As Decimal, ByVal element As BleachDecompControlLibrary.ChemicalElement) As Decimal
        decNaOCl = decNaOCl / 100D
        Dim squareFactor As Decimal
        Select Case element
            Case ChemicalElement.NaClO3
                squareFactor = 8.7893D
                Dim linearFactor = 4.9555D
                Dim constantTerm = 0.0656D
                ' Only the NaClO3 fit subtracts its constant term.
                Return (squareFactor * decNaOCl ^ 2) + (linearFactor * decNaOCl) - constantTerm
            Case ChemicalElement.NaOH
                squareFactor = 58.028D
                Dim linearFactor = 32.717D
                Dim constantTerm = 0.9649D
                Return (squareFactor * decNaOCl ^ 2) + (linearFactor * decNaOCl) + constantTerm
            Case ChemicalElement.NaCl
                squareFactor = 1426.5987D
                Dim linearFactor = 770.2926D
                Dim constantTerm = 0.5435D
                Return (squareFactor * decNaOCl ^ 2) + (linearFactor * decNaOCl) + constantTerm
        End Select
    End Function

    ''' <summary>
    ''' Intermediate values stay in g/L and are converted only when written, using the freshly
    ''' computed SG.
    ''' </summary>
    Public Shared Sub UpdateTraditionalOtherElementsValues()
        Dim decNaClO3 As Decimal
        Dim decNaOH As Decimal
        Dim decNaCl As Decimal

        Dim panel As jBleachTypePanel = Form1.pnlTrad
        Dim ui As New UserInput
        ui.SetPropertyValues(panel.BleachType)
        Dim decNaOCl As Decimal
        Dim workingNaOClUnit As NaOClUnit = ui.NaOClUnit
        ' The SG adjustment at the end receives this Celsius value.
        Dim decTemp As Decimal = UnitConverter.ConvertTemperature(ui.InitialTemperature, ui.TemperatureUnit, TemperatureUnit.Celsius)
        ' Both weight percents use the wt % fits. Every other unit is converted to NaOCl
        ' g/L and uses the g/L fits. The value is rounded to 2 places before fitting.
        Select Case workingNaOClUnit
            Case NaOClUnit.Cl2WtPct, NaOClUnit.NaOClWtPct
                decNaOCl = Math.Round(UnitConverter.ConvertNaOClUnit(ui.NaOClConcentration, Decimal.Zero, ui.NaOClUnit, NaOClUnit.NaOClWtPct), 2)
                ' workingNaOClUnit is overwritten so the fit choice and CalculateSG both know
                ' which unit decNaOCl now holds.
                workingNaOClUnit = NaOClUnit.NaOClWtPct
            Case Else
                decNaOCl = Math.Round(UnitConverter.ConvertNaOClUnit(ui.NaOClConcentration, Decimal.Zero, workingNaOClUnit, NaOClUnit.NaOClGPL), 2)
                workingNaOClUnit = NaOClUnit.NaOClGPL
        End Select

        Dim decimalValue As Decimal
        Form1.RemoveAutoInputHandlers(BleachTypes.Traditional)
        ' Only chemicals that have a textbox on the panel get a value. A missing NaClO3, NaOH or
        ' NaCl box leaves its variable at zero, and that zero flows into the SG and the outputs.
        For Each textBox In panel.BleachControls.OfType(Of jChemicalTextbox)()
            Select Case textBox.Chemical
                Case ChemicalElement.NaClO3, ChemicalElement.NaOH, ChemicalElement.NaCl
                    If workingNaOClUnit = NaOClUnit.NaOClGPL Then
                        decimalValue = CalculateTraditionalExcessValueFromGPL(decNaOCl, textBox.Chemical)
                    Else
                        decimalValue = CalculateTraditionalExcessValueFromWtPct(decNaOCl, textBox.Chemical)
                    End If

                    If textBox.Chemical = ChemicalElement.NaClO3 Then
                        decNaClO3 = decimalValue
                    End If
                    If textBox.Chemical = ChemicalElement.NaOH Then
                        decNaOH = decimalValue
                    End If
                    If textBox.Chemical = ChemicalElement.NaCl Then
                        decNaCl = decimalValue
                    End If
            End Select
        Next
        Form1.AddAutoInputHandlers(BleachTypes.Traditional)
        ui.ChemicalUnit = ChemicalUnit.GPL
        ' Base SG comes from NaOCl alone and is then corrected for NaClO3, NaOH and the Celsius
        ' temperature. NaCl is not passed in.
        Dim decSG As Decimal = SpecificGravityCalculator.AdjustTraditionalSG(SpecificGravityCalculator.CalculateSG(BleachTypes.Traditional, decNaOCl, workingNaOClUnit), decNaClO3, decNaOH, decTemp)

        panel.FindCtrl("SpecificGravity").Value = decSG
        panel.FindCtrl("NaOHConcentration").Value = UnitConverter.ConvertChemicalUnit(decNaOH, decSG, ChemicalUnit.GPL, SelectedUnits.OtherElementsUnit)
        panel.FindCtrl("NaClO3Concentration").Value = UnitConverter.ConvertChemicalUnit(decNaClO3, decSG, ChemicalUnit.GPL, SelectedUnits.OtherElementsUnit)
        panel.FindCtrl("NaClConcentration").Value = UnitConverter.ConvertChemicalUnit(decNaCl, decSG, ChemicalUnit.GPL, SelectedUnits.OtherElementsUnit)

    End Sub

    ''' <summary>
    ''' Both inputs are read separately. Each NaOCl strength is converted to g/L with its own SG.
    ''' </summary>
    Public Shared Sub UpdateDilutedHSLSValues()
        Dim selectedNaOClUnit = SelectedUnits.NaOCl
        Dim ui As New UserInput
        ui.SetPropertyValues(BleachTypes.ConcHSLS)
        Dim decConcNaOClSG As Decimal = SpecificGravityCalculator.CalculateSG(BleachTypes.ConcHSLS, ui.NaOClConcentration, ui.NaOClUnit)
        Dim decConcNaOClGPL As Decimal = UnitConverter.ConvertNaOClUnit(ui.NaOClConcentration, decConcNaOClSG, ui.NaOClUnit, NaOClUnit.NaOClGPL)

        Dim uid As New UserInput()
        uid.SetPropertyValues(BleachTypes.DilutedHSLS)
        Dim decDilNaOClSG = SpecificGravityCalculator.CalculateSG(BleachTypes.DilutedHSLS, uid.NaOClConcentration, uid.NaOClUnit)
        Dim decDilNaOClGPL As Decimal = UnitConverter.ConvertNaOClUnit(uid.NaOClConcentration, decDilNaOClSG, uid.NaOClUnit, NaOClUnit.NaOClGPL)

        For Each localTextBox In Form1.pnlDilutedHSLS.BleachControls.OfType(Of jChemicalTextbox)
            If Not localTextBox.IsMetalElement() Then
                If localTextBox.Chemical <> ChemicalElement.NaOCl Then
                    ' The concentrate value is fetched by PropertyName through reflection and
                    ' converted with the concentrate's stored SG and unit.
                    Dim decConcGPL As Decimal = UnitConverter.ConvertChemicalUnit(
                        CDec(ReflectionHelper.GetValue(ui, localTextBox.PropertyName)),
                        ui.SpecificGravity,
                        ui.ChemicalUnit,
                        ChemicalUnit.GPL)
                    Dim decResultGPL As Decimal = Chemistry.CalculateDilutedGPL(decConcGPL,
                                                                                decConcNaOClGPL,
                                                                                decDilNaOClGPL)

                    ' Converted back with the diluted SG.
                    localTextBox.Value = UnitConverter.ConvertChemicalUnit(decResultGPL, decDilNaOClSG, ChemicalUnit.GPL, SelectedUnits.OtherElementsUnit)
                Else
                    ' The NaOCl box changes only when the diluted strength exceeds the
                    ' concentrate's. It then receives the concentrate's figure in the
                    ' concentrate's unit.
                    If decDilNaOClGPL > decConcNaOClGPL Then
                        localTextBox.Value = ui.NaOClConcentration
                    End If
                End If

            End If
        Next

        Form1.pnlDilutedHSLS.FindCtrl("SpecificGravity").Value = decDilNaOClSG
    End Sub

End Class
