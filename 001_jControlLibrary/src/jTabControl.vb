' A TabControl whose design-time page editor creates jTabPage items and whose SelectedTab is typed
' as jTabPage. It comes with a collection of jTabPage objects and an enumerator for it. The
' collection keeps its pages in its own list, separate from the control's TabPages. Add skips a
' page whose Name is already present, lookups by name and IndexOf ignore case, and Remove works by
' reference. WidthOfVisibleTabs sums the tab header widths of the control's own pages.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.ComponentModel.Design

<DebuggerStepThrough()>
<ToolboxItem(True)>
Public Class jTabControl
    Inherits TabControl

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The editor attribute makes the designer's collection editor add jTabPage instances, while
    ''' the collection returned is still the base one.
    ''' </summary>
    <EditorAttribute(GetType(TabPageCollectionEditor), GetType(UITypeEditor))>
    Public Shadows ReadOnly Property TabPages() As TabControl.TabPageCollection
        Get
            Return MyBase.TabPages
        End Get
    End Property

    Public Shadows Property SelectedTab As jTabPage
        Set(value As jTabPage)
            MyBase.SelectedTab = value
        End Set
        Get
            ' Throws InvalidCastException if the selected page is a plain TabPage, and returns
            ' Nothing when no page is selected.
            Return CType(MyBase.SelectedTab, jTabPage)
        End Get
    End Property

    Public Class TabPageEnumerator
        Implements IEnumerator(Of jTabPage)

        Private curTab As jTabPage
        Private curIndex As Integer
        Private _collection As jTabPageCollection

        Public Sub New(collection As jTabPageCollection)
            _collection = collection
            ' Starting at -1 means the first MoveNext lands on index 0.
            curIndex = -1
            curTab = Nothing
        End Sub

        Public ReadOnly Property Current() As jTabPage Implements IEnumerator(Of jTabPage).Current
            Get
                ' Current is unavailable until MoveNext has found a tab.
                If curTab Is Nothing Then
                    Throw New InvalidOperationException()
                End If
                Return curTab
            End Get
        End Property

        Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            curIndex += 1
            ' Stops once the index reaches Count, so an empty collection returns False on the
            ' first call.
            If curIndex = _collection.Count Then Return False

            curTab = _collection(curIndex)
            Return True
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            ' Only the index is rewound, and the last returned tab stays in curTab until MoveNext
            ' replaces it.
            curIndex = -1
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class jTabPageCollection
        Implements ICollection(Of jTabPage), IEnumerable

        Private innerCol As List(Of jTabPage)
        ''' <summary>
        ''' Never set to True in this class, so IsReadOnly always reports False.
        ''' </summary>
        Private isRO As Boolean = False

        Public Function GetEnumerator() As IEnumerator(Of jTabPage) Implements IEnumerable(Of jTabPage).GetEnumerator
            Return New TabPageEnumerator(Me)
        End Function

        Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.GetEnumerator()
        End Function

        Sub New()
            innerCol = New List(Of jTabPage)
        End Sub

        Default Overloads Property Item(index As Integer) As jTabPage
            Get
                ' An out-of-range index throws ArgumentOutOfRangeException from the inner list.
                Return innerCol.Item(index)
            End Get
            Set(value As jTabPage)
                innerCol.Item(index) = value
            End Set
        End Property

        Default Public Overloads ReadOnly Property Item(name As String) As jTabPage
            Get
                For index As Integer = 0 To innerCol.Count - 1
                    ' Names are matched ignoring case, and the first page with that name is
                    ' returned, or Nothing if there is none.
                    If String.Equals(innerCol.Item(index).Name, name, StringComparison.OrdinalIgnoreCase) Then
                        Return innerCol.Item(index)
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Function Contains(item As jTabPage) As Boolean Implements ICollection(Of jTabPage).Contains
            For Each tp As jTabPage In innerCol
                ' Pages are matched by Name with =, so two distinct pages with the same Name count
                ' as contained.
                If tp.Name = item.Name Then Return True
            Next
            Return False
        End Function

        Public Overloads Function Contains(item As jTabPage, comp As EqualityComparer(Of jTabPage)) As Boolean
            Dim result As Boolean = False
            For Each tp As jTabPage In innerCol
                ' Scans the whole list rather than stopping at the first match, which gives the
                ' same result.
                If comp.Equals(tp, item) Then result = True
            Next
            Return result
        End Function

        Public Sub Add(item As jTabPage) Implements ICollection(Of jTabPage).Add
            ' A page whose Name is already present is silently ignored, which keeps names unique
            ' in the list.
            If Contains(item) Then Exit Sub
            ' Double buffering is applied through ControlExtensions before the page joins the
            ' list.
            ControlExtensions.DoubleBuffer(item)
            innerCol.Add(item)
        End Sub

        Public Sub Clear() Implements ICollection(Of jTabPage).Clear
            innerCol.Clear()
        End Sub

        Public Sub CopyTo(array() As jTabPage, arrayIndex As Integer) Implements ICollection(Of jTabPage).CopyTo
            For i As Integer = 0 To innerCol.Count - 1
                ' There is no bounds check, so the target array must have room for Count items
                ' from arrayIndex onwards or the assignment throws.
                array(arrayIndex + i) = innerCol.Item(i)
            Next
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection(Of jTabPage).Count
            Get
                Return innerCol.Count
            End Get
        End Property

        Public ReadOnly Property IsReadOnly As Boolean Implements ICollection(Of jTabPage).IsReadOnly
            Get
                Return isRO
            End Get
        End Property

        Public Function Remove(item As jTabPage) As Boolean Implements ICollection(Of jTabPage).Remove
            Dim result As Boolean = False
            Dim index As Integer = 0
            Dim tp As jTabPage
            For index = 0 To innerCol.Count - 1
                tp = innerCol.Item(index)
                ' Removal is by reference, unlike Contains and IndexOf, which compare names, and
                ' only the first occurrence is removed.
                If tp Is item Then
                    innerCol.RemoveAt(index)
                    result = True
                    Exit For
                End If
            Next
            Return result
        End Function

        Public Function IndexOf(tp As jTabPage) As Integer
            For index As Integer = 0 To innerCol.Count - 1
                ' Returns -1 when no page has the same name, ignoring case.
                If String.Equals(innerCol.Item(index).Name, tp.Name, StringComparison.OrdinalIgnoreCase) Then
                    Return index
                End If
            Next
            Return -1
        End Function
    End Class

    Public Function WidthOfVisibleTabs() As Integer
        Dim tabsWidth As Integer = 0
        For i As Integer = 0 To Me.TabPages.Count - 1
            ' Adds up every page's tab header width, so widths of 80, 80 and 100 give 260.
            tabsWidth = tabsWidth + Me.GetTabRect(i).Width
        Next

        Return tabsWidth
    End Function
End Class

Public Class TabPageCollectionEditor
    Inherits CollectionEditor

    Public Sub New(type As Type)
        MyBase.New(type)
    End Sub

    ''' <summary>
    ''' Together with CreateNewItemTypes, makes the designer's collection editor create jTabPage
    ''' items.
    ''' </summary>
    Protected Overrides Function CreateCollectionItemType() As Type
        Return GetType(jTabPage)
    End Function

    Protected Overrides Function CreateNewItemTypes() As Type()
        Return New Type() {GetType(jTabPage)}
    End Function


End Class
