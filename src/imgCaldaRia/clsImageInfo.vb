''' <summary>
''' What pelroriaImg.ImageInfo reads of an image. A file that could not be read gives an instance
''' with every value at its default.
''' </summary>
Public Class clsImageInfo
    Public Property Height As Int32
    Public Property Width As Int32
    Public Property HorizontalResolution As Single
    Public Property VerticalResolution As Single
    Public Property PageCount As Int32
    Public Property PixelFormat As Drawing.Imaging.PixelFormat
End Class
