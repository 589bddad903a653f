' Reads, formats, sets and copies object properties by reflection, with property lookup by name.
' GetProperty matches names case-insensitively, and SetValue, GetPropertyType and DeepCopy depend
' on it. GetValue uses the runtime's exact-case lookup instead. SetValue normalises input before
' converting: it copies arrays, maps Boolean text from its first letter, and ignores non-numeric
' text meant for numeric properties. DeepCopy builds a new instance and pushes every property
' through SetValue, recursing into class-typed values.
Imports System.Reflection

<DebuggerStepThrough()> Public Class ReflectionHelper
    Public Shared Function GetProperties(ByVal obj As Object) As PropertyInfo()
        Return (obj.GetType).GetProperties()
    End Function

    ''' <summary>
    ''' Returns the first public property whose name matches ignoring case, or Nothing when none
    ''' does.
    ''' </summary>
    Public Overloads Shared Function GetProperty(ByVal obj As Object, ByVal strPropertyName As String) As PropertyInfo
        Try

            For Each aProp As PropertyInfo In GetProperties(obj)
                If String.Equals(strPropertyName, aProp.Name, StringComparison.OrdinalIgnoreCase) Then
                    Return aProp
                End If
            Next

        Catch ex As Exception
            MsgBox(New StackTrace().GetFrame(1).GetMethod().Name)
        End Try


        Return Nothing
    End Function

    Public Shared Function GetPropertyNames(ByVal obj As Object) As String()
        Dim PropertyNames() As String
        Dim PropertyInfo() As PropertyInfo = obj.GetType.GetProperties()

        Dim intPropertyLength As Integer = PropertyInfo.Length

        ' ReDim to length minus one gives exactly one slot per property, and a type with no
        ' properties yields an empty array.
        ReDim PropertyNames(intPropertyLength - 1)

        For i As Integer = 0 To intPropertyLength - 1
            PropertyNames(i) = PropertyInfo(i).Name
        Next

        Return PropertyNames
    End Function

    Public Shared Function GetPropertyValues(ByVal obj As Object) As String()

        Dim lstPropertyValues As New List(Of String)

        ' Each value is converted to Decimal, so every public property of obj must hold something
        ' convertible to a number.
        For Each aProp As PropertyInfo In GetProperties(obj)
            Dim decPropertyValue As Decimal = aProp.GetValue(obj)

            ' Zero prints plainly. Values below 0.0005 (including all negatives) or above 10000
            ' use scientific notation, for example 0.0001 gives "1.000000E-004". Everything else
            ' gets five decimals, so 12.3 becomes "12.30000".
            If decPropertyValue = 0 Then
                lstPropertyValues.Add(aProp.GetValue(obj).ToString)
            ElseIf decPropertyValue < 0.0005D OrElse decPropertyValue > 10000D Then
                lstPropertyValues.Add(String.Format("{0:E}", aProp.GetValue(obj)))
            Else
                lstPropertyValues.Add(String.Format("{0:F5}", aProp.GetValue(obj)))
            End If

        Next

        Return lstPropertyValues.ToArray
    End Function

    Public Shared Function GetValue(ByVal obj As Object, ByVal strPropertyName As String) As String

        ' Type.GetProperty matches the name with exact case, unlike the GetProperty helper above.
        Dim objProp As PropertyInfo = obj.GetType.GetProperty(strPropertyName)
        Dim objArr As Array
        Dim output As String


        If objProp.PropertyType.IsArray Then
            objArr = objProp.GetValue(obj)
            output = ""
            ' Each element is appended with a "; " separator, so {1, 2} builds "1; 2; ".
            For Each i In objArr
                output &= i & "; "
            Next


            If output.Contains(";") Then
                ' Cutting at the last ";" and trimming removes the trailing separator, turning "1;
                ' 2; " into "1; 2". An empty array has no ";" and falls through to Nothing.
                Return Trim(output.Substring(0, output.LastIndexOf(";")))
            End If

        Else

            ' A null property value is returned as Nothing rather than as an empty string.
            If IsNothing(obj.GetType.GetProperty(strPropertyName).GetValue(obj)) Then
                Return Nothing
            Else
                Return obj.GetType.GetProperty(strPropertyName).GetValue(obj).ToString
            End If

        End If

        Return Nothing
    End Function

    Public Shared Function GetNumberOfProperties(ByVal obj As Object) As Integer
        Dim PropertyInfo() As PropertyInfo = obj.GetType.GetProperties()
        Dim intPropertyLength As Integer = PropertyInfo.Length
        Return intPropertyLength
    End Function

    Public Shared Function GetPropertyType(ByVal obj As Object, ByVal strPropertyName As String) As Type
        Dim objProp As PropertyInfo = GetProperty(obj, strPropertyName)
        Return objProp.PropertyType
    End Function

    Public Shared Function GetValueForDBNULL(ByVal propType As Type) As Object

        ' Booleans fall back to False, and every other type falls back to Nothing.
        If propType Is GetType(Boolean) Then Return False
        Return Nothing
    End Function

    Public Shared Sub SetValue(ByVal obj As Object, ByVal strPropertyName As String, ByVal objValue As Object)
        Dim objProp As PropertyInfo = GetProperty(obj, strPropertyName)

        ' Select Case True runs only the first matching branch, so an array value is never treated
        ' as Boolean or numeric text.
        Select Case True
            Case IsArray(objValue)
                ' A new array of the same element type and length is filled, so the target never
                ' shares the caller's array instance.
                Dim o As Object = Array.CreateInstance(objValue.GetType.GetElementType, CType(objValue, Array).Length)
                CType(objValue, Array).CopyTo(o, 0)
                objValue = o

            Case objProp.PropertyType Is GetType(Boolean)
                ' Only the first character is checked, so "True", "t" and "T1" become True while
                ' "yes" or an empty string become False.
                If String.Equals(Mid(objValue, 1, 1), "T", StringComparison.OrdinalIgnoreCase) Then
                    objValue = True
                Else
                    objValue = False
                End If


            Case objProp.PropertyType Is GetType(Decimal), _
                objProp.PropertyType Is GetType(Double), _
                objProp.PropertyType Is GetType(Integer)

                    ' Non-numeric input for Decimal, Double or Integer leaves the property
                    ' unchanged instead of raising a conversion error.
                    If Not IsNumeric(objValue) Then Exit Sub
        End Select

        ' CTypeDynamic converts the prepared value to the property's declared type at run time
        ' before it is assigned.
        objProp.SetValue(obj, CTypeDynamic(objValue, objProp.PropertyType), Nothing)
    End Sub

    Public Shared Sub PrintToConsole(ByVal obj As Object)
        Dim PropertyInfo() As PropertyInfo = obj.GetType.GetProperties()

        ' Prints the object's ToString and a line of asterisks as a header, then one "Name: value"
        ' line per property, formatted through GetValue.
        Console.Write(obj.ToString() & vbCrLf & "************************" & vbCrLf)

        For i As Integer = 0 To PropertyInfo.Length - 1
            Console.WriteLine(PropertyInfo(i).Name & ": " & GetValue(obj, PropertyInfo(i).Name))
        Next
    End Sub


    Public Shared Function DeepCopy(ByVal obj As Object) As Object
        ' Needs a public parameterless constructor, and every copied property must be writable
        ' through SetValue.
        Dim copy As Object = Activator.CreateInstance(obj.GetType)

        For Each aProp As PropertyInfo In GetProperties(obj)
            ' Strings, arrays and value types are copied through SetValue, so they go through the
            ' same conversions as SetValue input, and arrays are copied there.
            If aProp.PropertyType Is GetType(String) OrElse aProp.PropertyType.IsArray OrElse aProp.PropertyType.IsClass = False Then
                SetValue(copy, aProp.Name, aProp.GetValue(obj))
            Else
                ' Class-typed values are copied recursively, so nested objects are new instances
                ' and not shared references.
                SetValue(copy, aProp.Name, DeepCopy(aProp.GetValue(obj)))
            End If
        Next

        Return copy
    End Function

    ''' <summary>
    ''' Fills the array with property names, not values, in the order GetProperties returns them.
    ''' The count passed in must not exceed the number of properties.
    ''' </summary>
    Private Function CopyClassPropertyValuesToArray(ByVal clsAClass As Object, ByVal intNumberOfPropertiesInClass As Integer) As String()
        Dim nonArrayPropertyValues(intNumberOfPropertiesInClass - 1) As String

        For i As Integer = 0 To intNumberOfPropertiesInClass - 1
            nonArrayPropertyValues(i) = clsAClass.GetType.GetProperties()(i).Name
        Next

        Return nonArrayPropertyValues
    End Function
End Class
