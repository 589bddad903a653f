''' <summary>
''' One member per input panel: the concentrate, the diluted concentrate and the traditional bleach.
''' </summary>
Public Enum BleachTypes
    ConcHSLS
    DilutedHSLS
    Traditional
End Enum

''' <summary>
''' The formula names stand for the same members as the long names.
''' </summary>
Public Enum ChemicalElement
    Hydrogen
    Chlorine
    Oxygen
    Sodium
    SodiumHydroxide
    OxygenGas
    Hypochlorite
    SodiumChloride
    ChlorineGas
    SodiumHypochlorite
    Chlorate
    Perchlorate
    SodiumChlorate
    SodiumPerchlorate
    Nickel
    Copper
    Iron
    Manganese
    NaOCl = SodiumHypochlorite
    NaCl = SodiumChloride
    NaOH = SodiumHydroxide
    NaClO3 = SodiumChlorate
    NaClO4 = SodiumPerchlorate
    Ni = Nickel
    Cu = Copper
    Fe = Iron
    Mn = Manganese
End Enum
