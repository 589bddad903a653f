Imports System.Reflection
Imports System.Runtime.CompilerServices

Public Module ControlExtensions
    ''' <summary>
    ''' DoubleBuffered is a protected member, so it is reached through reflection.
    ''' </summary>
    <Extension()>
    Public Sub DoubleBuffer(ctrl As Control)
        GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(ctrl, True)
    End Sub
End Module
