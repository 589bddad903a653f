' Looks up molar masses by chemical and scales a concentration between two solution strengths. The
' molar mass table is a shared dictionary that is filled on first read of the property and then
' reused by every later caller.
Imports BleachDecompControlLibrary

Public Class Chemistry
    Private Shared _MolarMass As Dictionary(Of ChemicalElement, Decimal)


    ''' <summary>
    ''' The null check fills the table lazily, so callers never see an empty dictionary, and later
    ''' reads get the same instance back.
    ''' </summary>
    Public Shared ReadOnly Property MolarMass() As Dictionary(Of ChemicalElement, Decimal)
        Get
            If IsNothing(_MolarMass) Then PopulateMolarMassDictionary()

            Return _MolarMass
        End Get
    End Property

    Private Shared Sub PopulateMolarMassDictionary()
        ' Each key is added once, so calling this again on a filled table would fail on the first
        ' Add.
        _MolarMass = New Dictionary(Of ChemicalElement, Decimal)
        _MolarMass.Add(ChemicalElement.Hydrogen, 1.00794)
        _MolarMass.Add(ChemicalElement.Chlorine, 35.453)
        _MolarMass.Add(ChemicalElement.Oxygen, 15.9994)
        _MolarMass.Add(ChemicalElement.Sodium, 22.98977)
        _MolarMass.Add(ChemicalElement.SodiumHydroxide, 39.99)
        _MolarMass.Add(ChemicalElement.OxygenGas, 31.9988)
        _MolarMass.Add(ChemicalElement.Hypochlorite, 51.4524)
        _MolarMass.Add(ChemicalElement.SodiumChloride, 58.44277)
        _MolarMass.Add(ChemicalElement.ChlorineGas, 70.906)
        _MolarMass.Add(ChemicalElement.SodiumHypochlorite, 74.44217)
        _MolarMass.Add(ChemicalElement.Chlorate, 83.451)
        _MolarMass.Add(ChemicalElement.Perchlorate, 99.451)
        _MolarMass.Add(ChemicalElement.SodiumChlorate, 106.441)
        _MolarMass.Add(ChemicalElement.SodiumPerchlorate, 122.44)
    End Sub

    ''' <summary>
    ''' Scales proportionally: with 100, 150 and 75 the result is 100 × 75 / 150 = 50. A zero
    ''' initialSolutionGPL raises a Decimal divide-by-zero exception.
    ''' </summary>
    Public Shared Function CalculateDilutedGPL(ByVal initialSubstanceConcentration As Decimal, ByVal initialSolutionGPL As Decimal, ByVal _
finalSolutionGPL As Decimal) As Decimal
        Return (initialSubstanceConcentration * finalSolutionGPL) / initialSolutionGPL
    End Function


End Class
