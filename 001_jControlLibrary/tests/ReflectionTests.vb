''' <summary>
''' Exercises jReflection's helpers on small sample classes. GetProperty ignores case while
''' HasProperty does not. Strings and arrays are converted on set and get, and booleans are parsed
''' from text. DBNull is handled on set, decimals are formatted on read, and methods and their
''' parameters are listed.
''' </summary>
Public Class ReflectionTests
    Public Class Sample
        Public Property Name As String
        Public Property IsActive As Boolean
        Public Property Count As Integer
        Public Property Numbers As Integer()
        Public Sub Rename(newName As String, times As Integer)
        End Sub
    End Class

    Public Class Measures
        Public Property Zero As Decimal
        Public Property Tiny As Decimal = 0.0001D
        Public Property Middle As Decimal = 12.5D
        Public Property Huge As Decimal = 20000D
    End Class

    <Fact>
    Public Sub PropertiesAreFoundSetAndRead()
        Dim obj As New Sample()
        ' GetProperty finds Name from "name", but HasProperty is case-sensitive and rejects that
        ' same spelling.
        Assert.Equal("Name", jReflection.GetProperty(obj, "name").Name)
        Assert.False(jReflection.HasProperty(obj, "name"))
        Assert.True(jReflection.HasProperty(obj, "Name"))
        ' The string "42" goes into the Integer Count through a lower-case name, and GetValue
        ' returns it as the string "42".
        jReflection.SetValue(obj, "count", "42")
        jReflection.SetValue(obj, "Numbers", New Integer() {1, 2})
        Assert.Equal("42", jReflection.GetValue(obj, "Count"))
        ' An array reads back joined with "; ", so {1, 2} becomes "1; 2".
        Assert.Equal("1; 2", jReflection.GetValue(obj, "Numbers"))
        ' The test expects the names in declaration order.
        Assert.Equal({"Name", "IsActive", "Count", "Numbers"}, jReflection.GetPropertyNames(obj))
    End Sub

    <Fact>
    Public Sub BooleansAreDecidedByTheFirstCharacter()
        Dim obj As New Sample()
        ' "Yes" gives True and "yes" gives False, so the leading character is matched
        ' case-sensitively.
        jReflection.SetValue(obj, "IsActive", "Yes")
        Assert.True(obj.IsActive)
        jReflection.SetValue(obj, "IsActive", "yes")
        Assert.False(obj.IsActive)
        jReflection.SetValue(obj, "IsActive", True)
        Assert.True(obj.IsActive)
    End Sub

    <Fact>
    Public Sub DBNullClearsABooleanAndSkipsOtherTypesAndAMissingPropertyIsIgnored()
        Dim obj As New Sample With {.Name = "kept", .IsActive = True}
        ' DBNull sets the Boolean to False but leaves the String at "kept", and an unknown
        ' property name raises nothing.
        jReflection.SetValue(obj, "IsActive", DBNull.Value)
        jReflection.SetValue(obj, "Name", DBNull.Value)
        jReflection.SetValue(obj, "Missing", "x")
        Assert.False(obj.IsActive)
        Assert.Equal("kept", obj.Name)
    End Sub

    <Fact>
    Public Sub AnEmptyArrayOrANullValueReadsAsNothing()
        Dim obj As New Sample With {.Numbers = New Integer() {}}
        ' Both an empty array and a null string read back as Nothing rather than as an empty
        ' string.
        Assert.Null(jReflection.GetValue(obj, "Numbers"))
        Assert.Null(jReflection.GetValue(obj, "Name"))
    End Sub

    <Fact>
    Public Sub PropertyValuesUseThreeNumberFormats()
        ' Zero reads as "0", the very small and very large values use E format, and 12.5 uses F5,
        ' in declaration order.
        Dim expected As String() = {"0",
            String.Format("{0:E}", 0.0001D),
            String.Format("{0:F5}", 12.5D),
            String.Format("{0:E}", 20000D)}
        Assert.Equal(expected, jReflection.GetPropertyValues(New Measures()))
    End Sub

    <Fact>
    Public Sub MethodsAndTheirParametersAreListed()
        Assert.Contains(jReflection.GetClassMethods(GetType(Sample)), Function(m) m.Name = "Rename")
        Dim parameters = jReflection.GetMethodParameters(GetType(Sample), "Rename")
        ' Parameters come back in signature order.
        Assert.Equal({"newName", "times"}, parameters.Select(Function(p) p.Name))
    End Sub
End Class
