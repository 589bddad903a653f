' Wraps NumericUpDown as an IjControl so that it can stand for a database column described by a
' clsColumnInfo. The validation properties all read from ColumnInfo and fall back to False, zero
' or an empty string while it is unset, so ColumnInfo must be assigned before they mean anything.
' Value accepts any object, converts it to Decimal and falls back to Minimum. The base control's
' ValueChanged is re-raised through the interface event so that callers working through IjControl
' see changes.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Microsoft.VisualBasic

Public Class jNumericUpDown
    Inherits NumericUpDown

    Implements IjControl

    ''' <summary>
    ''' Shadows the base event so that subscribers through IjControl receive the notices forwarded
    ''' by Me_ValueChanged.
    ''' </summary>
    Public Shadows Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Implements IjControl.ValueChanged

    Private _ColumnInfo As clsColumnInfo
    Private _ColumnName As String

    Public Sub New()
        MyBase.New()
    End Sub

#Region " ColumnInfo "
    Public Property ColumnInfo As clsColumnInfo Implements IjControl.ColumnInfo
        Set(value As clsColumnInfo)
            Me._ColumnInfo = value
        End Set
        Get
            Return _ColumnInfo
        End Get
    End Property
#End Region

#Region " ColumnName "
    Public Property ColumnName As String Implements IjControl.ColumnName
        Set(value As String)
            _ColumnName = value
        End Set
        Get
            Return _ColumnName
        End Get
    End Property
#End Region

#Region " HasLeadingZeros "
    Public ReadOnly Property HasLeadingZeros As Boolean Implements IjControl.HasLeadingZeros
        Get
            ' Returns False when no ColumnInfo is set, as well as when ColumnInfo says there are
            ' no leading zeros.
            If IsNothing(_ColumnInfo) OrElse _ColumnInfo.HasLeadingZeros = False Then
                Return False
            End If
            Return True
        End Get
    End Property
#End Region

#Region " IsRequired "
    Public ReadOnly Property IsRequired As Boolean Implements IjControl.IsRequired
        Get
            If IsNothing(_ColumnInfo) OrElse _ColumnInfo.IsRequired = False Then
                Return False
            End If
            Return True
        End Get
    End Property
#End Region

#Region " MaxLen "
    Public ReadOnly Property MaxLen As Integer Implements IjControl.MaxLen
        Get
            ' Nothing converts to 0 for an Integer, so a control without ColumnInfo reports a
            ' MaxLen of 0.
            If IsNothing(Me._ColumnInfo) Then Return Nothing
            Return _ColumnInfo.MaxLen
        End Get
    End Property
#End Region

#Region " RegexErrorMsg "
    Public ReadOnly Property RegexErrorMsg As String Implements IjControl.RegexErrorMsg
        Get
            If IsNothing(Me._ColumnInfo) Then Return ""
            Return _ColumnInfo.RegexErrorMsg
        End Get
    End Property
#End Region

#Region " RegexPattern "
    Public ReadOnly Property RegexPattern As String Implements IjControl.RegexPattern
        Get
            If IsNothing(Me._ColumnInfo) Then Return ""
            Return _ColumnInfo.RegexPattern
        End Get
    End Property
#End Region

#Region " StaticValue "
    Public ReadOnly Property StaticValue As Boolean Implements IjControl.StaticValue
        Get
            ' Always False for this control, whatever ColumnInfo holds.
            Return False
        End Get
    End Property
#End Region

#Region " Value "

    Public Shadows Property Value As Object Implements IjControl.Value
        Get
            Return MyBase.Value
        End Get
        Set(val As Object)
            ' Nothing is replaced by Minimum before parsing, so assigning Nothing resets the
            ' control to its lower bound.
            If IsNothing(val) Then
                val = Minimum
            End If
            Dim decNewValue As Decimal

            ' The value goes through its string form, so "12.5" or 12.5 become 12.5D while "abc"
            ' falls back to Minimum. A parsed number outside Minimum..Maximum is rejected by the
            ' base NumericUpDown with an ArgumentOutOfRangeException.
            If Decimal.TryParse(CStr(val), decNewValue) = True Then
                MyBase.Value = decNewValue
            Else
                MyBase.Value = Minimum
            End If
        End Set

    End Property
#End Region

#Region " DBValue "
    ' DBValue is the Value property translated for meaningful storage in and retrieval from, a database.
    Public Function DBValue() As Object Implements IjControl.DBValue
        ' Returns the boxed Decimal unchanged, because no translation is applied for this control
        ' type.
        Return Value
    End Function
#End Region

    Protected Sub Me_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ValueChanged
        ' Passes the base sender and arguments through unchanged.
        RaiseEvent ValueChanged(sender, e)
    End Sub

End Class
