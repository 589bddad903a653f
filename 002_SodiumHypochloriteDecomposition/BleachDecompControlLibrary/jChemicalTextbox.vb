''' <summary>
''' Input box for the concentration of one chemical.
''' </summary>
Public Class jChemicalTextbox
    Inherits jDecompTextbox

    Public Property Chemical As ChemicalElement

    Public Function IsMetalElement() As Boolean
        Select Case Chemical
            Case ChemicalElement.Ni, ChemicalElement.Cu, ChemicalElement.Fe, ChemicalElement.Mn
                Return True
        End Select
        Return False
    End Function
End Class
