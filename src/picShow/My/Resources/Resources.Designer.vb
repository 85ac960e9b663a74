Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images of picShow's own dialogs, read from "picShow.Resources".
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("picShow.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CylaZa02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CylaZa02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Warn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Warn"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Glossy_Black() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Glossy Black"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OKSquare40Shadow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OKSquare40Shadow"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CancelSquare40Shadow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CancelSquare40Shadow"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
