''' <summary>
''' Checks jNumericUpDown through its IjControl interface. Text is parsed into a decimal value, and
''' text that does not parse or a null value ends at the Minimum. A number outside the range throws.
''' Column metadata falls back to defaults until ColumnInfo is set.
''' </summary>
Public Class NumericUpDownTests
    <Fact>
    Public Sub ValueParsesTextAndForwardsValueChangedThroughIjControl()
        Dim box As New jNumericUpDown With {.DecimalPlaces = 1, .Minimum = 1}
        Dim ctrl As IjControl = box
        Dim changes As Integer = 0
        AddHandler ctrl.ValueChanged, Sub(s, e) changes += 1
        ctrl.Value = "12.5"
        Assert.Equal(12.5D, ctrl.Value)
        ' The one assignment from the start value to 12.5 raises ValueChanged once through the
        ' interface event.
        Assert.Equal(1, changes)
        ctrl.Value = "abc"
        ' Unparsable text does not keep 12.5; the value lands on the Minimum of 1.
        Assert.Equal(1D, ctrl.Value)
        ctrl.Value = "7"
        ' After 7, assigning Nothing also brings the value back to 1, as DBValue shows.
        ctrl.Value = Nothing
        Assert.Equal(1D, ctrl.DBValue())
    End Sub

    <Fact>
    Public Sub AParsedValueOutsideTheRangeIsRejected()
        Dim box As New jNumericUpDown With {.Maximum = 10}
        ' 11 parses but exceeds the Maximum of 10, so the assignment throws instead of clamping.
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() box.Value = "11")
    End Sub

    <Fact>
    Public Sub MetadataComesFromColumnInfoAndFallsBackWhileItIsUnset()
        Dim box As New jNumericUpDown()
        ' With no ColumnInfo the metadata reads as False, 0 and an empty pattern.
        Assert.False(box.IsRequired)
        Assert.Equal(0, box.MaxLen)
        Assert.Equal("", box.RegexPattern)
        box.ColumnInfo = New clsColumnInfo With {.IsRequired = True, .HasLeadingZeros = True, .MaxLen = 4, .RegexPattern = "^\d+$", .RegexErrorMsg = "digits only"}
        Assert.True(box.IsRequired)
        Assert.True(box.HasLeadingZeros)
        Assert.Equal(4, box.MaxLen)
        Assert.Equal("^\d+$", box.RegexPattern)
        Assert.Equal("digits only", box.RegexErrorMsg)
    End Sub
End Class
