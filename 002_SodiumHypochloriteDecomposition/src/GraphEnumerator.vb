''' <summary>
''' Walks a GraphCollection by position, reading Item(index) for each step from 0 up to the
''' collection's Count. The index starts at -1, so Current is Nothing until the first MoveNext.
''' Count is read on every step, so items added during a walk are picked up and removals shorten it.
''' </summary>
Public Class GraphEnumerator
    Implements IEnumerator(Of clsLineGraph)

    Private curGraph As clsLineGraph
    Private Graphs As GraphCollection
    Private curIndex As Integer

    Public Sub New(ByVal clnGraphs As GraphCollection)
        Graphs = clnGraphs
        curGraph = Nothing
        curIndex = -1
    End Sub

    Public ReadOnly Property Current() As clsLineGraph Implements IEnumerator(Of clsLineGraph).Current
        Get
            Return curGraph
        End Get
    End Property

    Private ReadOnly Property IEnumerator_Current() As Object Implements IEnumerator.Current
        Get
            Return Current
        End Get
    End Property

    Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
        ' Advancing before the bounds check turns the initial -1 into 0 on the first call. For a
        ' collection of 3, calls return True, True, True and then False.
        curIndex += 1
        If curIndex < Graphs.Count Then
            curGraph = Graphs.Item(curIndex)
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Reset() Implements IEnumerator.Reset
        ' Restores the pre-start state so the next MoveNext yields the first graph again.
        curGraph = Nothing
        curIndex = -1
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
