' Extends DataGridView so that Delete and Escape raise events that depend on the state of the
' current row. Delete is raised only when the row is neither being edited nor flagged with cell
' errors, and Escape only when it is one or the other. Both checks read each cell's ErrorText,
' which HasErrors inspects and ClearErrors blanks.
Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class jDataGridView
    Inherits DataGridView
    Public Shadows Event EscapeKeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Shadows Event DeleteKeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
        ' With no current row (an empty grid or no selection) neither event is raised.
        If Me.CurrentRow Is Nothing Then Return MyBase.ProcessDataGridViewKey(e)
        ' e.Handled is set before each event is raised, so handlers receive the key already marked
        ' handled, and base key processing still runs afterwards either way.
        Select Case e.KeyCode
            Case Keys.Delete
                ' A dirty row or a row with cell errors gets no Delete event, and the key then
                ' goes only to base processing.
                If Me.IsCurrentRowDirty = False AndAlso Me.HasErrors(Me.CurrentRow) = False Then
                    e.Handled = True
                    RaiseEvent DeleteKeyPressed(Me, e)
                End If

            Case Keys.Escape
                If Me.IsCurrentRowDirty OrElse Me.HasErrors(Me.CurrentRow) Then
                    e.Handled = True
                    RaiseEvent EscapeKeyPressed(Me, e)
                End If
        End Select

        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    Public Shadows Function HasErrors() As Boolean
        ' Returns True as soon as any row has a cell with error text, so an empty grid gives
        ' False.
        For Each row As DataGridViewRow In Me.Rows
            If Me.HasErrors(row) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Shadows Function HasErrors(row As DataGridViewRow) As Boolean
        For Each cell As DataGridViewCell In row.Cells
            ' Any non-empty ErrorText counts as an error, and both Nothing and an empty string are
            ' treated as no error.
            If Not String.IsNullOrEmpty(cell.ErrorText) Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Sub ClearErrors()
        ' RowCount includes the new-row placeholder when AllowUserToAddRows is on, so its cells
        ' are cleared too.
        For i As Integer = 0 To Me.RowCount - 1
            For Each cell As DataGridViewCell In Me.Rows.Item(i).Cells
                cell.ErrorText = String.Empty
            Next
        Next

    End Sub

End Class
