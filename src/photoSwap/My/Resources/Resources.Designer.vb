Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The images of the slideshow and its control bar, read from "photoSwap.Resources".
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("photoSwap.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CylaZa02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CylaZa02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GlossyBlack() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GlossyBlack"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus05_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus05_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus05_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus05_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus05_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus05_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus10_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus10_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus10_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus10_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus10_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus10_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus20_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus20_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus20_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus20_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinus20_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinus20_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinusSign01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinusSign01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinusSign02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinusSign02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMinusSign03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMinusSign03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMute01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMute01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SMute02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SMute02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SNext_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SNext_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SNext_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SNext_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SNext_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SNext_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlay01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlay01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlay02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlay02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlay03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlay03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus05_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus05_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus05_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus05_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus05_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus05_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus10_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus10_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus10_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus10_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus10_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus10_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus20_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus20_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus20_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus20_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlus20_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlus20_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlusSign01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlusSign01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlusSign02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlusSign02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPlusSign03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPlusSign03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPrevious_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPrevious_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPrevious_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPrevious_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SPrevious_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SPrevious_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SRestart_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SRestart_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SRestart_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SRestart_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SRestart_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SRestart_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SSkipSong_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SSkipSong_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SSkipSong_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SSkipSong_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SSkipSong_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SSkipSong_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SSpeedDown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SSpeedDown"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SSpeedUp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SSpeedUp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SStop_01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SStop_01"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SStop_02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SStop_02"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SStop_03() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SStop_03"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume000() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume000"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume010() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume010"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume020() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume020"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume030() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume030"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume040() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume040"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume050() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume050"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume060() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume060"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume070() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume070"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume080() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume080"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume090() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume090"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SVolume100() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SVolume100"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cylaZaStripe() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cylaZaStripe"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panBottomCenter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panBottomCenter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panBottomLeft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panBottomLeft"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panBottomRight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panBottomRight"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panCenter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panCenter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panLeftCenter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panLeftCenter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panRightCenter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panRightCenter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panTopCenter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panTopCenter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panTopLeft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panTopLeft"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panTopRight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panTopRight"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
