Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the resources in Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Sodium_Hypochlorite_Decomposition.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property hsls() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("hsls"), Global.System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property NaOCl_Decomposition_User_Guide() As Byte()
            Get
                Return CType(ResourceManager.GetObject("NaOCl_Decomposition_User_Guide"), Byte())
            End Get
        End Property

        Friend ReadOnly Property Sodium_Hypochlorite_Handbook() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Sodium_Hypochlorite_Handbook"), Byte())
            End Get
        End Property
    End Module
End Namespace
