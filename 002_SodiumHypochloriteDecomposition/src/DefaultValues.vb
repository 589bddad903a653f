' Builds the default inputs offered for each bleach type. Metal concentrations are tabled by
' bleach type and by filtered or non-filtered quality. Each bleach type then gets one UserInput
' filled with default units, a computed specific gravity and the matching metal values. The
' constructor fills the metal table first because the inputs read it. Building the inputs also
' resets the shared SelectedUnits and writes into Form1's panel controls, so those panels must
' exist before construction.
Imports BleachDecompControlLibrary

Public Class DefaultValues

    Private ValuesByBleachType As Dictionary(Of BleachTypes, UserInput)
    ''' <summary>
    ''' Nested lookup by bleach type, then quality, then element, holding values in the
    ''' DefaultUnits.Metals unit.
    ''' </summary>
    Private Metals As Dictionary(Of BleachTypes, Dictionary(Of BleachQuality, Dictionary(Of ChemicalElement, Decimal)))
    Private UnitsByElement As Dictionary(Of ChemicalElement, ChemicalUnit)

    ''' <summary>
    ''' Returns the live inner dictionary, not a copy, so a caller's edits change later defaults.
    ''' Every enum combination has an outer entry, but an element missing from it throws on lookup.
    ''' </summary>
    Default Public ReadOnly Property MetalValues(bleachType As BleachTypes, bq As BleachQuality) As Dictionary(Of ChemicalElement, Decimal)
        Get
            Return Metals(bleachType)(bq)
        End Get
    End Property

    Public Function DefaultMetalValues(bleachType As BleachTypes, bq As BleachQuality, chemicalElement As ChemicalElement) As Decimal
        Return Metals(bleachType)(bq)(chemicalElement)
    End Function

    ''' <summary>
    ''' Returns the internal dictionary itself, so changes through it alter the stored defaults.
    ''' </summary>
    Public Function UserInput() As Dictionary(Of BleachTypes, UserInput)
        Return ValuesByBleachType
    End Function

    ''' <summary>
    ''' Returns Nothing for an unknown type instead of throwing, so callers must check for Nothing.
    ''' </summary>
    Public Function UserInput(bleachType As BleachTypes) As UserInput
        If ValuesByBleachType.ContainsKey(bleachType) Then
            Return ValuesByBleachType(bleachType)
        Else
            Return Nothing
        End If
    End Function

    Private Sub LoadDefaultMetalValuesIntoUserInput(UserInput As UserInput, filtered As Boolean)
        ' Maps the Boolean onto the quality key used by Metals.
        Dim bq As BleachQuality = If(filtered, BleachQuality.Filtered, BleachQuality.NonFiltered)
        With UserInput
            .NiConcentration = Metals(.BleachType)(bq)(ChemicalElement.Nickel)
            .CuConcentration = Metals(.BleachType)(bq)(ChemicalElement.Copper)
            .FeConcentration = Metals(.BleachType)(bq)(ChemicalElement.Iron)
            .MnConcentration = Metals(.BleachType)(bq)(ChemicalElement.Manganese)
            .MetalUnit = DefaultUnits.Metals
        End With

    End Sub

    Private Sub PopulateDefaultMetalValuesByBleachQualityDictionary()
        Metals = New Dictionary(Of BleachTypes, Dictionary(Of BleachQuality, Dictionary(Of ChemicalElement, Decimal)))
        ' Creates an empty dictionary for every type and quality pair, so the Add calls below and
        ' every later lookup always find the outer keys.
        For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
            Metals.Add(bt, New Dictionary(Of BleachQuality, Dictionary(Of ChemicalElement, Decimal)))
            For Each bq As BleachQuality In [Enum].GetValues(GetType(BleachQuality))
                Metals(bt).Add(bq, New Dictionary(Of ChemicalElement, Decimal))
            Next
        Next

        With Metals(BleachTypes.ConcHSLS)(BleachQuality.Filtered)
            .Add(ChemicalElement.Nickel, 10)
            .Add(ChemicalElement.Manganese, 500)
            .Add(ChemicalElement.Iron, 500)
            .Add(ChemicalElement.Copper, 10)
        End With
        With Metals(BleachTypes.ConcHSLS)(BleachQuality.NonFiltered)
            .Add(ChemicalElement.Nickel, 400)
            .Add(ChemicalElement.Manganese, 500)
            .Add(ChemicalElement.Iron, 1000)
            .Add(ChemicalElement.Copper, 50)
        End With

        With Metals(BleachTypes.DilutedHSLS)(BleachQuality.Filtered)
            .Add(ChemicalElement.Nickel, 10)
            .Add(ChemicalElement.Manganese, 500)
            .Add(ChemicalElement.Iron, 500)
            .Add(ChemicalElement.Copper, 10)
            ' The ConcHSLS filtered slot now points at the same dictionary object as DilutedHSLS
            ' filtered, replacing the one filled above. A change through either key is seen by
            ' both. With already holds the diluted dictionary, so the Add calls above still went
            ' there.
            Metals(BleachTypes.ConcHSLS)(BleachQuality.Filtered) = Metals(BleachTypes.DilutedHSLS)(BleachQuality.Filtered)
        End With
        With Metals(BleachTypes.DilutedHSLS)(BleachQuality.NonFiltered)
            .Add(ChemicalElement.Nickel, 400)
            .Add(ChemicalElement.Manganese, 500)
            .Add(ChemicalElement.Iron, 1000)
            .Add(ChemicalElement.Copper, 50)
            ' Shares the non-filtered dictionary between ConcHSLS and DilutedHSLS in the same way.
            Metals(BleachTypes.ConcHSLS)(BleachQuality.NonFiltered) = Metals(BleachTypes.DilutedHSLS)(BleachQuality.NonFiltered)
        End With

        With Metals(BleachTypes.Traditional)(BleachQuality.Filtered)
            .Add(ChemicalElement.Nickel, 10)
            .Add(ChemicalElement.Manganese, 500)
            .Add(ChemicalElement.Iron, 500)
            .Add(ChemicalElement.Copper, 10)
        End With
        With Metals(BleachTypes.Traditional)(BleachQuality.NonFiltered)
            .Add(ChemicalElement.Nickel, 400)
            .Add(ChemicalElement.Manganese, 500)
            .Add(ChemicalElement.Iron, 1000)
            .Add(ChemicalElement.Copper, 50)
        End With
    End Sub

    Private Sub PopulateDefaultUserInputDictionary()
        ' These assignments overwrite the shared unit selections, so constructing DefaultValues
        ' resets any units chosen earlier.
        SelectedUnits.NaOCl = DefaultUnits.NaOCl
        SelectedUnits.OtherElementsUnit = DefaultUnits.OtherChemicalsUnit
        SelectedUnits.NaClO4 = DefaultUnits.NaClO4
        SelectedUnits.Temperature = DefaultUnits.Temperature
        SelectedUnits.Metals = DefaultUnits.Metals
        Dim ui As UserInput
        For Each bt As BleachTypes In [Enum].GetValues(GetType(BleachTypes))
            ui = New UserInput
            ui.SetPropertyValues(bt)
            With ui
                .NaOClUnit = DefaultUnits.NaOCl
                .NaClO4Unit = DefaultUnits.NaClO4
                .TemperatureUnit = DefaultUnits.Temperature
                .ChemicalUnit = DefaultUnits.OtherChemicalsUnit
                ' Specific gravity is computed from the default NaOCl value and unit, rounded to
                ' three decimals, then shown in that bleach type's panel.
                .SpecificGravity = Math.Round(SpecificGravityCalculator.CalculateSG(bt, .NaOClConcentration, .NaOClUnit), 3)
                Form1.GetPanel(bt).FindCtrl("SpecificGravity").Value = .SpecificGravity
                ' For Traditional, the stored gravity is read back from the panel after
                ' AutoInput.UpdateTraditionalOtherElementsValues runs, so it ends up as whatever
                ' that control holds, not necessarily the rounded value above.
                If bt = BleachTypes.Traditional Then
                    AutoInput.UpdateTraditionalOtherElementsValues()
                    .SpecificGravity = CDec(Form1.GetPanel(BleachTypes.Traditional).FindCtrl("SpecificGravity").Value)
                End If
                ' The filtered flag picks the metal set. Because of the shared dictionaries above,
                ' both HSLS types read the same objects.
                Dim bq As BleachQuality = If(.IsFiltered, BleachQuality.Filtered, BleachQuality.NonFiltered)
                .NiConcentration = Metals(bt)(bq)(ChemicalElement.Nickel)
                .CuConcentration = Metals(bt)(bq)(ChemicalElement.Copper)
                .FeConcentration = Metals(bt)(bq)(ChemicalElement.Iron)
                .MnConcentration = Metals(bt)(bq)(ChemicalElement.Manganese)
            End With
            ' Add throws if a key repeats, so this loop must run only once per instance.
            ValuesByBleachType.Add(bt, ui)
        Next


        ' This runs after the loop because it needs both the concentrate and the diluted entries.
        ' The diluted entry's other concentrations are overwritten with the concentrate's, scaled
        ' by the ratio of the two NaOCl concentrations.
        Dim dilutedNaOClConcentration As Decimal = ValuesByBleachType(BleachTypes.DilutedHSLS).NaOClConcentration
        With ValuesByBleachType(BleachTypes.ConcHSLS)
            ' Only these four concentrations of the diluted entry are replaced. Its NaOCl value,
            ' metals, units and specific gravity stay as set in the loop.
            ValuesByBleachType(BleachTypes.DilutedHSLS).NaClConcentration = Chemistry.CalculateDilutedGPL(.NaClConcentration, .NaOClConcentration, dilutedNaOClConcentration)
            ValuesByBleachType(BleachTypes.DilutedHSLS).NaOHConcentration = Chemistry.CalculateDilutedGPL(.NaOHConcentration, .NaOClConcentration, dilutedNaOClConcentration)
            ValuesByBleachType(BleachTypes.DilutedHSLS).NaClO3Concentration = Chemistry.CalculateDilutedGPL(.NaClO3Concentration, .NaOClConcentration, dilutedNaOClConcentration)
            ValuesByBleachType(BleachTypes.DilutedHSLS).NaClO4Concentration = Chemistry.CalculateDilutedGPL(.NaClO4Concentration, .NaOClConcentration, dilutedNaOClConcentration)
        End With


    End Sub

    Sub New()
        ' These collections must exist before the populate calls, which read from and add to them.
        ValuesByBleachType = New Dictionary(Of BleachTypes, UserInput)
        Metals = New Dictionary(Of BleachTypes, Dictionary(Of BleachQuality, Dictionary(Of ChemicalElement, Decimal)))
        UnitsByElement = New Dictionary(Of ChemicalElement, ChemicalUnit)

        ' The metal table must be filled first, since PopulateDefaultUserInputDictionary looks up
        ' metal values for every bleach type.
        PopulateDefaultMetalValuesByBleachQualityDictionary()
        PopulateDefaultUserInputDictionary()
    End Sub
End Class
