''' <summary>
''' A CheckBox whose Value is its Checked state.
''' </summary>
Public MustInherit Class jBleachCheckBox
    Inherits CheckBox
    Implements IBleachCtrl

    Public Property PropertyName As String Implements IBleachCtrl.PropertyName

    Public Property Value As Object Implements IBleachCtrl.Value
        Get
            Return Checked
        End Get
        Set(value As Object)
            Checked = CBool(value)
        End Set
    End Property
End Class

''' <summary>
''' Shows or hides the panel of its BleachType.
''' </summary>
Public Class jBleachTypeToggle
    Inherits jBleachCheckBox
    Public Property BleachType As BleachTypes
End Class

Public Class jManualInputToggle
    Inherits jBleachCheckBox
End Class

Public Class jBleachQualityCheckbox
    Inherits jBleachCheckBox
End Class
