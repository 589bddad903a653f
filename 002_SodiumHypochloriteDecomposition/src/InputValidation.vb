' Checks user input on the bleach panels against allowed ranges and reports failures through the
' form's shared ErrorProvider. The constructor fills three range tables: chemical limits per
' bleach type in each chemical's default unit, specific gravity limits per bleach type, and a 0 to
' 60 temperature range converted into every temperature unit. ValidateCtrl parses a textbox and
' asks GetMinMax for the range in the currently selected units, which converts the limits and
' rounds them through the control. It then sets or clears the error. IsCurrentSeriesValid,
' IsCtrlValid and ClearErrors later read or reset those same ErrorProvider messages, so the
' provider holds the validation state between calls.
Imports Sodium_Hypochlorite_Decomposition.Form1
Imports BleachDecompControlLibrary

Public Class InputValidation
    ''' <summary>
    ''' Limits per bleach type and chemical, each a two-element array indexed by MIN and MAX, kept
    ''' in the chemical's default unit and converted when asked for.
    ''' </summary>
    Private ChemicalMinMaxGPL As Dictionary(Of BleachTypes, Dictionary(Of ChemicalElement, Decimal()))
    ''' <summary>
    ''' Temperature limits already converted into every TemperatureUnit, so a lookup needs no
    ''' conversion; PopulateTemperatureMinMaxDictionary rebuilds it.
    ''' </summary>
    Private TemperatureMinMax As New Dictionary(Of TemperatureUnit, Decimal())
    ''' <summary>
    ''' Specific gravity limits per bleach type; no unit conversion is ever applied to them.
    ''' </summary>
    Private SGMinMax As Dictionary(Of BleachTypes, Decimal())

    Private TradSGAdjustedWithoutTemperature(1) As Decimal
    Private errProvider As ErrorProvider

    ''' <summary>
    ''' Indexes into every two-element limit array in this class.
    ''' </summary>
    Const MIN As Integer = 0
    Const MAX As Integer = 1

    Private _ctrls As New List(Of Control)
    Public ReadOnly Property Ctrls() As List(Of Control)
        Get
            Return _ctrls
        End Get
    End Property

    ''' <summary>
    ''' Checks whether the control's tag marks it as the days to graph control.
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Public Function IsDaysToGraphCtrl(ByVal ctrl As Control) As Boolean
        Dim tagStr As Object = Nothing
        If TryParseCtrlTag(ctrl, CtrlTagIndex.PropertyName, tagStr) Then
            Dim strPropName As String = CType(tagStr, String)
            Return String.Equals("DaysToGraph", strPropName, StringComparison.OrdinalIgnoreCase)
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the trimmed text for a TextBox, the Checked state for a CheckBox and Nothing for any
    ''' other control type.
    ''' </summary>
    Private Function GetValue(ByVal ctrl As Control) As Object
        If TypeOf ctrl Is TextBox Then
            Return (Trim(CType(ctrl, TextBox).Text))
        ElseIf TypeOf ctrl Is CheckBox Then
            Return CType(ctrl, CheckBox).Checked()
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Picks the unit group from the control's own metal flag, whereas GetSelectedUnit decides from
    ''' a fixed list of four metals.
    ''' </summary>
    Private Function GetSelectedChemicalUnit(ByVal ctrl As jChemicalTextbox) As ChemicalUnit
        If ctrl.IsMetalElement Then
            Return SelectedUnits.Metals
        ElseIf ctrl.Chemical() = ChemicalElement.NaClO4 Then
            Return SelectedUnits.NaClO4
        Else
            Return SelectedUnits.OtherElementsUnit
        End If
    End Function

    Private Function GetDefaultChemicalUnit(ByVal ctrl As jChemicalTextbox) As ChemicalUnit
        If ctrl.IsMetalElement Then
            Return DefaultUnits.Metals
        ElseIf ctrl.Chemical() = ChemicalElement.NaClO4 Then
            Return DefaultUnits.NaClO4
        Else
            Return DefaultUnits.OtherChemicalsUnit
        End If
    End Function

    ''' <summary>
    ''' Reads the specific gravity currently entered on this bleach type's panel; Return Nothing on
    ''' a Decimal yields 0 when the panel has no specific gravity control.
    ''' </summary>
    Private Function GetSpecificGravity(ByVal bleachType As BleachTypes) As Decimal
        For Each ctrl As jDecompTextbox In Form1.GetPanel(bleachType).BleachControls.OfType(Of jDecompTextbox)()
            If ctrl.IsSpecificGravity() Then
                Return CDec(ctrl.Value())
            End If
        Next

        Return Nothing
    End Function

    Private Function GetDefaultUnit(ByVal chemical As ChemicalElement) As ChemicalUnit
        Select Case chemical
            Case ChemicalElement.NaClO4
                Return DefaultUnits.NaClO4

            Case ChemicalElement.Fe, ChemicalElement.Ni, ChemicalElement.Mn, ChemicalElement.Cu
                Return DefaultUnits.Metals

            Case Else
                Return DefaultUnits.OtherChemicalsUnit
        End Select
    End Function

    Private Function GetSelectedUnit(ByVal chemical As ChemicalElement) As ChemicalUnit
        Select Case chemical
            Case ChemicalElement.NaClO4
                Return SelectedUnits.NaClO4

            Case ChemicalElement.Fe, ChemicalElement.Ni, ChemicalElement.Mn, ChemicalElement.Cu
                Return SelectedUnits.Metals

            Case Else
                Return SelectedUnits.OtherElementsUnit
        End Select
    End Function

    ''' <summary>
    ''' Converts the stored limits into the unit the user has selected. NaOCl conversion depends on
    ''' the panel's specific gravity, so its limits shift when that entry changes. When the units
    ''' match, the stored array itself is returned; the caller's RoundMinMaxValues copies it, so the
    ''' table is not written to.
    ''' </summary>
    Private Function GetMinMax(ByVal bleachType As BleachTypes, ByVal ctrl As jChemicalTextbox) As Decimal()
        Dim minMaxGPL() As Decimal = ChemicalMinMaxGPL(bleachType)(ctrl.Chemical())

        If ctrl.Chemical() = BleachDecompControlLibrary.ChemicalElement.NaOCl Then
            If SelectedUnits.NaOCl = DefaultUnits.NaOCl Then
                Return minMaxGPL
            End If

            Dim minMax(1) As Decimal

            For i As Integer = 0 To 1
                minMax(i) = UnitConverter.ConvertNaOClUnit(minMaxGPL(i), GetSpecificGravity(bleachType), _
                                                           DefaultUnits.NaOCl, SelectedUnits.NaOCl)
            Next

            ' NaOCl limits are rounded here and once more by the caller.
            Return RoundMinMaxValues(ctrl, minMax)
        Else
            Dim defaultUnit As ChemicalUnit = GetDefaultUnit(ctrl.Chemical())
            Dim selectedUnit As ChemicalUnit = GetSelectedUnit(ctrl.Chemical())

            If selectedUnit = defaultUnit Then
                Return minMaxGPL
            Else
                Dim minMax(1) As Decimal

                For i As Integer = 0 To 1
                    minMax(i) = UnitConverter.ConvertChemicalUnit(minMaxGPL(i), GetSpecificGravity(bleachType), _
                                                                  defaultUnit, selectedUnit)
                Next

                Return minMax
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a new array with each bound passed through the control's own rounding, leaving the
    ''' input array untouched.
    ''' </summary>
    Private Function RoundMinMaxValues(ByVal ctrl As jDecompTextbox, ByVal minMax() As Decimal) As Decimal()
        Dim newMinMax(minMax.Length - 1) As Decimal

        For i As Integer = 0 To minMax.Length - 1 Step 1
            newMinMax(i) = ctrl.RoundValue(minMax(i))
        Next
        Return newMinMax
    End Function

    ''' <summary>
    ''' Select Case True takes the first true case, so a chemical textbox is matched by type before
    ''' its temperature or specific gravity flags are looked at; any other control throws.
    ''' </summary>
    Private Function GetMinMax(ByVal bleachType As BleachTypes, ByVal ctrl As jDecompTextbox) As Decimal()
        Dim minMax() As Decimal

        Select Case True
            Case TypeOf ctrl Is jChemicalTextbox
                ' The cast selects the chemical overload, which does the unit conversion.
                minMax = GetMinMax(bleachType, CType(ctrl, jChemicalTextbox))

            Case ctrl.IsTemperature
                minMax = TemperatureMinMax(SelectedUnits.Temperature)

            Case ctrl.IsSpecificGravity
                minMax = SGMinMax(bleachType)

            Case Else
                Throw New Exception("MinMax array not found for ctrl")
        End Select

        Return RoundMinMaxValues(ctrl, minMax)
    End Function

    ''' <summary>
    ''' Builds the temperature table from a 0 to 60 range in the default unit, converting both ends
    ''' into each unit and rounding to one decimal with midpoints away from zero. For example, if
    ''' the default were Celsius, the Fahrenheit entry would be 32 to 140. The dictionary is
    ''' replaced first, so a repeat call does not fail on duplicate keys.
    ''' </summary>
    Private Sub PopulateTemperatureMinMaxDictionary()
        TemperatureMinMax = New Dictionary(Of TemperatureUnit, Decimal())
        Dim minMax() As Decimal = {0, 60}
        Dim oldUnit As TemperatureUnit = DefaultUnits.Temperature

        For Each unit As TemperatureUnit In System.Enum.GetValues(GetType(TemperatureUnit))
            Dim newMin As Decimal = UnitConverter.ConvertTemperature(minMax(MIN), oldUnit, unit)
            Dim newMax As Decimal = UnitConverter.ConvertTemperature(minMax(MAX), oldUnit, unit)

            TemperatureMinMax.Add(unit, {newMin, newMax})

            For i As Integer = 0 To TemperatureMinMax(unit).Count - 1
                TemperatureMinMax(unit)(i) = Math.Round(TemperatureMinMax(unit)(i), 1, MidpointRounding.AwayFromZero)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scans each visible bleach panel for a control carrying an error message, stopping at the
    ''' first one found and setting the status label. Returns False when no panel is visible, since
    ''' nothing was checked.
    ''' </summary>
    Public Function IsCurrentSeriesValid() As Boolean
        Dim IsValidationCalled As Boolean = False

        For Each bleachType As BleachTypes In System.Enum.GetValues(GetType(BleachTypes))
            If Form1.GetPanel(bleachType).Visible Then
                IsValidationCalled = True
                For Each ctrl As Control In Form1.GetPanel(bleachType).BleachControls
                    If Not String.IsNullOrEmpty(errProvider.GetError(ctrl)) Then
                        Form1.lblStatus.Text = "Please fix invalid input."
                        Return False
                    End If
                Next
            End If
        Next

        Return IsValidationCalled
    End Function

    Public Function IsCtrlValid(ByVal ctrl As Control) As Boolean
        Return String.IsNullOrEmpty(errProvider.GetError(ctrl))
    End Function

    ''' <summary>
    ''' Uses the form's ErrorProvider, so messages set here appear beside the form's controls;
    ''' blinking is switched off.
    ''' </summary>
    Public Sub New()
        errProvider = Form1.ErrorProvider1
        errProvider.BlinkStyle = ErrorBlinkStyle.NeverBlink

        SGMinMax = New Dictionary(Of BleachTypes, Decimal())
        SGMinMax.Add(BleachTypes.ConcHSLS, {1.0, 1.4}) '1-1.4
        SGMinMax.Add(BleachTypes.DilutedHSLS, {1.0, 1.4}) '1-1.4
        SGMinMax.Add(BleachTypes.Traditional, {1.056, 1.274}) '1.056-1.274

        ChemicalMinMaxGPL = New Dictionary(Of BleachTypes, Dictionary(Of ChemicalElement, Decimal()))
        ' Every bleach type gets an entry for each of the nine chemicals, preset to a two-element
        ' zero array; the assignments below replace those that have limits.
        For Each bleach As BleachTypes In System.Enum.GetValues(GetType(BleachTypes))
            ChemicalMinMaxGPL.Add(bleach, New Dictionary(Of ChemicalElement, Decimal()))

            Dim chemicals() As ChemicalElement = {ChemicalElement.NaOCl, ChemicalElement.NaCl, ChemicalElement.NaClO3, _
                ChemicalElement.NaOH, ChemicalElement.NaClO4, ChemicalElement.Mn, ChemicalElement.Ni, _
                ChemicalElement.Fe, ChemicalElement.Cu}

            For Each chemical As ChemicalElement In chemicals
                ChemicalMinMaxGPL(bleach).Add(chemical, New Decimal(1) {})
            Next
        Next

        PopulateTemperatureMinMaxDictionary()

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.NaOCl) = {31, 500}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.NaOCl) = {31, 500}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.NaOCl) = {31.35, 209.58}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.NaCl) = {1, 500}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.NaCl) = {1, 500}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.NaCl) = {1, 180}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.NaClO3) = {1, 500}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.NaClO3) = {1, 500}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.NaClO3) = {0.4, 20}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.NaOH) = {0, 50}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.NaOH) = {0, 50}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.NaOH) = {0, 20}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.Mn) = {0, 750}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.Mn) = {0, 750}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.Mn) = {0, 750}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.Ni) = {0, 750}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.Ni) = {0, 750}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.Ni) = {0, 750}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.Cu) = {0, 1750}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.Cu) = {0, 1750}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.Cu) = {0, 1750}

        ChemicalMinMaxGPL(BleachTypes.ConcHSLS)(ChemicalElement.Fe) = {0, 3500}
        ChemicalMinMaxGPL(BleachTypes.DilutedHSLS)(ChemicalElement.Fe) = {0, 3500}
        ChemicalMinMaxGPL(BleachTypes.Traditional)(ChemicalElement.Fe) = {0, 3500}
    End Sub

    ''' <summary>
    ''' Clears any earlier message first, so a corrected value loses its error. Text that
    ''' Decimal.TryParse rejects gets the numeric message; otherwise the limits are fetched in the
    ''' selected units. For example, 200 in a Traditional NaCl box, in the default unit, gives
    ''' "Value must be between 1 and 180" if rounding leaves those bounds as they are.
    ''' </summary>
    Public Sub ValidateCtrl(ByVal bleachType As BleachTypes, ByVal ctrl As jDecompTextbox)
        errProvider.SetError(ctrl, Nothing)
        Dim value As Decimal

        If Decimal.TryParse(ctrl.Text, value) Then
            Dim minMax() As Decimal = GetMinMax(bleachType, ctrl)
            If value < minMax(MIN) OrElse value > minMax(MAX) Then
                errProvider.SetError(ctrl, "Value must be between " & minMax(MIN) & " and " & minMax(MAX))
            End If
        Else
            errProvider.SetError(ctrl, "Value must be numeric.")
        End If

        With Form1
            ' Both buttons follow this control's result alone; errors left on other controls are
            ' not looked at here.
            .btnChangeUnits.Enabled = IsCtrlValid(ctrl)
            .btnSave.Enabled = IsCtrlValid(ctrl)
        End With
    End Sub

    ''' <summary>
    ''' Removes messages from the controls of every panel, visible or not, then puts the form back
    ''' into edit state.
    ''' </summary>
    Public Sub ClearErrors()
        For Each bleachType As BleachTypes In System.Enum.GetValues(GetType(BleachTypes))
            For Each ctrl As Control In Form1.GetPanel(bleachType).BleachControls
                errProvider.SetError(ctrl, Nothing)
            Next
        Next

        Form1.EnableDisableControls(FormStates.Edit)
    End Sub
End Class
