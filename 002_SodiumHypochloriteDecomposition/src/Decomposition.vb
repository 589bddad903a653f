' Holds one decomposition state as molarities plus a Kelvin temperature. Mass concentrations are
' derived on each read by multiplying a molarity by its molar mass from the table passed to the
' constructor. The table must hold NaOCl, NaCl, NaClO3 and NaClO4 entries, or reading the matching
' property throws KeyNotFoundException.
Imports BleachDecompControlLibrary

Public Class Decomposition

    Private ReadOnly MolarMassTable As IDictionary(Of ChemicalElement, Decimal)

    Public Property NaOClMolarity As Decimal
    Public Property NaClMolarity As Decimal
    Public Property NaClO3Molarity As Decimal
    Public Property NaClO4Molarity As Decimal
    Public Property TemperatureInKelvin As Decimal
    Public Property O2Molarity As Decimal

    Public ReadOnly Property NaOClGPL As Decimal
        Get
            Return Me.NaOClMolarity * Me.MolarMassTable(ChemicalElement.NaOCl)
        End Get
    End Property

    Public ReadOnly Property NaClGPL As Decimal
        Get
            Return Me.NaClMolarity * Me.MolarMassTable(ChemicalElement.NaCl)
        End Get
    End Property

    Public ReadOnly Property NaClO3GPL As Decimal
        Get
            Return Me.NaClO3Molarity * Me.MolarMassTable(ChemicalElement.NaClO3)
        End Get
    End Property

    Public ReadOnly Property NaClO4mgPL As Decimal
        Get
            ' Multiplying by 1000 turns g/L into mg/L. Example: 0.001 mol/L at about 122.4 g/mol
            ' is 0.1224 g/L, which is about 122 mg/L.
            Return Me.NaClO4Molarity * Me.MolarMassTable(ChemicalElement.NaClO4) * 1000
        End Get
    End Property

    Public Sub New(molarMass As IDictionary(Of ChemicalElement, Decimal))
        Me.MolarMassTable = molarMass
    End Sub

End Class
