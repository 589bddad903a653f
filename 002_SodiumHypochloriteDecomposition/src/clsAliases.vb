Imports BleachDecompControlLibrary

''' <summary>
''' The texts the program shows for units, bleach types and the series' tables.
''' </summary>
Public Class clsAliases

    ''' <summary>
    ''' The strength unit's label; NaOClWtPct and any value not named above fall through to "NaOCl %
    ''' wt.".
    ''' </summary>
    Public Function GetNaOClLabel(ByVal unit As NaOClUnit) As String
        Select Case unit
            Case NaOClUnit.NaOClGPL : Return "NaOCl g/L"
            Case NaOClUnit.Cl2GPL : Return "Cl2 g/L"
            Case NaOClUnit.TradePct : Return "Cl2 % Trade"
            Case NaOClUnit.Cl2WtPct : Return "Cl2 % wt."
            Case Else : Return "NaOCl % wt."
        End Select
    End Function

    ''' <summary>
    ''' Any chemical unit other than the four named ones, such as WtPct, gets the "% wt." label.
    ''' </summary>
    Public Function GetChemicalUnitLabel(ByVal unit As ChemicalUnit) As String
        Select Case unit
            Case ChemicalUnit.GPL : Return "g/L"
            Case ChemicalUnit.mgPL : Return "mg/L"
            Case ChemicalUnit.ppm : Return "ppm"
            Case ChemicalUnit.ppb : Return "ppb"
            Case Else : Return "% wt."
        End Select
    End Function

    ''' <summary>
    ''' Kelvin is the fallback, so any value other than Celsius or Fahrenheit also shows as "K".
    ''' </summary>
    Public Function GetTemperatureLabel(ByVal unit As TemperatureUnit) As String
        Select Case unit
            Case TemperatureUnit.Celsius : Return "°C"
            Case TemperatureUnit.Fahrenheit : Return "°F"
            Case Else : Return "K"
        End Select
    End Function

    ''' <summary>
    ''' Traditional is the fallback name; only the two HSLS types get their own texts.
    ''' </summary>
    Public Function GetBleachTypeAlias(ByVal bt As BleachTypes) As String
        Select Case bt
            Case BleachTypes.ConcHSLS : Return "HSLS Hypo"
            Case BleachTypes.DilutedHSLS : Return "Diluted HSLS Hypo"
            Case Else : Return "Traditional Hypo"
        End Select
    End Function

    Public Function GetFilteredLabel(ByVal isFiltered As Boolean) As String
        Return If(isFiltered, "Filtered", "Non-Filtered")
    End Function

    ''' <summary>
    ''' Unique per series and bleach type, so the data set can hold every table under its name.
    ''' </summary>
    Public Function GetDataTableName(ByVal seriesIndex As Integer, ByVal bt As BleachTypes) As String
        ' For series 2 and the traditional type this gives "2_Traditional", built from the enum
        ' member's name, so renaming a member changes every table key.
        Return seriesIndex & "_" & bt.ToString()
    End Function

    Public Function GetDataTableAlias(ByVal seriesIndex As Integer, ByVal bt As BleachTypes) As String
        ' The display name for the same table, such as "Series 1 Traditional Hypo"; the tests
        ' match the calculations tab's list against it.
        Return "Series " & seriesIndex & " " & GetBleachTypeAlias(bt)
    End Function
End Class
