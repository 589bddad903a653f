''' <summary>
''' Value keeps the full value it was given and Text shows it rounded to the box's decimal places;
''' text the user types becomes the value.
''' </summary>
Public Class jDecompTextbox
    Inherits TextBox
    Implements IBleachCtrl

    Private _Value As Object
    Private isSettingValue As Boolean

    Public Property PropertyName As String Implements IBleachCtrl.PropertyName

    Public Property Value As Object Implements IBleachCtrl.Value
        Get
            Return _Value
        End Get
        Set(value As Object)
            ' The value is stored before Text changes, so TextChanged handlers read the new value.
            _Value = value
            Dim decValue As Decimal
            isSettingValue = True
            Try
                Text = If(Decimal.TryParse(CStr(value), decValue), RoundValue(decValue).ToString(), CStr(value))
            Finally
                isSettingValue = False
            End Try
        End Set
    End Property

    Public ReadOnly Property IsTemperature As Boolean
        Get
            Return If(PropertyName, "").EndsWith("Temperature", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    Public ReadOnly Property IsSpecificGravity As Boolean
        Get
            Return String.Equals(PropertyName, "SpecificGravity", StringComparison.OrdinalIgnoreCase)
        End Get
    End Property

    ''' <summary>
    ''' Temperatures show 1 decimal place, specific gravity 3 and every other value 2.
    ''' </summary>
    Public Function RoundValue(value As Decimal) As Decimal
        Dim decimalPlaces As Integer = If(IsTemperature, 1, If(IsSpecificGravity, 3, 2))
        Return Math.Round(value, decimalPlaces, MidpointRounding.AwayFromZero)
    End Function

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        If Not isSettingValue Then _Value = Text
        MyBase.OnTextChanged(e)
    End Sub
End Class
