''' <summary>
''' An input control that holds the value of one UserInput property, named by PropertyName.
''' </summary>
Public Interface IBleachCtrl
    Property PropertyName As String
    Property Value As Object
End Interface
