''' <summary>
''' Reports whether a control's Tag holds text other than blanks.
''' </summary>
Public Class jClass
    Public Shared Function HasValidTag(ctrl As Control) As Boolean
        ' AndAlso skips CStr when Tag is Nothing; whitespace-only text fails.
        Return IsNothing(ctrl.Tag) = False AndAlso String.IsNullOrWhiteSpace(CStr(ctrl.Tag)) = False
    End Function
End Class
