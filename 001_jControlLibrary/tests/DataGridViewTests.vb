' Mono's WinForms is not safe to drive from several threads: the test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class DataGridViewTests
    ''' <summary>
    ''' Reaches the grid's key handling as a key press does.
    ''' </summary>
    Private Class KeyedGrid
        Inherits jDataGridView
        Public Sub Press(key As Keys)
            ProcessDataGridViewKey(New KeyEventArgs(key))
        End Sub
    End Class

    Private Function ShowGrid(form As Form) As KeyedGrid
        Dim grid As New KeyedGrid With {.AllowUserToAddRows = False}
        grid.Columns.Add("Name", "Name")
        grid.Rows.Add("a")
        grid.Rows.Add("b")
        form.Controls.Add(grid)
        form.Show()
        grid.CurrentCell = grid.Rows(0).Cells(0)
        Return grid
    End Function

    <Fact>
    Public Sub DeleteOnACleanRowAndEscapeOnARowWithErrorsRaiseTheirEvents()
        Using form As New Form()
            Dim grid As KeyedGrid = ShowGrid(form)
            Dim raised As New List(Of String)
            AddHandler grid.DeleteKeyPressed, Sub(s, e) raised.Add("Delete")
            AddHandler grid.EscapeKeyPressed, Sub(s, e) raised.Add("Escape")
            grid.Press(Keys.Delete)
            grid.Press(Keys.Escape)
            grid.Rows(0).Cells(0).ErrorText = "bad"
            grid.Press(Keys.Delete)
            grid.Press(Keys.Escape)
            Assert.Equal({"Delete", "Escape"}, raised)
            ' With no rows there is no current row, and neither key raises its event.
            grid.Rows.Clear()
            grid.Press(Keys.Delete)
            grid.Press(Keys.Escape)
            Assert.Equal({"Delete", "Escape"}, raised)
        End Using
    End Sub

    <Fact>
    Public Sub HasErrorsLooksAtCellsOnlyAndClearErrorsEmptiesThem()
        Using form As New Form()
            Dim grid As KeyedGrid = ShowGrid(form)
            grid.Rows(1).ErrorText = "row error"
            Assert.False(grid.HasErrors())
            grid.Rows(1).Cells(0).ErrorText = "cell error"
            Assert.True(grid.HasErrors())
            Assert.False(grid.HasErrors(grid.Rows(0)))
            grid.ClearErrors()
            Assert.False(grid.HasErrors())
        End Using
    End Sub
End Class
