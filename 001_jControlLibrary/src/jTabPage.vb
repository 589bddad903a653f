''' <summary>
''' A TabPage that records table and grouping metadata and finds its IjControl inputs by column
''' name, control name or tag, so that values can be read and written through IjControl. Two lazily
''' built caches come from the same recursive walk in GetAllControls. Ctrls is an array used by
''' FindCtrl and the value helpers, and a ButtonType-keyed dictionary serves GetButton. Controls
''' added after a cache has been filled with any entries are not seen.
''' </summary>
Public Class jTabPage
    Inherits TabPage
    Private _jButtons As Dictionary(Of ButtonType, jButton)

    Private Sub PopulateButtonsDictionary()
        _jButtons = New Dictionary(Of ButtonType, jButton)
        Dim l As New List(Of System.Windows.Forms.Control)
        GetAllControls(Me, l)
        For Each jButton As jButton In l.OfType(Of jButton)
            ' Dictionary.Add throws ArgumentException if two buttons on the page share a
            ' ButtonType.
            _jButtons.Add(jButton.ButtonType, jButton)
        Next
    End Sub

    Public Function GetButton(buttonType As ButtonType) As jButton
        ' The dictionary is built on the first call only, and even an empty result is kept, so
        ' buttons added later are never picked up.
        If IsNothing(_jButtons) Then
            PopulateButtonsDictionary()
        End If
        If _jButtons.ContainsKey(buttonType) Then
            Return _jButtons(buttonType)
        Else
            Return Nothing
        End If
    End Function

    Public Property TableName As String
    Public Property TabGroup As TabGroup
    Public Property TabLevel As TabLevel
    Public Property IsRestricted As Boolean
    Public Property IsMainTab As Boolean
    Public Property HasErrors As Boolean

    Public Function TrySetCtrlValue(colName As String, propertyName As String, value As Object) As Boolean
        ' Returns true if colName is found in this tab and if propertyName is valid for the control and if the assignment succeeds.
        Dim ctrl = FindCtrl(colName, CtrlSearchBy.ColumnName)
        If IsNothing(ctrl) Then Return False
        ' HasProperty needs the exact case of propertyName, even though SetValue would match it
        ' ignoring case.
        If jReflection.HasProperty(ctrl, propertyName) = False Then Return False
        Try
            jReflection.SetValue(ctrl, propertyName, value)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            Return False
        End Try
        Return True
    End Function

    Public Function TrySetCtrlValue(colNames As String(), value As Object) As Boolean
        ' Tries the names in order and sets only the first control found, so later names are
        ' ignored once one matches.
        For Each colName As String In colNames
            Dim ctrl = FindCtrl(colName, CtrlSearchBy.ColumnName)
            If IsNothing(ctrl) = False Then
                ' FindCtrl by column name only returns IjControl instances, so this cast holds.
                DirectCast(ctrl, IjControl).Value = value
                Return True
            End If
        Next
        Return False
    End Function

    Public Function TryGetCtrlValue(colName As String, ByRef value As Object) As Boolean
        Dim ctrl = FindCtrl(colName, CtrlSearchBy.ColumnName)
        If IsNothing(ctrl) Then Return False
        ' Reads DBValue rather than Value, so the caller gets the database form of the control's
        ' value.
        value = DirectCast(ctrl, IjControl).DBValue()
        Return True
    End Function

    Public Function GetCtrlValue(colName As String) As String
        Dim ctrl = FindCtrl(colName, CtrlSearchBy.ColumnName)
        If IsNothing(ctrl) Then Return Nothing
        ' Returns the database value as a string through CStr, or Nothing when no control matches
        ' the column name.
        Return CStr(DirectCast(ctrl, IjControl).DBValue())
    End Function

    Public Function TryGetCtrlValue(colNames As String(), ByRef value As Object) As Boolean
        For Each colName As String In colNames
            Dim ctrl = FindCtrl(colName, CtrlSearchBy.ColumnName)
            If IsNothing(ctrl) = False Then
                ' Uses the same first-match order as the array overload of TrySetCtrlValue, and
                ' leaves value untouched when no name matches.
                value = DirectCast(ctrl, IjControl).DBValue
                Return True
            End If
        Next
        Return False
    End Function

    <DebuggerStepThrough()>
    Public Sub GetAllControls(parentCtrl As System.Windows.Forms.Control, lstCtrls As List(Of System.Windows.Forms.Control))
        For Each ctrl As System.Windows.Forms.Control In parentCtrl.Controls
            ' An IjControl, jButton or LinkLabel is collected and not searched further. Any other
            ' control with children is searched recursively, so inputs nested in panels are found.
            If TypeOf ctrl Is IjControl OrElse TypeOf ctrl Is jButton OrElse TypeOf ctrl Is LinkLabel Then
                lstCtrls.Add(ctrl)
            ElseIf ctrl.Controls.Count > 0 Then
                GetAllControls(ctrl, lstCtrls)
            End If
        Next
    End Sub

    <DebuggerStepThrough()>
    Public Function GetAlljControls() As List(Of System.Windows.Forms.Control)
        Dim l As New List(Of System.Windows.Forms.Control)
        GetAllControls(Me, l)
        Return l
    End Function

    <DebuggerStepThrough()>
    Public Function FindCtrl(strValue As String, searchBy As CtrlSearchBy) As System.Windows.Forms.Control
        Dim objControls As IEnumerable(Of IjControl) = Nothing
        Select Case searchBy
            Case CtrlSearchBy.ColumnName
                ' Searches the Ctrls cache, which is filled on first use.
                objControls = From objControl As IjControl In Ctrls.OfType(Of IjControl) Where String.Equals(objControl.ColumnName, strValue, StringComparison.OrdinalIgnoreCase)
            Case CtrlSearchBy.Name
                objControls = From objControl As IjControl In Ctrls.OfType(Of IjControl) Where String.Equals(DirectCast(objControl, System.Windows.Forms.Control).Name, strValue, StringComparison.OrdinalIgnoreCase)
            Case CtrlSearchBy.Tag
                ' Only controls that pass jClass.HasValidTag are compared, and their Tag text is
                ' trimmed before matching.
                objControls = From objControl As IjControl In Ctrls.OfType(Of IjControl) Where jClass.HasValidTag(objControl) AndAlso String.Equals(CStr(DirectCast(objControl, System.Windows.Forms.Control).Tag).Trim(), strValue, StringComparison.OrdinalIgnoreCase)
            Case Else
                ' Any other search mode throws NotImplementedException.
                Throw New NotImplementedException
        End Select
        ' When several controls match, the first in walk order is returned.
        If objControls.Any() Then Return DirectCast(objControls.First(), System.Windows.Forms.Control)
        Return Nothing
    End Function

    Public ReadOnly Property Ctrls As System.Windows.Forms.Control()
        Get
            ' The array is rebuilt only while it is Nothing or empty, so once it holds any control
            ' it is reused unchanged.
            If IsNothing(_Controls) OrElse _Controls.Count = 0 Then
                _Controls = GetAlljControls.ToArray()
            End If
            Return _Controls
        End Get
    End Property
    Private _Controls As System.Windows.Forms.Control()

End Class
