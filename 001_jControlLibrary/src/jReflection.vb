''' <summary>
''' Shared reflection helpers that read and write an object's public properties by name, mostly as
''' strings. Name lookups differ in case handling: GetProperty, and through it SetValue and
''' GetPropertyType, ignore case, while HasProperty and GetValue need the exact name. SetValue turns
''' database nulls and flag-like values into property-typed values before assigning them. GetValue
''' and GetPropertyValues turn property values into display text. The debugger steps over the whole
''' class.
''' </summary>
<DebuggerStepThrough()>
Public Class jReflection

    Public Shared Function GetMethodParameters(ByVal delegateType As System.Type, ByVal methodName As String) As System.Reflection.ParameterInfo()
        Dim theMethod As System.Reflection.MethodInfo
        ' GetMethod searches public members by exact name and throws AmbiguousMatchException if
        ' the name is overloaded.
        theMethod = delegateType.GetMethod(methodName)
        Return theMethod.GetParameters()
    End Function

    Public Shared Function GetClassMethods(obj As Type) As System.Reflection.MethodInfo()
        Return obj.GetMethods()
    End Function

    Public Shared Function GetProperties(ByVal obj As Object) As System.Reflection.PropertyInfo()
        Return obj.GetType().GetProperties
    End Function

    Public Shared Function GetProperty(ByVal obj As Object, ByVal strPropertyName As String) As System.Reflection.PropertyInfo
        Dim objPropInfo As System.Reflection.PropertyInfo
        For Each objPropInfo In GetProperties(obj)
            ' The first property whose name matches, ignoring case, is returned, and Nothing is
            ' returned when none matches.
            If String.Equals(strPropertyName, objPropInfo.Name, StringComparison.OrdinalIgnoreCase) Then
                Return objPropInfo
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function GetMembers(obj As Object) As System.Reflection.MemberInfo()
        Return obj.GetType.GetMembers()
    End Function

    Public Shared Function HasProperty(obj As Object, propertyName As String) As Boolean
        ' Contains compares whole names with exact case, unlike GetProperty, so "name" does not
        ' match a property called Name.
        Return GetPropertyNames(obj).Contains(propertyName)
    End Function

    Public Shared Function GetPropertyNames(obj As Object) As String()
        Dim objPropInfoArray() As System.Reflection.PropertyInfo
        objPropInfoArray = obj.GetType.GetProperties
        Dim numberOfProps As Integer = objPropInfoArray.Length
        ' The upper bound is the count minus one, so a type with no public properties yields an
        ' empty array.
        Dim objPropNamesArray(numberOfProps - 1) As String
        For i As Integer = 0 To numberOfProps - 1
            objPropNamesArray(i) = objPropInfoArray(i).Name
        Next
        Return objPropNamesArray
    End Function

    Public Shared Function GetPropertyValues(obj As Object) As String()
        Dim lstValues As New List(Of String)
        For Each objInfo As System.Reflection.PropertyInfo In GetProperties(obj)
            ' Every public property must convert with CDec, so a property holding text or another
            ' non-numeric value makes this throw.
            Dim decInfoValue As Decimal = CDec(objInfo.GetValue(obj))
            If decInfoValue = 0 Then
                lstValues.Add(objInfo.GetValue(obj).ToString())
            ElseIf decInfoValue < 0.0005D OrElse decInfoValue > 10000 Then
                lstValues.Add(String.Format("{0:E}", objInfo.GetValue(obj)))

            Else
                lstValues.Add(String.Format("{0:F5}", objInfo.GetValue(obj)))
            End If
        Next
        Return lstValues.ToArray()
    End Function

    Public Shared Function GetValue(obj As Object, strPropertyName As String) As String
        Dim propInfo As System.Reflection.PropertyInfo = obj.GetType().GetProperty(strPropertyName)

        ' Array properties are detected by the type name's "[]" suffix and joined with "; ". Items
        ' 1 and 2 give "1; 2; ", which is cut at the last semicolon and trimmed to "1; 2". An
        ' empty array leaves no semicolon and returns Nothing.
        If propInfo.PropertyType.Name.EndsWith("[]") Then
            Dim propArray As Array = CType(propInfo.GetValue(obj), Array)
            Dim sReturnValue As String = ""
            For Each objItem In propArray
                sReturnValue &= CStr(objItem) & "; "
            Next
            If sReturnValue.Contains(";") Then
                Return Trim(sReturnValue.Substring(0, sReturnValue.LastIndexOf(";")))
            Else
                Return Nothing
            End If
        Else
            ' Non-array values come back through ToString, or as Nothing when the property holds
            ' Nothing.
            If IsNothing(obj.GetType().GetProperty(strPropertyName).GetValue(obj)) Then
                Return Nothing
            Else
                Return obj.GetType().GetProperty(strPropertyName).GetValue(obj).ToString()
            End If
        End If

    End Function

    Public Shared Function GetNumberOfProperties(obj As Object) As Integer
        Dim objPropInfoArray() As System.Reflection.PropertyInfo
        objPropInfoArray = obj.GetType.GetProperties
        Return objPropInfoArray.Length
    End Function

    Public Shared Function GetPropertyType(obj As Object, strPropertyName As String) As System.Type
        Dim objPropInfo As System.Reflection.PropertyInfo = GetProperty(obj, strPropertyName)
        Return objPropInfo.PropertyType
    End Function

    Public Shared Function GetValueForDBNULL(propType As Type) As Object
        Select Case True
            ' Boolean properties get False for a database null, and every other type gets Nothing,
            ' which makes SetValue skip the assignment.
            Case propType Is GetType(Boolean)
                Return False
            Case Else
                Return Nothing
        End Select
    End Function

    Public Shared Sub SetValue(obj As Object, strPropertyName As String, objValue As Object)
        Dim objPropInfo As System.Reflection.PropertyInfo = GetProperty(obj, strPropertyName)
        If IsNothing(objPropInfo) Then
            ' An unknown property name is reported on the console, and the object is left
            ' unchanged rather than an exception being thrown.
            Console.WriteLine("Error: " & strPropertyName & " not found in " & obj.GetType.Name)
            Exit Sub
        End If

        If IsDBNull(objValue) Then
            ' Get value to set to represent null
            objValue = jReflection.GetValueForDBNULL(objPropInfo.PropertyType)
        End If
        ' Nothing, whether passed directly or produced from DBNull for a non-Boolean property,
        ' leaves the property at its current value.
        If IsNothing(objValue) Then Exit Sub
        Select Case True
            Case objPropInfo.PropertyType Is GetType(Boolean)
                ' Only the first character of the string form decides, case-sensitively. "Y", "T",
                ' "1", "True" and True give True, while "y", "N", "0" or "False" give False.
                If {"Y", "T", "1"}.Contains(Mid(CStr(objValue), 1, 1)) Then
                    objValue = True
                Else
                    objValue = False
                End If
        End Select
        ' CTypeDynamic converts to the property's declared type at run time, so "42" can set an
        ' Integer property, and a value that cannot convert throws.
        objPropInfo.SetValue(obj, CTypeDynamic(objValue, objPropInfo.PropertyType))
    End Sub

    Public Sub PrintToConsole(obj As Object)
        Dim objPropInfoArray() As System.Reflection.PropertyInfo
        objPropInfoArray = obj.GetType.GetProperties()
        ' Writes the object's ToString and a separator line, then one "Name: value" line per
        ' property, built through GetValue.
        Console.Write(obj.ToString & vbCrLf & "************************" & vbCrLf)
        For i As Integer = 0 To objPropInfoArray.Length - 1
            Console.WriteLine(objPropInfoArray(i).Name & ": " & GetValue(obj, objPropInfoArray(i).Name))
        Next
    End Sub

    Private Function CopyClassPropertyValuesToArray(clsAClass As Object, intNumberOfPropertiesInClass As Integer) As String()
        ' Collects property names rather than values for the first intNumberOfPropertiesInClass
        ' properties. A count larger than the property list throws IndexOutOfRangeException.
        Dim strPropertyNamesArray(0 To intNumberOfPropertiesInClass - 1) As String
        Dim objPropInfoArray() As System.Reflection.PropertyInfo
        objPropInfoArray = clsAClass.GetType.GetProperties
        For i As Integer = 0 To intNumberOfPropertiesInClass - 1
            strPropertyNamesArray(i) = objPropInfoArray(i).Name
        Next
        Return strPropertyNamesArray
    End Function

End Class
