''' <summary>
''' Panel holding the inputs of one bleach type.
''' </summary>
Public Class jBleachTypePanel
    Inherits Panel

    Public Property BleachType As BleachTypes

    ''' <summary>
    ''' Every IBleachCtrl inside the panel, at any depth, in control order.
    ''' </summary>
    Public ReadOnly Property BleachControls As List(Of IBleachCtrl)
        Get
            Dim ctrls As New List(Of IBleachCtrl)
            AddBleachControls(Me, ctrls)
            Return ctrls
        End Get
    End Property

    Private Sub AddBleachControls(parent As Control, ctrls As List(Of IBleachCtrl))
        For Each ctrl As Control In parent.Controls
            If TypeOf ctrl Is IBleachCtrl Then ctrls.Add(DirectCast(ctrl, IBleachCtrl))
            AddBleachControls(ctrl, ctrls)
        Next
    End Sub

    Public Function FindCtrl(propertyName As String) As IBleachCtrl
        Return BleachControls.FirstOrDefault(Function(ctrl) String.Equals(ctrl.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function FindCtrl(chemical As ChemicalElement) As jChemicalTextbox
        Return BleachControls.OfType(Of jChemicalTextbox).FirstOrDefault(Function(ctrl) ctrl.Chemical = chemical)
    End Function
End Class
