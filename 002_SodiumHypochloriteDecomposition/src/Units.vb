''' <summary>
''' Enumerations for bleach quality, graphs, form modes, data series, control tags and the unit sets
''' the converters walk, plus SelectedUnits, whose shared fields hold the current unit choice for
''' each quantity.
''' </summary>
Public Enum BleachQuality
    Filtered
    NonFiltered
End Enum
Public Enum GraphName
    NaOClvsDay
    NaClO3vsDay
    OxygenvsDay
    NaClO4vsDay
End Enum
Public Enum FormStates
    NotSet
    Review
    NewSeries
    Edit
End Enum
Public Enum SeriesName
    Day
    NaOCl
    NaClO3
    NaClO4
    Oxygen
    TemperatureInCelsius
End Enum
Public Enum CtrlTagIndex
    PropertyName
    ChemicalElement
End Enum
''' <summary>
''' The converters step through these numeric values one at a time, so their order and contiguity
''' must be kept.
''' </summary>
Public Enum TemperatureUnit
    Kelvin = 1
    Celsius = 2
    Fahrenheit = 3
End Enum
Public Enum ChemicalUnit
    GPL = 1
    mgPL = 2
    ppm = 3
    ppb = 4
    WtPct = 5
End Enum
Public Enum NaOClUnit
    NaOClGPL = 1
    Cl2GPL = 2
    TradePct = 3
    Cl2WtPct = 4
    NaOClWtPct = 5
End Enum
Public NotInheritable Class SelectedUnits
    Public Shared NaOCl As NaOClUnit
    Public Shared Temperature As TemperatureUnit
    Public Shared NaClO4 As ChemicalUnit
    Public Shared Metals As ChemicalUnit
    Public Shared OtherElementsUnit As ChemicalUnit
End Class
