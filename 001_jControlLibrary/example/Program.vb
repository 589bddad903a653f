''' <summary>
''' A tab control with one page that holds a quantity box and a Save button: the value is set and
''' read back through the page by its column name.
''' </summary>
Module Program
    Sub Main()
        Dim quantity As New jNumericUpDown With {.ColumnName = "Quantity", .DecimalPlaces = 1,
            .ColumnInfo = New clsColumnInfo With {.IsRequired = True, .MaxLen = 5}}
        Dim save As New jButton With {.Text = "Save", .ButtonType = ButtonType.Save}
        Dim page As New jTabPage With {.Name = "tpOrder", .Text = "Order"}
        page.Controls.Add(quantity)
        page.Controls.Add(save)
        Dim tabs As New jTabControl()
        tabs.TabPages.Add(page)

        ' FindCtrl searches the cache that reading Ctrls fills.
        Console.WriteLine("Controls on the page: " & page.Ctrls.Length)
        page.TrySetCtrlValue({"Quantity"}, "12.5")
        Console.WriteLine("Quantity: " & page.GetCtrlValue("Quantity"))
        Console.WriteLine("Required: " & quantity.IsRequired)
        Console.WriteLine("Button for Save: " & page.GetButton(ButtonType.Save).Text)
    End Sub
End Module
