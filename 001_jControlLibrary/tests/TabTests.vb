''' <summary>
''' Checks jTabControl. Its SelectedTab is typed as jTabPage, and its visible-tab width is the sum
''' of the tab rectangles. Its nested jTabPageCollection keeps one page per name, looks pages up
''' ignoring case and removes them by reference. Its enumerator refuses Current before MoveNext.
''' </summary>
Public Class TabTests
    Private Shared Function NewPage(name As String) As jTabPage
        Return New jTabPage With {.Name = name, .Text = name}
    End Function

    <Fact>
    Public Sub SelectedTabIsAjTabPageAndTheVisibleTabsWidthIsTheirSum()
        Using form As New Form()
            ' Fixed sizing at 80 pixels per tab makes three tabs about 240 wide.
            Dim tabs As New jTabControl With {.SizeMode = TabSizeMode.Fixed, .ItemSize = New Size(80, 20)}
            For Each name As String In {"one", "two", "three"}
                tabs.TabPages.Add(NewPage(name))
            Next
            form.Controls.Add(tabs)
            form.Show()
            tabs.SelectedIndex = 1
            Assert.Equal("two", tabs.SelectedTab.Name)
            ' Mono draws the selected tab a few pixels wider than the others.
            Assert.Equal(Enumerable.Range(0, 3).Sum(Function(i) tabs.GetTabRect(i).Width), tabs.WidthOfVisibleTabs())
            ' Three tabs of 80 give 240; the range allows up to 10 extra pixels for the wider
            ' selected tab.
            Assert.InRange(tabs.WidthOfVisibleTabs(), 240, 250)
        End Using
    End Sub

    <Fact>
    Public Sub APlainTabPageCannotBeTheSelectedTab()
        Dim tabs As New jTabControl()
        tabs.TabPages.Add(New TabPage("plain"))
        ' A plain TabPage cannot be cast to jTabPage, so reading SelectedTab throws.
        Assert.Throws(Of InvalidCastException)(Function() tabs.SelectedTab)
    End Sub

    <Fact>
    Public Sub TheCollectionKeepsOnePagePerNameAndFindsPagesIgnoringCase()
        Dim pages As New jTabControl.jTabPageCollection()
        Dim first As jTabPage = NewPage("Orders")
        pages.Add(first)
        ' A second page named Orders is not added, so the count stays at 2.
        pages.Add(NewPage("Orders"))
        pages.Add(NewPage("Items"))
        Assert.Equal(2, pages.Count)
        Assert.Same(first, pages("orders"))
        Assert.Null(pages("missing"))
        ' IndexOf matches by name ignoring case, so a new page named ITEMS finds index 1.
        Assert.Equal(1, pages.IndexOf(NewPage("ITEMS")))
        Assert.Equal(-1, pages.IndexOf(NewPage("missing")))
        Assert.Equal({"Orders", "Items"}, pages.Select(Function(p) p.Name))
        ' Remove goes by reference: a different page with the same name is not removed.
        Assert.False(pages.Remove(NewPage("Orders")))
        Assert.True(pages.Remove(first))
        Assert.Equal(1, pages.Count)
    End Sub

    <Fact>
    Public Sub TheEnumeratorHasNoCurrentPageBeforeMoveNext()
        Dim enumerator = New jTabControl.jTabPageCollection().GetEnumerator()
        ' Current throws before the first MoveNext, and an empty collection has nothing to move
        ' to.
        Assert.Throws(Of InvalidOperationException)(Function() enumerator.Current)
        Assert.False(enumerator.MoveNext())
    End Sub
End Class
