''' <summary>
''' Builds a jTabPage with a quantity box and a Save button nested in a Panel and a price box placed
''' directly on the page. It then checks that lookups by column name, name and tag, value setting
''' and button search reach the nested controls.
''' </summary>
Public Class TabPageTests
    Private ReadOnly page As New jTabPage()
    Private ReadOnly quantity As New jNumericUpDown With {.Name = "nudQuantity", .ColumnName = "Quantity", .Tag = " qty ", .DecimalPlaces = 1}
    Private ReadOnly price As New jNumericUpDown With {.Name = "nudPrice", .ColumnName = "Price", .Tag = "  "}
    Private ReadOnly save As New jButton With {.ButtonType = ButtonType.Save}

    Public Sub New()
        Dim group As New Panel()
        group.Controls.Add(quantity)
        group.Controls.Add(save)
        page.Controls.Add(group)
        page.Controls.Add(price)
    End Sub

    <Fact>
    Public Sub ControlsAreFoundSetAndReadByColumnName()
        ' Three controls are counted: the two boxes and the button, not the Panel.
        Assert.Equal(3, page.Ctrls.Length)
        ' The names are tried in order; "Missing" fails and "quantity" matches Quantity ignoring
        ' case.
        Assert.True(page.TrySetCtrlValue({"Missing", "quantity"}, "12.5"))
        Assert.Equal("12.5", page.GetCtrlValue("Quantity"))
        Dim value As Object = Nothing
        Assert.True(page.TryGetCtrlValue({"Price"}, value))
        ' Price was never set, so its value reads as 0.
        Assert.Equal(0D, value)
        Assert.Same(save, page.GetButton(ButtonType.Save))
        Assert.Null(page.GetButton(ButtonType.Delete))
    End Sub

    <Fact>
    Public Sub FindCtrlMatchesNameAndATrimmedTagButNotABlankTag()
        Assert.Same(quantity, page.FindCtrl("NUDQUANTITY", CtrlSearchBy.Name))
        ' The tag " qty " is trimmed and compared ignoring case; the price box's blank tag is
        ' never matched, even by an empty search.
        Assert.Same(quantity, page.FindCtrl("QTY", CtrlSearchBy.Tag))
        Assert.Null(page.FindCtrl("", CtrlSearchBy.Tag))
        Assert.Null(page.FindCtrl("Missing", CtrlSearchBy.ColumnName))
    End Sub

    <Fact>
    Public Sub AMissingColumnOrAPropertyNameInAnotherCaseIsNotSet()
        Assert.False(page.TrySetCtrlValue("Missing", "Value", 3))
        ' The property name is matched case-sensitively, so "value" fails while "Value" succeeds.
        Assert.False(page.TrySetCtrlValue("Quantity", "value", 3))
        Assert.True(page.TrySetCtrlValue("Quantity", "Value", 3))
        Dim value As Object = Nothing
        Assert.False(page.TryGetCtrlValue("Missing", value))
        Assert.Null(page.GetCtrlValue("Missing"))
        Assert.True(page.TryGetCtrlValue("Quantity", value))
        Assert.Equal(3D, value)
    End Sub
End Class
