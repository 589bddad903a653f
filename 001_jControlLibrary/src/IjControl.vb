''' <summary>
''' A control bound to a database column: its name, its metadata and a value for storage.
''' </summary>
Public Interface IjControl
    Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Property ColumnInfo As clsColumnInfo
    Property ColumnName As String
    ReadOnly Property HasLeadingZeros As Boolean
    ReadOnly Property IsRequired As Boolean
    ReadOnly Property MaxLen As Integer
    ReadOnly Property RegexErrorMsg As String
    ReadOnly Property RegexPattern As String
    ReadOnly Property StaticValue As Boolean
    Property Value As Object
    Function DBValue() As Object
End Interface
