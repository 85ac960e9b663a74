Imports imgCaldaRia

' pelroriaImg on images the tests make, then the rules its helpers rest on.
Public Class ImgCaldaRiaTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder under a 32-digit GUID name, so instances do not
    ''' share files. The constructor creates the folder, and Dispose deletes it with everything in
    ''' it.
    ''' </summary>
    Private ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), "imgTests" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(sDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(sDir, True)
    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the given size, cleared to one colour. It is 24bpp RGB unless ePF
    ''' says otherwise, and the caller owns it.
    ''' </summary>
    Private Shared Function Filled(iWidth As Integer, iHeight As Integer, oColor As Color, Optional ePF As PixelFormat = PixelFormat.Format24bppRgb) As Bitmap
        Dim bmp As New Bitmap(iWidth, iHeight, ePF)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(oColor)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Saves bmp as a PNG under a fresh name in sDir and returns the path. bmp stays with the
    ''' caller.
    ''' </summary>
    Private Function SavedPng(bmp As Bitmap) As String
        Dim sFile As String = Path.Combine(sDir, Guid.NewGuid.ToString("N") & ".png")
        bmp.Save(sFile, ImageFormat.Png)
        Return sFile
    End Function

    ''' <summary>
    ''' Builds a fresh path only and creates no file, so the code under test never finds its target
    ''' already there.
    ''' </summary>
    Private Function Target(sExt As String) As String
        Return Path.Combine(sDir, Guid.NewGuid.ToString("N") & sExt)
    End Function

    ''' <summary>A black 1bpp bitmap: bit 1 is white in its palette.</summary>
    Private Shared Function Bit(bmp As Bitmap, iX As Integer, iY As Integer) As Boolean
        Dim bd As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format1bppIndexed)
        ' Rows lie Stride bytes apart and hold eight pixels a byte, so pixel 20 of row 3 is in
        ' byte 3 × Stride + 2.
        Dim b As Byte = Runtime.InteropServices.Marshal.ReadByte(bd.Scan0, iY * bd.Stride + (iX >> 3))
        ' Unlocked before returning, so the code under test or the next Bit call can lock the same
        ' bitmap again.
        bmp.UnlockBits(bd)
        ' The leftmost pixel of a byte is its top bit. For pixel 20, 20 And 7 = 4 and &H80 >> 4 =
        ' &H08.
        Return (b And (&H80 >> (iX And 7))) <> 0
    End Function

    ''' <summary>
    ''' libgdiplus cannot add pages to a TIFF, so this writes one by hand: a red 20 x 10 page and a
    ''' blue 30 x 15 page, uncompressed 8-bit RGB.
    ''' </summary>
    Private Shared Function TwoPageTiff() As Byte()
        Dim oStream As New MemoryStream()
        Dim w As New BinaryWriter(oStream)
        ' II marks little-endian order, which matches BinaryWriter. Then come 42 and offset 8 of
        ' the first directory, which starts right after these 8 header bytes.
        w.Write(Text.Encoding.ASCII.GetBytes("II")) : w.Write(CShort(42)) : w.Write(8)
        Dim aPages = {New With {.W = 20, .H = 10, .Rgb = New Byte() {255, 0, 0}}, New With {.W = 30, .H = 15, .Rgb = New Byte() {0, 0, 255}}}
        For iPage As Integer = 0 To 1
            Dim p = aPages(iPage)
            Dim iIfd As Integer = CInt(oStream.Position)
            ' The three BitsPerSample values follow the directory: 2 bytes of count, 10 entries of
            ' 12 bytes and a 4-byte next offset. For the first page that is 8 + 126 = 134.
            Dim iBits As Integer = iIfd + 2 + 10 * 12 + 4
            ' Pixels follow the three 2-byte BitsPerSample values: 134 + 6 = 140 on the first
            ' page.
            Dim iData As Integer = iBits + 6
            ' The first page points just past its own pixels, 140 + 20 × 10 × 3 = 740, where the
            ' second directory gets written. 0 ends the chain after the second page.
            Dim iNext As Integer = If(iPage = 0, iData + p.W * p.H * 3, 0)
            ' The tags give width, height, BitsPerSample offset, no compression, RGB, strip
            ' offset, 3 samples, one strip of all rows, its byte count and chunky layout. Type 3
            ' is SHORT and type 4 is LONG.
            Dim aTags(,) As Integer = {{256, 3, 1, p.W}, {257, 3, 1, p.H}, {258, 3, 3, iBits}, {259, 3, 1, 1}, {262, 3, 1, 2},
                                      {273, 4, 1, iData}, {277, 3, 1, 3}, {278, 3, 1, p.H}, {279, 4, 1, p.W * p.H * 3}, {284, 3, 1, 1}}
            w.Write(CShort(10))
            For i As Integer = 0 To 9
                w.Write(CShort(aTags(i, 0))) : w.Write(CShort(aTags(i, 1))) : w.Write(aTags(i, 2))
                ' A single SHORT is left-justified in the 4-byte value field, hence the 0 pad.
                ' LONGs and the BitsPerSample offset fill all 4 bytes.
                If aTags(i, 1) = 3 AndAlso aTags(i, 2) = 1 Then w.Write(CShort(aTags(i, 3))) : w.Write(CShort(0)) Else w.Write(aTags(i, 3))
            Next
            w.Write(iNext)
            w.Write(CShort(8)) : w.Write(CShort(8)) : w.Write(CShort(8))
            ' W × H copies of the triple leave the stream at iNext, ready for the second
            ' directory.
            For i As Integer = 1 To p.W * p.H
                w.Write(p.Rgb)
            Next
        Next
        Return oStream.ToArray
    End Function

    ''' <summary>
    ''' Alpha is ignored; only the three colour channels are checked.
    ''' </summary>
    Private Shared Function IsWhite(c As Color) As Boolean
        Return c.R = 255 AndAlso c.G = 255 AndAlso c.B = 255
    End Function

    <Fact>
    Public Sub CropImageFileWhitesOrCutsTheBorder()
        Dim sSource As String = SavedPng(Filled(100, 80, Color.Black))
        Dim sKept As String = Target(".tif"), sCut As String = Target(".tif")

        ' The rectangle spans x 10 to 59 and y 20 to 59. By default the page keeps its 100 × 80
        ' size, and only pixels outside the rectangle turn white.
        Assert.True(pelroriaImg.CropImage(sSource, sKept, New Rectangle(10, 20, 50, 40)))
        ' With False, only the 50 × 40 rectangle is written.
        Assert.True(pelroriaImg.CropImage(sSource, sCut, New Rectangle(10, 20, 50, 40), False))

        Using oKept As New Bitmap(sKept), oCut As New Bitmap(sCut)
            Assert.Equal(New Size(100, 80), oKept.Size)
            Assert.True(IsWhite(oKept.GetPixel(5, 5)))
            Assert.True(IsWhite(oKept.GetPixel(70, 40)))
            Assert.False(IsWhite(oKept.GetPixel(30, 40)))
            Assert.Equal(New Size(50, 40), oCut.Size)
            Assert.False(IsWhite(oCut.GetPixel(25, 20)))
        End Using
        ' A crop past the right edge keeps the part inside the page.
        Dim sPast As String = Target(".tif")
        ' x 60 to 139 is clipped to 60 to 99, so the cut is 40 wide and keeps its 30 rows.
        Assert.True(pelroriaImg.CropImage(sSource, sPast, New Rectangle(60, 10, 80, 30), False))
        Using oPast As New Bitmap(sPast)
            Assert.Equal(New Size(40, 30), oPast.Size)
        End Using
        Assert.True(File.Exists(sSource))
    End Sub

    <Fact>
    Public Sub CropImageInMemoryOneBitAndColour()
        ' A new 1bpp bitmap holds only zero bits, which read as black.
        Dim bmp1 As New Bitmap(64, 16, PixelFormat.Format1bppIndexed)
        Dim oCrop1 As Bitmap = pelroriaImg.CropImage(bmp1, New Rectangle(16, 0, 16, 16))
        Assert.Equal(PixelFormat.Format1bppIndexed, oCrop1.PixelFormat)
        ' The full 64-pixel width is kept. Columns 0 and 40, outside x 16 to 31, turn white, while
        ' column 20 inside stays black.
        Assert.True(Bit(oCrop1, 0, 8))
        Assert.False(Bit(oCrop1, 20, 8))
        Assert.True(Bit(oCrop1, 40, 8))
        Assert.False(Bit(bmp1, 0, 8))

        ' With False, a colour bitmap is cut to the 10 × 10 rectangle and keeps its red.
        Dim oColour As Bitmap = pelroriaImg.CropImage(Filled(40, 30, Color.Red), New Rectangle(10, 10, 10, 10), False)
        Assert.Equal(New Size(10, 10), oColour.Size)
        Assert.Equal(Color.Red.ToArgb, oColour.GetPixel(5, 5).ToArgb)
    End Sub

    <Fact>
    Public Sub CropImageIsCappedAtTheImageEdge()
        ' x 90 to 389 is clipped to 90 to 99, and y -5 to 294 to 0 to 79, giving 10 × 80.
        Dim oCut As Bitmap = pelroriaImg.CropImage(Filled(100, 80, Color.Black), New Rectangle(90, -5, 300, 300), False)
        Assert.Equal(New Size(10, 80), oCut.Size)
    End Sub

    <Fact>
    Public Sub WhiteOutFileAndBitmap()
        Dim sSource As String = SavedPng(Filled(40, 30, Color.Black))
        Dim sOut As String = Target(".tif")
        ' Pixel 10,10 lies inside x 5 to 14 and turns white, while 20,20 stays black.
        Assert.True(pelroriaImg.WhiteOut(sSource, sOut, New Rectangle(5, 5, 10, 10)))
        Using oOut As New Bitmap(sOut)
            Assert.True(IsWhite(oOut.GetPixel(10, 10)))
            Assert.False(IsWhite(oOut.GetPixel(20, 20)))
        End Using

        ' x 0 to 9 is whitened over all 30 rows. 9,29 is the last pixel inside and 10,0 the first
        ' outside.
        Dim oWhited As Bitmap = pelroriaImg.WhiteOut(Filled(40, 30, Color.Black), New Rectangle(0, 0, 10, 30))
        Assert.True(IsWhite(oWhited.GetPixel(9, 29)))
        Assert.False(IsWhite(oWhited.GetPixel(10, 0)))
    End Sub

    <Fact>
    Public Sub OneBitWhiteOutIsRoundedToWholeBytes()
        ' Left 10 starts at byte 2 (pixel 16); a right edge at 28 rounds down to pixel 24.
        Dim oWhited As Bitmap = pelroriaImg.WhiteOut(New Bitmap(40, 2, PixelFormat.Format1bppIndexed), New Rectangle(10, 0, 18, 1))
        ' Only byte 2, pixels 16 to 23, turns white. Pixels 15 and 24 stay black, and row 1 lies
        ' outside the one-row rectangle.
        Assert.False(Bit(oWhited, 15, 0))
        Assert.True(Bit(oWhited, 16, 0))
        Assert.True(Bit(oWhited, 23, 0))
        Assert.False(Bit(oWhited, 24, 0))
        Assert.False(Bit(oWhited, 20, 1))

        ' A right edge more than four pixels past a byte boundary rounds up, and Left 0 starts at 0.
        Dim oUp As Bitmap = pelroriaImg.WhiteOut(New Bitmap(40, 1, PixelFormat.Format1bppIndexed), New Rectangle(0, 0, 30, 1))
        ' Right edge 30 is 6 past 24, so pixels 0 to 31 turn white.
        Assert.True(Bit(oUp, 0, 0))
        Assert.True(Bit(oUp, 31, 0))
        Assert.False(Bit(oUp, 32, 0))

        ' Any left edge on a byte boundary starts at its own byte.
        Dim oOnByte As Bitmap = pelroriaImg.WhiteOut(New Bitmap(64, 1, PixelFormat.Format1bppIndexed), New Rectangle(16, 0, 32, 1))
        ' Edges 16 and 48 fall on byte boundaries, so exactly pixels 16 to 47 turn white.
        Assert.False(Bit(oOnByte, 15, 0))
        Assert.True(Bit(oOnByte, 16, 0))
        Assert.True(Bit(oOnByte, 47, 0))
        Assert.False(Bit(oOnByte, 48, 0))
    End Sub

    <Fact>
    Public Sub ConvertTo1bppTestAndIsBlack()
        Dim bmp As Bitmap = Filled(16, 2, Color.Black, PixelFormat.Format32bppArgb)
        ' The left half of row 0 becomes white and the left half of row 1 becomes 200, 100, 50.
        ' The right halves stay black.
        For iX As Integer = 0 To 7
            bmp.SetPixel(iX, 0, Color.White)
            bmp.SetPixel(iX, 1, Color.FromArgb(200, 100, 50))
        Next
        Dim o1bpp As Bitmap = pelroriaImg.ConvertTo1bpp(bmp)
        Assert.Equal(PixelFormat.Format1bppIndexed, o1bpp.PixelFormat)
        ' At the default threshold, white gives a set bit, black a clear one, and the 200, 100, 50
        ' pixel comes out black.
        Assert.True(Bit(o1bpp, 3, 0))
        Assert.False(Bit(o1bpp, 12, 0))
        Assert.False(Bit(o1bpp, 3, 1))
        ' A threshold of 0.4 turns that same pixel white.
        Assert.True(Bit(pelroriaImg.ConvertTo1bpp(bmp, 0.4), 3, 1))

        Dim oGrey As Bitmap = pelroriaImg.Test(Filled(2, 2, Color.Red))
        ' Test is expected to turn pure red into grey 76 in every channel.
        Assert.Equal(Color.FromArgb(76, 76, 76).ToArgb, oGrey.GetPixel(1, 1).ToArgb)

        ' On a 1 × 1 bitmap, grey 128 and pure red count as black, but grey 150 does not.
        Assert.True(pelroriaImg.IsBlack(0, 0, Filled(1, 1, Color.FromArgb(128, 128, 128))))
        Assert.False(pelroriaImg.IsBlack(0, 0, Filled(1, 1, Color.FromArgb(150, 150, 150))))
        Assert.True(pelroriaImg.IsBlack(0, 0, Filled(1, 1, Color.Red)))
    End Sub

    <Fact>
    Public Sub GetPageAndGetPageCountOfAMultiPageImage()
        Dim sFile As String = Target(".tif")
        File.WriteAllBytes(sFile, TwoPageTiff())
        Assert.Equal(2, pelroriaImg.GetPageCount(sFile))
        Assert.NotNull(pelroriaImg.GetPage(sFile, 1))
        ' libgdiplus clones the first page whichever is active, so the page is read off the source,
        ' which GetPage leaves on the chosen frame.
        Dim oSource As Image = Image.FromFile(sFile)
        Assert.NotNull(pelroriaImg.GetPage(oSource, 1))
        ' Index 1 is the second page, the blue 30 × 15 one, so pages count from 0.
        Assert.Equal(New Size(30, 15), oSource.Size)
        Assert.Equal(Color.Blue.ToArgb, New Bitmap(oSource).GetPixel(5, 5).ToArgb)
        ' Image.FromFile holds the file until disposed, and Dispose must then delete the folder.
        oSource.Dispose()
    End Sub

    <Fact>
    Public Sub CutAndBlowUpFromFileAndImage()
        Dim bmp As Bitmap = Filled(100, 80, Color.White)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.FillRectangle(Brushes.Black, 0, 0, 20, 10)
        End Using
        ' 100 / 20 = 5 and 5 x 10 = 50 fits in 80: the cut grows five times.
        Dim oFromImage As Bitmap = pelroriaImg.CutAndBlowUp(bmp, New Rectangle(0, 0, 20, 10), False)
        Assert.Equal(New Size(100, 50), oFromImage.Size)
        ' 90,45 lies near the far corner of the 100 × 50 result and is still black.
        Assert.Equal(Color.Black.ToArgb, oFromImage.GetPixel(90, 45).ToArgb)

        Dim oFromFile As Bitmap = pelroriaImg.CutAndBlowUp(SavedPng(bmp), New Rectangle(0, 0, 20, 10))
        ' By default, the file form draws the enlarged cut on a canvas of the source's 100 × 80
        ' size.
        Assert.Equal(New Size(100, 80), oFromFile.Size)
        Assert.Equal(Color.Black.ToArgb, oFromFile.GetPixel(50, 25).ToArgb)
        ' Row 70 lies below the 50 rows the cut fills, so its alpha is 0.
        Assert.Equal(0, oFromFile.GetPixel(50, 70).A)
    End Sub

    <Fact>
    Public Sub BlowUpFactorIsRoundedToAWholeNumber()
        ' 100 / 30 is 3.33: the factor is 3. A tall cut takes its factor from the height: 80 / 40 = 2.
        Assert.Equal(New Size(90, 30), pelroriaImg.CutAndBlowUp(Filled(100, 80, Color.Red), New Rectangle(0, 0, 30, 10)).Size)
        ' Width alone would allow 100 / 10 = 10, but 40 × 10 rows would overflow 80, so the
        ' smaller factor gives 20 × 80.
        Assert.Equal(New Size(20, 80), pelroriaImg.CutAndBlowUp(Filled(100, 80, Color.Red), New Rectangle(0, 0, 10, 40)).Size)
        ' 100 / 60 is 1.67: the factor is 1, so the whole cut, to its black right edge, fits the file's canvas.
        Dim bmp As Bitmap = Filled(100, 80, Color.White)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.FillRectangle(Brushes.Black, 50, 0, 10, 40)
        End Using
        ' 55,20 lies in the black bar at x 50 to 59, unscaled at factor 1.
        Assert.Equal(Color.Black.ToArgb, pelroriaImg.CutAndBlowUp(SavedPng(bmp), New Rectangle(0, 0, 60, 40), False).GetPixel(55, 20).ToArgb)
    End Sub

    <Fact>
    Public Sub ImageInfoOfAFileAndOfAnImage()
        Dim oInfo As clsImageInfo = pelroriaImg.ImageInfo(SavedPng(Filled(30, 20, Color.Green)))
        Assert.Equal(30, oInfo.Width)
        Assert.Equal(20, oInfo.Height)
        Assert.Equal(1, oInfo.PageCount)

        Dim bmp As New Bitmap(7, 5, PixelFormat.Format1bppIndexed)
        ' Unequal resolutions prove that VerticalResolution reports the vertical one.
        bmp.SetResolution(150, 120)
        Dim oInMemory As clsImageInfo = pelroriaImg.ImageInfo(bmp)
        Assert.Equal(7, oInMemory.Width)
        Assert.Equal(120, oInMemory.VerticalResolution)
        Assert.Equal(PixelFormat.Format1bppIndexed, oInMemory.PixelFormat)
    End Sub

    <Fact>
    Public Sub ImageInfoOfAnUnreadableFileIsEmpty()
        Dim sFile As String = Target(".png")
        ' Text under a .png name gives zero sizes and pages rather than an exception. A file that
        ' does not exist gives the same.
        File.WriteAllText(sFile, "not an image")
        Dim oInfo As clsImageInfo = pelroriaImg.ImageInfo(sFile)
        Assert.Equal(0, oInfo.Width)
        Assert.Equal(0, oInfo.PageCount)
        Assert.Equal(0, pelroriaImg.ImageInfo(Path.Combine(sDir, "missing.png")).Height)
    End Sub

    <Fact>
    Public Sub SaveImageToTiffAndItsReplaceRules()
        Dim sFile As String = Target(".tif")
        Assert.True(pelroriaImg.SaveImage(Filled(12, 8, Color.Red, PixelFormat.Format32bppArgb), sFile))
        Dim abHead() As Byte = File.ReadAllBytes(sFile).Take(2).ToArray
        ' II is the little-endian TIFF byte-order mark.
        Assert.Equal("II", Text.Encoding.ASCII.GetString(abHead))

        ' The cast picks the Image overload. Without the replace flag, an existing target throws.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Function() pelroriaImg.SaveImage(CType(Filled(12, 8, Color.Blue), Image), sFile))
        Assert.Equal("File already exists", ex.Message)
        ' The refused save leaves the red file in place.
        Using oKept As New Bitmap(sFile)
            Assert.Equal(Color.Red.ToArgb, oKept.GetPixel(1, 1).ToArgb)
        End Using

        Assert.True(pelroriaImg.SaveImage(CType(Filled(12, 8, Color.Blue), Image), sFile, True))
        Using oReplaced As New Bitmap(sFile)
            Assert.Equal(Color.Blue.ToArgb, oReplaced.GetPixel(1, 1).ToArgb)
        End Using
        ' An empty target path also throws ApplicationException.
        Assert.Throws(Of ApplicationException)(Function() pelroriaImg.SaveImage(Filled(2, 2, Color.Blue), ""))
    End Sub

    <Fact>
    Public Sub RotateFixSkewAndRotateJpeg()
        ' libgdiplus crashes rotating a 24bpp bitmap that a Graphics has drawn on, so these are 32bpp.
        Dim bmp As Bitmap = Filled(40, 20, Color.White, PixelFormat.Format32bppArgb)
        bmp.SetPixel(0, 0, Color.Black)
        ' The black pixel at 0,0 ends at 19,0, the top-right of the 20 × 40 result, so ROTATE_90
        ' turns clockwise.
        Dim o90 As Bitmap = pelroriaImg.RotateImage(bmp, pelroriaImg.ROTATE_90)
        Assert.Equal(New Size(20, 40), o90.Size)
        Assert.Equal(Color.Black.ToArgb, o90.GetPixel(19, 0).ToArgb)
        Assert.Equal(New Size(20, 40), pelroriaImg.RotateImage(Filled(40, 20, Color.Red, PixelFormat.Format32bppArgb), pelroriaImg.ROTATE_270).Size)
        Assert.Equal(New Size(40, 20), pelroriaImg.RotateImage(CType(Filled(40, 20, Color.Red, PixelFormat.Format32bppArgb), Image), pelroriaImg.ROTATE_180).Size)

        Dim oSkewed As Bitmap = pelroriaImg.FixSkewAngle(Filled(100, 50, Color.Black), 2)
        ' Fixing skew by 2 grows the canvas both ways, and the top-right corner outside the turned
        ' black page is white.
        Assert.True(oSkewed.Width > 100 AndAlso oSkewed.Height > 50)
        Assert.True(IsWhite(oSkewed.GetPixel(oSkewed.Width - 1, 0)))

        Dim sJpeg As String = Target(".jpg")
        Assert.True(pelroriaImg.RotateJPEG(Filled(40, 20, Color.Red), sJpeg, EncoderValue.TransformRotate90))
        Assert.True(New FileInfo(sJpeg).Length > 0)
        ' A second call to the same path throws, as SaveImage does.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Function() pelroriaImg.RotateJPEG(Filled(4, 4, Color.Red), sJpeg, EncoderValue.TransformRotate90))
        Assert.Equal("File already exists", ex.Message)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(45)>
    <InlineData(360)>
    Public Sub RotationBySomethingOtherThanARightAngleIsRefused(iAngle As Integer)
        ' 0 and 360 are refused as well as 45.
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Function() pelroriaImg.RotateImage(Filled(4, 2, Color.Red), iAngle))
        Assert.Contains("Invalid Rotation Angle", ex.Message)
    End Sub

End Class
