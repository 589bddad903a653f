''' <summary>
''' Holds one study's input plus per-day Decomposition and DecompOutput results, both keyed by day
''' number.
''' </summary>
Public Class BleachStudy
    Public Property UserInput As UserInput = New UserInput()
    Public Property CalculationsByDay As Dictionary(Of Integer, Decomposition) = New Dictionary(Of Integer, Decomposition)()
    Public Property Output As Dictionary(Of Integer, DecompOutput) = New Dictionary(Of Integer, DecompOutput)()
End Class
