''' <summary>
''' Holds one line graph per GraphName, kept in a dictionary so a name can never appear twice.
''' PopulateCollection rebuilds the set from every value of the GraphName enum. Callers then fetch a
''' graph by enum name, by case-insensitive title, or by position. Enumeration is handed to
''' GraphEnumerator, which walks the positional Item indexer from 0 up to Count.
''' </summary>
Public Class GraphCollection
    Implements ICollection(Of clsLineGraph)

    Private gGraphsByName As Dictionary(Of GraphName, clsLineGraph)

    Public Sub New()
        gGraphsByName = New Dictionary(Of GraphName, clsLineGraph)
    End Sub

    Public Sub PopulateCollection()
        ' Clearing first makes repopulating idempotent. Each graph constructor needs a title for
        ' its name, so any enum value without a title case there stops the loop with an exception.
        gGraphsByName.Clear()
        For Each aGraph As GraphName In [Enum].GetValues(GetType(GraphName))
            Dim newGraph As New clsLineGraph(aGraph)

            ' The key check skips enum members that share an underlying value, so the first one
            ' wins.
            If Not gGraphsByName.ContainsKey(aGraph) Then gGraphsByName.Add(aGraph, newGraph)
        Next
    End Sub

    Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As clsLineGraph
        Get
            ' Positions follow the order in which the dictionary's Values enumerate, not the enum
            ' order.
            Return gGraphsByName.Values(index)
        End Get
    End Property

    Public Overloads Sub Add(ByVal item As clsLineGraph) Implements ICollection(Of clsLineGraph).Add
        ' A graph whose GraphName is already present is silently ignored rather than replacing the
        ' stored one.
        If Not gGraphsByName.ContainsKey(item.GraphName) Then gGraphsByName.Add(item.GraphName, item)
    End Sub

    Public Overloads Sub Clear() Implements ICollection(Of clsLineGraph).Clear
        gGraphsByName.Clear()
    End Sub

    Public Overloads Function Contains(ByVal item As clsLineGraph) As Boolean Implements ICollection(Of clsLineGraph).Contains
        ' Membership is by GraphName only, so a different instance with the same name counts as
        ' contained.
        Return gGraphsByName.ContainsKey(item.GraphName)
    End Function

    Public Sub CopyTo(ByVal array() As clsLineGraph, ByVal arrayIndex As Integer) Implements ICollection(Of clsLineGraph).CopyTo
        Throw New NotImplementedException
    End Sub

    Public ReadOnly Property Count() As Integer Implements ICollection(Of clsLineGraph).Count
        Get
            Return gGraphsByName.Keys.Count
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean Implements ICollection(Of clsLineGraph).IsReadOnly
        Get
            Return False
        End Get
    End Property

    Public Overloads Function Remove(ByVal item As clsLineGraph) As Boolean Implements ICollection(Of clsLineGraph).Remove
        Return gGraphsByName.Remove(item.GraphName)
    End Function

    ''' <summary>
    ''' Linear, case-insensitive search on Title. Returns Nothing when no graph matches, unlike the
    ''' enum overload.
    ''' </summary>
    Public Function GetGraph(ByVal strTitle As String) As clsLineGraph
        For Each aKey As GraphName In gGraphsByName.Keys
            If String.Equals(strTitle, gGraphsByName(aKey).Title, StringComparison.OrdinalIgnoreCase) Then
                Return gGraphsByName(aKey)
            End If
        Next

        Return Nothing
    End Function

    Public Function GetGraph(ByVal name As GraphName) As clsLineGraph
        ' Uses the dictionary indexer, so a name that is not present throws KeyNotFoundException.
        Return gGraphsByName.Item(name)
    End Function


    Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of clsLineGraph) Implements System.Collections.Generic.IEnumerable(Of clsLineGraph).GetEnumerator
        Return New GraphEnumerator(Me)
    End Function

    Public Overloads Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class
