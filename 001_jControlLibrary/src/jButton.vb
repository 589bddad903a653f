''' <summary>
''' Button that a jTabPage finds by its ButtonType.
''' </summary>
Public Class jButton
    Inherits Button
    Public Property ButtonType As ButtonType
End Class
