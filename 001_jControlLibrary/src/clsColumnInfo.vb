''' <summary>
''' Metadata of one database column, read by the IjControl bound to it.
''' </summary>
Public Class clsColumnInfo
    Public Property HasLeadingZeros As Boolean
    Public Property IsRequired As Boolean
    Public Property MaxLen As Integer
    Public Property RegexErrorMsg As String
    Public Property RegexPattern As String
End Class
