' Image-editing helpers on System.Drawing bitmaps for scanned pages: blanking areas outside or
' inside a rectangle, converting between pixel formats, enlarging a region, rotating or deskewing,
' reading pages and image properties, and saving compressed output. The file-based CropImage and
' WhiteOut copy the source to a temp file and load it. They convert anything that is not 1bpp to
' 24- or 32-bit colour, lock the bits and call the private WhiteOut*Rectangle writers. They then
' unlock, save through an encoder picked by position with CCITT4 or LZW compression, and delete
' the temp copy. The raw writers and WhiteOutPixel only work on BitmapData already locked
' read-write in the matching format, and the bits must be unlocked again before Clone or Save. All
' members are Shared and no state is kept between calls, but ownership differs by method: some
' dispose or modify the bitmap they are given, others work on a clone.
Imports CommonLibrary.modCommon
Imports System.Drawing

Public Class pelroriaImg
    ''' <summary>
    ''' These three values are the only angles RotateImage accepts; any other Int32, including 0 or
    ''' 360, makes it throw.
    ''' </summary>
    Public Const ROTATE_90 As Int32 = 90
    Public Const ROTATE_180 As Int32 = 180
    Public Const ROTATE_270 As Int32 = 270

#Region "CropImage"
    ''' <summary>
    ''' Loads sSource and paints everything outside rectCrop, setting bits for 1bpp images and white
    ''' for other formats. It can then trim the bitmap to rectCrop before writing the result to
    ''' sOutputPath. Returns True only when sOutputPath exists after the save; errors are rethrown
    ''' rather than reported as False.
    ''' </summary>
    Public Shared Function CropImage(ByVal sSource As String, ByVal sOutputPath As String, ByVal rectCrop As Drawing.Rectangle, Optional ByVal bKeepBorder As Boolean = True) As Boolean
        Dim b As Boolean = False
        Try
            '-- Open bmp from file
            Dim bmpSrc As Drawing.Bitmap
            Dim sTmpSrc As String
            Dim sFldr As String = TempFolder()
            ' An empty name from fnGetNextFreeFileName is treated as failure and turned into an
            ' exception before anything is read.
            sTmpSrc = fnGetNextFreeFileName("~idsQCTmp", sFldr, "TIF")
            If sTmpSrc.Length = 0 Then
                Throw New ApplicationException("Unable to create temp file.")
            Else
                ' Work happens on a copy, so the bitmap opened by FromFile keeps the temp file
                ' open rather than sSource for as long as it exists.
                System.IO.File.Copy(sSource, sTmpSrc)
                bmpSrc = Drawing.Image.FromFile(sTmpSrc)

                '-- Check input values
                If rectCrop.X < 0 Then rectCrop.X = 0
                If rectCrop.Y < 0 Then rectCrop.Y = 0
                ' Width and Height are cut so the rectangle ends at the image edge: on a 100x80
                ' image, (10, 5, 200, 50) becomes (10, 5, 90, 50). A negative X or Y is raised to
                ' 0 with Width and Height unchanged.
                If rectCrop.Width > bmpSrc.Width - rectCrop.X Then rectCrop.Width = bmpSrc.Width - rectCrop.X
                If rectCrop.Height > bmpSrc.Height - rectCrop.Y Then rectCrop.Height = bmpSrc.Height - rectCrop.Y

                ' The 1bpp branch edits bits in the loaded format; every other format is first
                ' converted to 24bppRgb so WhiteOut24bppRectangle can assume three bytes per
                ' pixel.
                Select Case bmpSrc.PixelFormat
                    Case Drawing.Imaging.PixelFormat.Format1bppIndexed
                        '-- Whitout all areas not involved with the crop rect

                        '-- Lock the bitmap's bits
                        Dim rect As New Drawing.Rectangle(0, 0, bmpSrc.Width, bmpSrc.Height)
                        ' The whole image is locked read-write once, and all four strips are
                        ' written through this one BitmapData before it is unlocked.
                        Dim bmpData As Drawing.Imaging.BitmapData = bmpSrc.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format1bppIndexed)
                        '-- Whiteout
                        '-- Top border
                        If rectCrop.Y > 0 Then
                            ' The strips cover the image minus rectCrop: top takes full-width rows
                            ' above it, left and right take the columns beside it, bottom takes
                            ' full-width rows below. The right strip starts at row 0 and overlaps
                            ' the top strip; writing the same bytes twice has no further effect.
                            Dim rectT As New Drawing.Rectangle(0, 0, bmpSrc.Width, rectCrop.Y)
                            WhiteOut1bppRectangle(bmpData, rectT)
                        End If
                        '-- Left border
                        If rectCrop.X > 0 Then
                            ' In 1bpp the strip edges are rounded to whole bytes by
                            ' WhiteOut1bppRectangle: for crop X = 10 the left strip spans pixels 0
                            ' to 9, but only byte 0 (pixels 0 to 7) is marked because its right
                            ' edge rounds down.
                            Dim rectL As New Drawing.Rectangle(0, rectCrop.Y, rectCrop.X, rectCrop.Height)
                            WhiteOut1bppRectangle(bmpData, rectL)
                        End If
                        '-- Right border
                        If rectCrop.X + rectCrop.Width < bmpSrc.Width Then
                            ' For a 100-wide image with crop X = 10 and Width = 60 this strip is x
                            ' 70 to 99, rows 0 to Y + Height - 1.
                            Dim rectR As New Drawing.Rectangle(rectCrop.X + rectCrop.Width, 0, bmpSrc.Width - (rectCrop.X + rectCrop.Width), rectCrop.Y + rectCrop.Height)
                            WhiteOut1bppRectangle(bmpData, rectR)
                        End If
                        '-- Bottom border
                        If rectCrop.Y + rectCrop.Height < bmpSrc.Height Then
                            ' Each strip is only built when its extent is positive, so a crop
                            ' touching an edge produces no rectangle for that side.
                            Dim rectB As New Drawing.Rectangle(0, rectCrop.Y + rectCrop.Height, bmpSrc.Width, bmpSrc.Height - (rectCrop.Y + rectCrop.Height))
                            WhiteOut1bppRectangle(bmpData, rectB)
                        End If
                        '-- Unlock bit. Done with the whiteout
                        bmpSrc.UnlockBits(bmpData)


                        ' UnlockBits has to come before Clone and Save, which cannot work on
                        ' locked bits. With bKeepBorder False the blanked bitmap is cut down to
                        ' rectCrop; otherwise the output keeps the full page size with the outside
                        ' area blanked.
                        If bKeepBorder = False Then
                            Dim bmpOut As Bitmap = bmpSrc.Clone(rectCrop, bmpSrc.PixelFormat)
                            bmpSrc.Dispose()
                            bmpSrc = bmpOut
                        End If

                        '-- Save the file
                        Dim iep As New Drawing.Imaging.EncoderParameters
                        ' The default EncoderParameters constructor provides one slot, which is
                        ' why Param(0) can be assigned without sizing the array.
                        iep.Param(0) = New Drawing.Imaging.EncoderParameter(Drawing.Imaging.Encoder.Compression, Drawing.Imaging.EncoderValue.CompressionCCITT4)
                        Dim iciFaxEncoder() As Drawing.Imaging.ImageCodecInfo = Drawing.Imaging.ImageCodecInfo.GetImageEncoders
                        ' The encoder is chosen by position 3 in the GetImageEncoders list, so the
                        ' written format depends on that list's order, not on the extension of
                        ' sOutputPath.
                        bmpSrc.Save(sOutputPath, iciFaxEncoder(3), iep)
                    Case Else
                        '-- Try to whitout all areas not involved with the crop rect

                        '-- Convert to 24rgb
                        Dim tBitmap As Drawing.Bitmap = Color24BPPBitmap(bmpSrc)
                        bmpSrc.Dispose()
                        bmpSrc = tBitmap

                        '-- Lock the bitmap's bits
                        Dim rect As New Drawing.Rectangle(0, 0, bmpSrc.Width, bmpSrc.Height)
                        ' The lock format must match the converted bitmap because
                        ' WhiteOut24bppRectangle steps three bytes per pixel.
                        Dim bmpData As Drawing.Imaging.BitmapData = bmpSrc.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format24bppRgb)
                        '-- Whiteout
                        '-- Top border
                        If rectCrop.Y > 0 Then
                            Dim rectT As New Drawing.Rectangle(0, 0, bmpSrc.Width, rectCrop.Y)
                            WhiteOut24bppRectangle(bmpData, rectT)
                        End If
                        '-- Left border
                        If rectCrop.X > 0 Then
                            Dim rectL As New Drawing.Rectangle(0, rectCrop.Y, rectCrop.X, rectCrop.Height)
                            WhiteOut24bppRectangle(bmpData, rectL)
                        End If
                        '-- Right border
                        If rectCrop.X + rectCrop.Width < bmpSrc.Width Then
                            Dim rectR As New Drawing.Rectangle(rectCrop.X + rectCrop.Width, 0, bmpSrc.Width - (rectCrop.X + rectCrop.Width), rectCrop.Y + rectCrop.Height)
                            WhiteOut24bppRectangle(bmpData, rectR)
                        End If
                        '-- Bottom border
                        If rectCrop.Y + rectCrop.Height < bmpSrc.Height Then
                            Dim rectB As New Drawing.Rectangle(0, rectCrop.Y + rectCrop.Height, bmpSrc.Width, bmpSrc.Height - (rectCrop.Y + rectCrop.Height))
                            WhiteOut24bppRectangle(bmpData, rectB)
                        End If
                        '-- Unlock bits. Done with the whiteout
                        bmpSrc.UnlockBits(bmpData)

                        If bKeepBorder = False Then
                            ' Clone keeps the 24bppRgb format, so a trimmed colour crop is also
                            ' saved as 24-bit with LZW.
                            Dim bmpOut As Bitmap = bmpSrc.Clone(rectCrop, bmpSrc.PixelFormat)
                            bmpSrc.Dispose()
                            bmpSrc = bmpOut
                        End If

                        '-- Save the file
                        Dim iep As New Drawing.Imaging.EncoderParameters
                        iep.Param(0) = New Drawing.Imaging.EncoderParameter(Drawing.Imaging.Encoder.Compression, Drawing.Imaging.EncoderValue.CompressionLZW)
                        Dim iciCodecs() As Drawing.Imaging.ImageCodecInfo = Drawing.Imaging.ImageCodecInfo.GetImageEncoders
                        bmpSrc.Save(sOutputPath, iciCodecs(3), iep)
                End Select
                ' The bitmap is released and its temp copy deleted once the output is saved.
                bmpSrc.Dispose()
                ' Delete follows Dispose because the bitmap loaded with FromFile keeps the temp
                ' file open until it is disposed; deleting earlier would fail.
                System.IO.File.Delete(sTmpSrc)
                b = System.IO.File.Exists(sOutputPath)
            End If
            Return b
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Marks whole bytes of a locked 1bpp bitmap with 255, turning on all eight pixel bits in each,
    ''' for the byte columns that fall inside tRect. The ends are rounded to byte boundaries. A left
    ''' edge with remainder 1 to 3 moves up to the next boundary, and 4 to 7 skips one byte further.
    ''' A right edge with remainder 5 to 7 rounds up, and 0 to 4 rounds down. The marked area can
    ''' therefore be a few pixels narrower or wider than tRect; rows are not rounded.
    ''' </summary>
    Private Shared Sub WhiteOut1bppRectangle(ByVal tBMPData As Drawing.Imaging.BitmapData, ByVal tRect As Rectangle)
        Try
            Dim iLeft As Int32 = 0
            Dim iRight As Int32 = 0
            If tRect.Left Mod 8 < 4 Then
                ' Left 10 has remainder 2: (10 + 6) / 8 = 2, so marking starts at pixel 16 and
                ' pixels 10 to 15 stay as they were. The numerator is always a multiple of 8, so
                ' the floating division is exact.
                iLeft = (tRect.Left + (8 - (tRect.Left Mod 8))) / 8
            Else
                ' Left 13 has remainder 5: (13 + 3) / 8 + 1 = 3, so marking starts at pixel 24.
                iLeft = (tRect.Left + (8 - (tRect.Left Mod 8))) / 8 + 1
            End If
            ' A Left on a byte boundary (remainder 0, under 4) starts at its own byte: Left 16
            ' starts at byte 2, not 3.
            If tRect.Left Mod 8 = 0 Then iLeft = tRect.Left \ 8
            Dim iRightBorder As Int32 = tRect.Left + tRect.Width
            If iRightBorder Mod 8 > 4 Then
                ' Right edge 45 has remainder 5: (45 + 3) / 8 = 6, so byte 5 (pixels 40 to 47) is
                ' marked, including pixels 45 to 47 beyond tRect.
                iRight = (iRightBorder + (8 - (iRightBorder Mod 8))) / 8
            Else
                ' Right edge 43 has remainder 3: (43 - 3) / 8 = 5, so the loop stops at byte 4,
                ' pixel 39, leaving pixels 40 to 42 of tRect unmarked.
                iRight = (iRightBorder - (iRightBorder Mod 8)) / 8
            End If
            Dim iOffset As Int32 = 0
            Dim iX As Int32 = 0
            Dim bytWhite As Byte = 255
            For iY As Int32 = tRect.Top To tRect.Top + tRect.Height - 1
                For iX = iLeft To iRight - 1
                    ' The offset is the row start plus the byte column. tRect is not checked
                    ' against the locked area, so callers must pass rows and byte columns inside
                    ' it.
                    iOffset = iY * tBMPData.Stride + iX
                    Try
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset, bytWhite)
                    Catch ex As Exception
                        Throw ex
                    End Try
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new full-size copy in 32bppArgb and leaves the source to the caller, and every
    ''' caller here disposes it right after.
    ''' </summary>
    Private Shared Function Color32BPPBitmap(ByVal bmpSource As Bitmap) As Bitmap
        Try
            Return bmpSource.Clone(New Rectangle(0, 0, bmpSource.Width, bmpSource.Height), Drawing.Imaging.PixelFormat.Format32bppArgb)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same as Color32BPPBitmap but targets 24bppRgb, which has no alpha channel, so transparency
    ''' is dropped.
    ''' </summary>
    Private Shared Function Color24BPPBitmap(ByVal bmpSource As Bitmap) As Bitmap
        Try
            Return bmpSource.Clone(New Rectangle(0, 0, bmpSource.Width, bmpSource.Height), Drawing.Imaging.PixelFormat.Format24bppRgb)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Writes 255 to the blue, green and red bytes of every pixel in tRect of locked 24bppRgb data.
    ''' Unlike the 1bpp writer, the edges are exact pixels. Rows are reached through Stride because
    ''' each row is padded to a multiple of four bytes.
    ''' </summary>
    Private Shared Sub WhiteOut24bppRectangle(ByVal tBMPData As Drawing.Imaging.BitmapData, ByVal tRect As Rectangle)
        Try
            Dim iOffset As Int32 = 0
            Dim iX As Int32 = 0
            Dim bytWhite As Byte = &HFF
            For iY As Int32 = tRect.Top To (tRect.Top + tRect.Height - 1)
                For iX = tRect.Left To (tRect.Left + tRect.Width - 1)
                    ' In a 10-pixel-wide image the row is 30 bytes padded to a Stride of 32, so
                    ' pixel (2, 1) has its blue byte at 32 + 6 = 38.
                    iOffset = iY * tBMPData.Stride + (iX * 3)
                    Try
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset, bytWhite)             'Blue Pixel
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset + 1, bytWhite)         'Green Pixel
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset + 2, bytWhite)         'Red Pixel
                    Catch ex As Exception
                        Throw ex
                    End Try
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Variant for locked 32bppArgb data: four bytes per pixel, the fourth being alpha, so marked
    ''' pixels become opaque white.
    ''' </summary>
    Private Shared Sub WhiteOut32bppRectangle(ByVal tBMPData As Drawing.Imaging.BitmapData, ByVal tRect As Rectangle)
        Try
            Dim iOffset As Int32 = 0
            Dim iX As Int32 = 0
            Dim bytWhite As Byte = &HFF
            For iY As Int32 = tRect.Top To (tRect.Top + tRect.Height - 1)
                For iX = tRect.Left To (tRect.Left + tRect.Width - 1)
                    iOffset = iY * tBMPData.Stride + (iX * 4)
                    Try
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset, bytWhite)             'Blue Pixel
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset + 1, bytWhite)         'Green Pixel
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset + 2, bytWhite)         'Red Pixel
                        Runtime.InteropServices.Marshal.WriteByte(tBMPData.Scan0, iOffset + 3, bytWhite)         'Opaque
                    Catch ex As Exception
                        Throw ex
                    End Try
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "WhiteOut"
    ''' <summary>
    ''' Loads sSource through a temp copy, marks rectRectangle and saves to sOutputPath, returning
    ''' True only if the output exists afterwards. Unlike CropImage, rectRectangle is used unclamped
    ''' and must lie inside the image. Colour images are converted to 32bppArgb rather than 24bppRgb
    ''' and are saved with that format.
    ''' </summary>
    Public Shared Function WhiteOut(ByVal sSource As String, ByVal sOutputPath As String, ByVal rectRectangle As Drawing.Rectangle) As Boolean
        Try
            Dim b As Boolean = False
            Dim sTmpSrc As String
            Dim sFldr As String = TempFolder()
            sTmpSrc = fnGetNextFreeFileName("~idsQCTmp", sFldr, "TIF")
            If sTmpSrc.Length = 0 Then
                Throw New ApplicationException("Unable to create temp file.")
            Else
                System.IO.File.Copy(sSource, sTmpSrc)
                '-- Open bmp from file
                Dim bmpSrc As Drawing.Bitmap
                bmpSrc = Drawing.Image.FromFile(sTmpSrc)

                ' 1bpp images keep their format and get byte-rounded marking, so the blanked area
                ' can differ from rectRectangle by a few pixels horizontally.
                If bmpSrc.PixelFormat = Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                    '-- Lock the bitmap's bits
                    Dim rect As New Drawing.Rectangle(0, 0, bmpSrc.Width, bmpSrc.Height)
                    Dim bmpData As Drawing.Imaging.BitmapData = bmpSrc.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format1bppIndexed)

                    WhiteOut1bppRectangle(bmpData, rectRectangle)

                    '-- Unlock bits. Done with the whiteout
                    bmpSrc.UnlockBits(bmpData)

                    '-- Save the file
                    Dim iep As New Drawing.Imaging.EncoderParameters
                    iep.Param(0) = New Drawing.Imaging.EncoderParameter(Drawing.Imaging.Encoder.Compression, Drawing.Imaging.EncoderValue.CompressionCCITT4)
                    Dim iciFaxEncoder() As Drawing.Imaging.ImageCodecInfo = Drawing.Imaging.ImageCodecInfo.GetImageEncoders
                    ' Uses the same position-3 encoder and CCITT4 compression as CropImage.
                    bmpSrc.Save(sOutputPath, iciFaxEncoder(3), iep)
                Else
                    '-- Convert to 32bppArgb
                    Dim tBitmap As Drawing.Bitmap = Color32BPPBitmap(bmpSrc)
                    bmpSrc.Dispose()
                    bmpSrc = tBitmap

                    '-- Lock the bitmap's bits
                    Dim rect As New Drawing.Rectangle(0, 0, bmpSrc.Width, bmpSrc.Height)
                    Dim bmpData As Drawing.Imaging.BitmapData = bmpSrc.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format32bppArgb)

                    WhiteOut32bppRectangle(bmpData, rectRectangle)

                    '-- Unlock bits. Done with the whiteout
                    bmpSrc.UnlockBits(bmpData)

                    '-- Save the file
                    Dim iep As New Drawing.Imaging.EncoderParameters
                    iep.Param(0) = New Drawing.Imaging.EncoderParameter(Drawing.Imaging.Encoder.Compression, Drawing.Imaging.EncoderValue.CompressionLZW)
                    Dim iciCodecs() As Drawing.Imaging.ImageCodecInfo = Drawing.Imaging.ImageCodecInfo.GetImageEncoders
                    bmpSrc.Save(sOutputPath, iciCodecs(3), iep)
                End If
                bmpSrc.Dispose()
                ' As in CropImage, the temp file can only be removed once the bitmap loaded from
                ' it has been disposed.
                System.IO.File.Delete(sTmpSrc)
                b = System.IO.File.Exists(sOutputPath)
            End If
            Return b
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Marks rectRectangle in a bitmap already in memory and returns a new bitmap. The passed
    ''' bitmap is disposed in both branches, so callers must not use it after the call. For 1bpp
    ''' input it is also modified in place before being disposed.
    ''' </summary>
    Public Shared Function WhiteOut(ByVal bmpSource As Bitmap, ByVal rectRectangle As Rectangle) As Bitmap
        Try
            Dim bmpWhited As Bitmap
            If bmpSource.PixelFormat = Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                '-- Lock the bitmap's bits
                Dim rect As New Drawing.Rectangle(0, 0, bmpSource.Width, bmpSource.Height)
                Dim bmpData As Drawing.Imaging.BitmapData = bmpSource.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format1bppIndexed)

                WhiteOut1bppRectangle(bmpData, rectRectangle)

                '-- Unlock bits. Done with the whiteout
                bmpSource.UnlockBits(bmpData)

                ' Clone is taken after UnlockBits so the copy carries the marked bits; only then
                ' is the caller's bitmap released.
                bmpWhited = bmpSource.Clone
                bmpSource.Dispose()
            Else
                '-- Whiteout any color image
                '-- Convert to 32bppArgb
                Dim tBitmap As Drawing.Bitmap = Color32BPPBitmap(bmpSource)
                bmpSource.Dispose()
                bmpSource = tBitmap

                '-- Lock the bitmap's bits
                Dim rect As New Drawing.Rectangle(0, 0, bmpSource.Width, bmpSource.Height)
                Dim bmpData As Drawing.Imaging.BitmapData = bmpSource.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format32bppArgb)

                WhiteOut32bppRectangle(bmpData, rectRectangle)

                '-- Unlock bits. Done with the whiteout
                bmpSource.UnlockBits(bmpData)

                bmpWhited = bmpSource.Clone
                bmpSource.Dispose()

            End If

            ' Clone returns an Object; a Nothing result is reported as an exception instead of
            ' being handed back.
            If IsNothing(bmpWhited) Then
                Throw New ApplicationException("White Out Selection Failed (367)")
            End If

            Return bmpWhited
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Builds a new 1bpp bitmap of the same size, setting a pixel's bit when its HSL brightness is
    ''' above sngThreshold. The input is locked in its own format but read as four bytes per pixel,
    ''' so it must be a 32-bit format. The input is only read and stays owned by the caller.
    ''' </summary>
    Public Shared Function ConvertTo1bpp(ByVal bmp32bppInput As Bitmap, Optional ByVal sngThreshold As Single = 0.5) As Bitmap
        Try
            Dim bmd32Bpp As Drawing.Imaging.BitmapData
            Dim bmd1Bpp As Drawing.Imaging.BitmapData

            Dim rect As New Rectangle(0, 0, bmp32bppInput.Width, bmp32bppInput.Height)
            bmd32Bpp = bmp32bppInput.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadOnly, bmp32bppInput.PixelFormat)

            Dim bmp1bppOutput As New Bitmap(rect.Width, rect.Height, Drawing.Imaging.PixelFormat.Format1bppIndexed)
            ' Only pixels above the threshold are written through WhiteOutPixel; every other bit
            ' keeps the value the new bitmap was created with.
            bmd1Bpp = bmp1bppOutput.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format1bppIndexed)
            Dim iLineOffset As Int32 = 0
            Dim iX As Int32
            Dim iY As Int32
            Dim bBytes32bpp() As Byte = {0, 0, 0, 0}
            Dim colT As Color
            For iY = 0 To bmp32bppInput.Height - 1
                For iX = 0 To bmp32bppInput.Width - 1
                    iLineOffset = iY * bmd32Bpp.Stride + (iX * 4)
                    bBytes32bpp(0) = Runtime.InteropServices.Marshal.ReadByte(bmd32Bpp.Scan0, iLineOffset)
                    bBytes32bpp(1) = Runtime.InteropServices.Marshal.ReadByte(bmd32Bpp.Scan0, iLineOffset + 1)
                    bBytes32bpp(2) = Runtime.InteropServices.Marshal.ReadByte(bmd32Bpp.Scan0, iLineOffset + 2)
                    bBytes32bpp(3) = Runtime.InteropServices.Marshal.ReadByte(bmd32Bpp.Scan0, iLineOffset + 3)
                    ' The bytes arrive in memory order B, G, R, A and are passed to FromArgb in
                    ' its A, R, G, B order.
                    colT = Color.FromArgb(bBytes32bpp(3), bBytes32bpp(2), bBytes32bpp(1), bBytes32bpp(0))
                    ' GetBrightness is (max + min) / 2 over channels scaled to 0..1. R 200, G 100,
                    ' B 50 gives (200 + 50) / 510, about 0.49, which does not exceed the default
                    ' 0.5, so that bit stays unset.
                    If colT.GetBrightness > sngThreshold Then
                        WhiteOutPixel(iX, iY, bmd1Bpp)
                    End If
                Next
            Next

            bmp32bppInput.UnlockBits(bmd32Bpp)
            bmp1bppOutput.UnlockBits(bmd1Bpp)

            Return bmp1bppOutput
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Converts the bitmap to gray in place with the 0.299 / 0.587 / 0.114 luma weights and returns
    ''' the same object, not a copy. Each pixel is read three times with GetPixel and written with
    ''' SetPixel, which does not accept indexed formats. The written colour is fully opaque whatever
    ''' the source alpha was.
    ''' </summary>
    Public Shared Function Test(ByVal bmpSource As Bitmap) As Bitmap
        '-- gray out color

        For iX As Integer = 0 To bmpSource.Width - 1
            For iY As Integer = 0 To bmpSource.Height - 1

                ' R 200, G 100, B 50 gives 59.8 + 58.7 + 5.7 = 124.2, stored as 124. The weights
                ' sum to 1, so the value never exceeds 255.
                Dim bytGrayV As Byte = bmpSource.GetPixel(iX, iY).R * 0.299 + bmpSource.GetPixel(iX, iY).G * 0.587 + bmpSource.GetPixel(iX, iY).B * 0.114

                bmpSource.SetPixel(iX, iY, Color.FromArgb(bytGrayV, bytGrayV, bytGrayV))

            Next
        Next
        Return bmpSource

    End Function

    ''' <summary>
    ''' Sets the bit for pixel (x, y) in locked 1bpp data without touching the other seven pixels
    ''' sharing its byte. The leftmost pixel of a byte is its most significant bit: x = 10 is byte 1
    ''' of the row with mask &amp;H80 &gt;&gt; 2 = &amp;H20.
    ''' </summary>
    Private Shared Sub WhiteOutPixel(ByVal x As Int32, ByVal y As Int32, ByVal bmd As Drawing.Imaging.BitmapData)
        Dim iLineOffset As Int32 = y * bmd.Stride + (x >> 3)
        Dim iNewPixel As Byte = Runtime.InteropServices.Marshal.ReadByte(bmd.Scan0, iLineOffset)
        Dim bytMask As Byte = &H80 >> (x And &H7)
        ' OR keeps bits already set, so setting the same pixel twice has no further effect.
        iNewPixel = iNewPixel Or bytMask
        Runtime.InteropServices.Marshal.WriteByte(bmd.Scan0, iLineOffset, iNewPixel)
    End Sub

    ''' <summary>
    ''' Makes the zero-based page iPageNumber the active frame of imgSource and returns a clone. The
    ''' selection stays on the caller's image, so later reads of imgSource see that page.
    ''' </summary>
    Public Shared Function GetPage(ByVal imgSource As Image, ByVal iPageNumber As Int32) As Drawing.Image
        Try
            imgSource.SelectActiveFrame(Drawing.Imaging.FrameDimension.Page, iPageNumber)
            Return imgSource.Clone
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Opens sSource and takes the clone from the Image overload. It then disposes the loaded image
    ''' so the file is released; the returned clone outlives it.
    ''' </summary>
    Public Shared Function GetPage(ByVal sSource As String, ByVal iPageNumber As Int32) As Drawing.Image
        Try
            Dim imgSource As Drawing.Image = Drawing.Image.FromFile(sSource)
            GetPage = GetPage(imgSource, iPageNumber)
            imgSource.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Draws the rectCut region of sSource enlarged by the whole-number factor from ImgMultiplier.
    ''' Here the canvas has the size of the whole source image, with the enlarged region at its
    ''' top-left corner. The factor keeps that region within the image size, and the rest of the
    ''' canvas is not painted.
    ''' </summary>
    Public Shared Function CutAndBlowUp(ByVal sSource As String, ByVal rectCut As Drawing.Rectangle, Optional ByVal bHiRes As Boolean = True) As Drawing.Bitmap
        Try
            Dim bmpOriginal As Drawing.Bitmap
            bmpOriginal = Drawing.Image.FromFile(sSource)

            Dim dMul As Double = ImgMultiplier(New Rectangle(0, 0, bmpOriginal.Width, bmpOriginal.Height), rectCut)
            ' A 300x200 cut from a 1000x800 image gets factor 3 and is drawn as 900x600.
            Dim rectClipped = New Rectangle(0, 0, rectCut.Width * dMul, rectCut.Height * dMul)
            Dim bmpClipedLargerImg = New Bitmap(bmpOriginal.Width, bmpOriginal.Height)

            Dim grfBmp As Graphics = Graphics.FromImage(bmpClipedLargerImg)
            ' bHiRes only chooses quality or speed for smoothing, interpolation and pixel offset;
            ' the geometry is the same either way.
            If bHiRes Then
                grfBmp.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                grfBmp.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                grfBmp.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
            Else
                grfBmp.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighSpeed
                grfBmp.InterpolationMode = Drawing.Drawing2D.InterpolationMode.Default
                grfBmp.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighSpeed
            End If
            grfBmp.DrawImage(bmpOriginal, rectClipped, rectCut, GraphicsUnit.Pixel)
            grfBmp.Dispose()

            bmpOriginal.Dispose()

            Return bmpClipedLargerImg
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Performs the same enlargement as the String overload, but the canvas is exactly the enlarged
    ''' size. The caller's image is cloned and is neither changed nor disposed. A factor of 0, which
    ''' comes from a cut larger than the image, gives a zero-sized rectangle and New Bitmap throws.
    ''' </summary>
    Public Shared Function CutAndBlowUp(ByVal imgOriginal As Drawing.Image, ByVal rectCut As Drawing.Rectangle, Optional ByVal bHiRes As Boolean = True) As Drawing.Bitmap
        Try
            Dim bmpOriginal As Drawing.Bitmap
            bmpOriginal = imgOriginal.Clone

            Dim dMul As Double = ImgMultiplier(New Rectangle(0, 0, bmpOriginal.Width, bmpOriginal.Height), rectCut)
            Dim rectClipped = New Rectangle(0, 0, rectCut.Width * dMul, rectCut.Height * dMul)
            Dim bmpClipedLargerImg = New Bitmap(rectClipped.Width, rectClipped.Height)

            Dim grfBmp As Graphics = Graphics.FromImage(bmpClipedLargerImg)
            If bHiRes Then
                grfBmp.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
                grfBmp.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                grfBmp.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality
            Else
                grfBmp.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighSpeed
                grfBmp.InterpolationMode = Drawing.Drawing2D.InterpolationMode.Default
                grfBmp.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighSpeed
            End If
            grfBmp.DrawImage(bmpOriginal, rectClipped, rectCut, GraphicsUnit.Pixel)
            grfBmp.Dispose()

            bmpOriginal.Dispose()

            Return bmpClipedLargerImg
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Returns the largest whole factor by which rectClip can be scaled while still fitting inside
    ''' rectImg in both directions. It tests whether scaling the clip to the full image width would
    ''' overflow the height. If so, the height sets the factor; otherwise the width does.
    ''' </summary>
    Private Shared Function ImgMultiplier(ByVal rectImg As Drawing.Rectangle, ByVal rectClip As Drawing.Rectangle) As Double
        Try
            ' The factor is the whole part of the ratio, so the enlarged clip still fits: 1000 /
            ' 300 gives 3, and 1000 / 600 gives 1.
            Dim iX As Int32
            ' Image 1000x800 with clip 200x400: 5 * 400 = 2000 exceeds 800, so the factor is 800 \
            ' 400 = 2 and the enlarged clip is 400x800.
            If ((rectImg.Width / rectClip.Width) * rectClip.Height > rectImg.Height) Then
                iX = rectImg.Height \ rectClip.Height
            Else
                iX = rectImg.Width \ rectClip.Width
            End If

            Return iX
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads size, resolution, pixel format and page count from sSource, then closes the file. Any
    ''' failure, such as a missing or unreadable file, returns an unfilled clsImageInfo instead of
    ''' throwing. Callers see the failure only through that object's values.
    ''' </summary>
    Public Shared Function ImageInfo(ByVal sSource As String) As clsImageInfo
        Try
            Dim bmpTest As Drawing.Image = Drawing.Image.FromFile(sSource)

            Dim cInfo As New clsImageInfo
            cInfo.Height = bmpTest.Height
            cInfo.HorizontalResolution = bmpTest.HorizontalResolution
            cInfo.PageCount = bmpTest.GetFrameCount(Drawing.Imaging.FrameDimension.Page)
            cInfo.PixelFormat = bmpTest.PixelFormat
            cInfo.VerticalResolution = bmpTest.VerticalResolution
            cInfo.Width = bmpTest.Width
            bmpTest.Dispose()
            Return cInfo
        Catch ex As Exception
            Return New clsImageInfo
        End Try
    End Function

    ''' <summary>
    ''' Fills the same fields as the String overload but disposes imgSource, which belongs to the
    ''' caller, so the image cannot be used after a successful call. On failure it returns an
    ''' unfilled clsImageInfo and leaves the image undisposed.
    ''' </summary>
    Public Shared Function ImageInfo(ByVal imgSource As Drawing.Image) As clsImageInfo
        Try
            Dim cInfo As New clsImageInfo
            cInfo.Height = imgSource.Height
            cInfo.HorizontalResolution = imgSource.HorizontalResolution
            cInfo.PageCount = imgSource.GetFrameCount(Drawing.Imaging.FrameDimension.Page)
            cInfo.PixelFormat = imgSource.PixelFormat
            cInfo.VerticalResolution = imgSource.VerticalResolution
            cInfo.Width = imgSource.Width
            imgSource.Dispose()
            Return cInfo
        Catch ex As Exception
            Return New clsImageInfo
        End Try
    End Function


    ''' <summary>
    ''' Writes a clone of imgSource to sTargetPath, leaving the caller's image untouched, and
    ''' returns True only if the file exists afterwards. An existing file is an error unless
    ''' bReplaceFile is True. In that case it is deleted before conversion and saving, so it is gone
    ''' even if a later step throws. With bConvertTo24 set, every format except 1bpp becomes
    ''' 24bppRgb first.
    ''' </summary>
    Public Shared Function SaveImage(ByVal imgSource As Drawing.Image, ByVal sTargetPath As String, Optional ByVal bReplaceFile As Boolean = False, Optional ByVal bConvertTo24 As Boolean = True) As Boolean
        Try
            Dim imgOutput As Drawing.Image = imgSource.Clone

            If sTargetPath.Length = 0 Then
                Throw New ApplicationException("Invalid target path")
            Else
                If System.IO.File.Exists(sTargetPath) Then
                    If bReplaceFile Then
                        System.IO.File.Delete(sTargetPath)
                        ' A file still present after Delete is reported as an exception rather
                        ' than being written over.
                        If System.IO.File.Exists(sTargetPath) Then
                            Throw New ApplicationException("Unable to replace destination file")
                        End If
                    Else
                        imgOutput.Dispose()
                        Throw New ApplicationException("File already exists")
                    End If
                End If

                If bConvertTo24 Then
                    If imgOutput.PixelFormat <> Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                        Dim tBitmap24 As Drawing.Bitmap = Color24BPPBitmap(imgOutput)
                        imgOutput.Dispose()
                        imgOutput = tBitmap24
                    End If
                End If

                '-- identifies the desired image compression encoder
                Dim iciEncoder() As Imaging.ImageCodecInfo = Imaging.ImageCodecInfo.GetImageEncoders()
                ' Compression follows the final format: CCITT Group 4 for 1bpp, LZW for all
                ' others. The encoder is taken from position 3 of the list, as in CropImage.
                Dim iciMyEncoder As Imaging.ImageCodecInfo = iciEncoder(3)
                Dim iepMyEncoderParameters As Imaging.EncoderParameters = New Imaging.EncoderParameters(1)
                If imgOutput.PixelFormat = Imaging.PixelFormat.Format1bppIndexed Then
                    iepMyEncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Compression, Imaging.EncoderValue.CompressionCCITT4)
                Else
                    iepMyEncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Compression, Imaging.EncoderValue.CompressionLZW)
                End If

                imgOutput.Save(sTargetPath, iciMyEncoder, iepMyEncoderParameters)
                imgOutput.Dispose()

                Return System.IO.File.Exists(sTargetPath)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Follows the same rules and order of steps as the Image overload; the Bitmap is cloned, so
    ''' the caller keeps ownership of bmpSource.
    ''' </summary>
    Public Shared Function SaveImage(ByVal bmpSource As Drawing.Bitmap, ByVal sTargetPath As String, Optional ByVal bReplaceFile As Boolean = False, Optional ByVal bConvertTo24 As Boolean = True) As Boolean
        Try
            Dim imgOutput As Drawing.Image = bmpSource.Clone
            If sTargetPath.Length = 0 Then
                Throw New ApplicationException("Invalid target path")
            Else
                If System.IO.File.Exists(sTargetPath) Then
                    If bReplaceFile Then
                        System.IO.File.Delete(sTargetPath)
                        If System.IO.File.Exists(sTargetPath) Then
                            Throw New ApplicationException("Unable to replace destination file")
                        End If
                    Else
                        imgOutput.Dispose()
                        Throw New ApplicationException("File already exists")
                    End If
                End If
                If bConvertTo24 Then
                    If imgOutput.PixelFormat <> Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                        Dim tBitmap24 As Drawing.Bitmap = Color24BPPBitmap(imgOutput)
                        imgOutput.Dispose()
                        imgOutput = tBitmap24
                    End If
                End If

                '-- Identifies the desired image compression encoder
                Dim iciEncoder() As Imaging.ImageCodecInfo = Imaging.ImageCodecInfo.GetImageEncoders()
                Dim iciMyEncoder As Imaging.ImageCodecInfo = iciEncoder(3)
                Dim iepMyEncoderParameters As Imaging.EncoderParameters = New Imaging.EncoderParameters(1)
                If imgOutput.PixelFormat = Imaging.PixelFormat.Format1bppIndexed Then
                    iepMyEncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Compression, Imaging.EncoderValue.CompressionCCITT4)
                Else
                    iepMyEncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Compression, Imaging.EncoderValue.CompressionLZW)
                End If
                imgOutput.Save(sTargetPath, iciMyEncoder, iepMyEncoderParameters)
                imgOutput.Dispose()

                Return System.IO.File.Exists(sTargetPath)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of frames in the page dimension and disposes the image so the file is
    ''' released before returning.
    ''' </summary>
    Public Shared Function GetPageCount(ByVal sPath As String) As Int32
        Try
            Dim iPgCnt As Int32 = 0
            Dim imgWork As Drawing.Image = Drawing.Image.FromFile(sPath)
            iPgCnt = imgWork.GetFrameCount(Drawing.Imaging.FrameDimension.Page)
            imgWork.Dispose()
            Return iPgCnt
        Catch ex As Exception

            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Classifies one pixel as dark when its luma, 0.299 R + 0.587 G + 0.114 B on the 0..255 scale,
    ''' is below 140. Gray 128 counts as black; gray 150 does not. GetPixel throws for coordinates
    ''' outside the bitmap, and that exception is rethrown.
    ''' </summary>
    Public Shared Function IsBlack(ByVal iX As Int32, ByVal iY As Int32, ByVal tBmp As Bitmap) As Boolean
        Try
            Dim colC As Drawing.Color = tBmp.GetPixel(iX, iY)
            Dim dBright As Double = colC.R * 0.299 + colC.G * 0.587 + colC.B * 0.114
            Return dBright < 140.0#

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Draws oBmp rotated by dAngle degrees onto a larger white canvas and returns that new bitmap;
    ''' oBmp itself is neither changed nor disposed. The width grows by iaV and the height by iaI.
    ''' These are the sine of Degrees2Radians(|dAngle| + 1) times the image height and width
    ''' respectively.
    ''' </summary>
    Public Shared Function FixSkewAngle(ByVal oBmp As Drawing.Bitmap, ByVal dAngle As Single) As Drawing.Bitmap

        ' g is declared outside Try so the Catch block can dispose it when drawing fails.
        Dim g As Graphics
        Try
            Dim iAngle As Double = System.Math.Abs(dAngle) + 1.0F
            ' The Double result is rounded to a whole number when assigned to Int32.
            Dim iaI As Int32 = Math.Sin(Degrees2Radians(iAngle)) * oBmp.Width
            Dim iaV As Int32 = Math.Sin(Degrees2Radians(iAngle)) * oBmp.Height

            Dim oOutBmp As Bitmap = New Bitmap(oBmp.Width + iaV, oBmp.Height + iaI)
            g = Graphics.FromImage(oOutBmp)
            g.Clear(Color.White)
            ' RotateTransform turns around the canvas origin. The draw rectangle is then offset in
            ' the rotated coordinates: by iaV along x for positive angles, and by iaI along y for
            ' zero or negative ones.
            g.RotateTransform(dAngle)
            If dAngle > 0 Then
                g.DrawImage(oBmp, New Rectangle(iaV, 0, oBmp.Width, oBmp.Height))
            Else
                g.DrawImage(oBmp, New Rectangle(0, iaI, oBmp.Width, oBmp.Height))
            End If
            g.Dispose()

            Return oOutBmp
        Catch ex As Exception
            If Not IsNothing(g) Then g.Dispose()
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rotates imgOriginal in place by 90, 180 or 270 degrees clockwise and returns a clone, so
    ''' both the caller's image and the result are rotated. Any other angle throws before the image
    ''' is touched.
    ''' </summary>
    Public Shared Function RotateImage(ByVal imgOriginal As Drawing.Image, ByVal iAngle As Int32) As Bitmap
        Try
            Select Case iAngle
                Case ROTATE_90
                    imgOriginal.RotateFlip(Drawing.RotateFlipType.Rotate90FlipNone)
                Case ROTATE_180
                    imgOriginal.RotateFlip(Drawing.RotateFlipType.Rotate180FlipNone)
                Case ROTATE_270
                    imgOriginal.RotateFlip(Drawing.RotateFlipType.Rotate270FlipNone)
                Case Else
                    Throw New ApplicationException("Invalid Rotation Angle - " & iAngle.ToString & " (123)")
            End Select
            Return imgOriginal.Clone
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Bitmap overload with identical behaviour; the passed bitmap is also rotated in place.
    ''' </summary>
    Public Shared Function RotateImage(ByVal bmpOriginal As Drawing.Bitmap, ByVal iAngle As Int32) As Bitmap
        Try
            Select Case iAngle
                Case ROTATE_90
                    bmpOriginal.RotateFlip(Drawing.RotateFlipType.Rotate90FlipNone)
                Case ROTATE_180
                    bmpOriginal.RotateFlip(Drawing.RotateFlipType.Rotate180FlipNone)
                Case ROTATE_270
                    bmpOriginal.RotateFlip(Drawing.RotateFlipType.Rotate270FlipNone)
                Case Else
                    Throw New ApplicationException("Invalid Rotation Angle - " & iAngle.ToString & " (123)")
            End Select
            Return bmpOriginal.Clone
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' In-memory counterpart of the file CropImage: it works on a clone of imgSource and clamps
    ''' rectCrop the same way. It then blanks the four strips around the crop and optionally cuts
    ''' the bitmap to rectCrop. Colour images become 32bppArgb instead of 24bppRgb, and the bitmap
    ''' is returned rather than saved. The caller's image is left unchanged and undisposed.
    ''' </summary>
    Public Shared Function CropImage(ByVal imgSource As Drawing.Image, ByVal rectCrop As Drawing.Rectangle, Optional ByVal bKeepBorder As Boolean = True) As Drawing.Bitmap
        Try
            Dim bmpOut As Drawing.Bitmap = imgSource.Clone

            '-- Check input values
            If rectCrop.X < 0 Then rectCrop.X = 0
            If rectCrop.Y < 0 Then rectCrop.Y = 0
            If rectCrop.Width > bmpOut.Width - rectCrop.X Then rectCrop.Width = bmpOut.Width - rectCrop.X
            If rectCrop.Height > bmpOut.Height - rectCrop.Y Then rectCrop.Height = bmpOut.Height - rectCrop.Y

            Select Case bmpOut.PixelFormat
                Case Drawing.Imaging.PixelFormat.Format1bppIndexed
                    '-- Lock the bitmap's bits
                    Dim rect As New Drawing.Rectangle(0, 0, bmpOut.Width, bmpOut.Height)
                    Dim bmpData As Drawing.Imaging.BitmapData = bmpOut.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format1bppIndexed)

                    If rectCrop.Y > 0 Then
                        Dim rectT As New Drawing.Rectangle(0, 0, bmpOut.Width, rectCrop.Y)
                        WhiteOut1bppRectangle(bmpData, rectT)
                    End If
                    If rectCrop.X > 0 Then
                        Dim rectL As New Drawing.Rectangle(0, rectCrop.Y, rectCrop.X, rectCrop.Height)
                        WhiteOut1bppRectangle(bmpData, rectL)
                    End If
                    If rectCrop.X + rectCrop.Width < bmpOut.Width Then
                        Dim rectR As New Drawing.Rectangle(rectCrop.X + rectCrop.Width, 0, bmpOut.Width - (rectCrop.X + rectCrop.Width), rectCrop.Y + rectCrop.Height)
                        WhiteOut1bppRectangle(bmpData, rectR)
                    End If
                    If rectCrop.Y + rectCrop.Height < bmpOut.Height Then
                        Dim rectB As New Drawing.Rectangle(0, rectCrop.Y + rectCrop.Height, bmpOut.Width, bmpOut.Height - (rectCrop.Y + rectCrop.Height))
                        WhiteOut1bppRectangle(bmpData, rectB)
                    End If

                    '-- Unlock bit. Done with the whiteout
                    bmpOut.UnlockBits(bmpData)

                    ' Clone(rectCrop) copies only the crop area, so the blanked strips are
                    ' discarded and the result has rectCrop's size; with bKeepBorder True the page
                    ' keeps its full size.
                    If bKeepBorder = False Then
                        '-- Get side effect but removes border

                        Dim bmp2 As Bitmap = bmpOut.Clone(rectCrop, bmpOut.PixelFormat)
                        bmpOut.Dispose()
                        bmpOut = bmp2
                    End If

                    Return bmpOut
                Case Else
                    '-- Convert to 32bppArgb
                    Dim tBitmap As Drawing.Bitmap = Color32BPPBitmap(bmpOut)
                    bmpOut.Dispose()
                    bmpOut = tBitmap

                    '-- Lock the bitmap's bits
                    Dim rect As New Drawing.Rectangle(0, 0, bmpOut.Width, bmpOut.Height)
                    Dim bmpData As Drawing.Imaging.BitmapData = bmpOut.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, Drawing.Imaging.PixelFormat.Format32bppArgb)
                    '-- Whiteout
                    If rectCrop.Y > 0 Then
                        Dim rectT As New Drawing.Rectangle(0, 0, bmpOut.Width, rectCrop.Y)
                        WhiteOut32bppRectangle(bmpData, rectT)
                    End If
                    If rectCrop.X > 0 Then
                        Dim rectL As New Drawing.Rectangle(0, rectCrop.Y, rectCrop.X, rectCrop.Height)
                        WhiteOut32bppRectangle(bmpData, rectL)
                    End If
                    If rectCrop.X + rectCrop.Width < bmpOut.Width Then
                        Dim rectR As New Drawing.Rectangle(rectCrop.X + rectCrop.Width, 0, bmpOut.Width - (rectCrop.X + rectCrop.Width), rectCrop.Y + rectCrop.Height)
                        WhiteOut32bppRectangle(bmpData, rectR)
                    End If
                    If rectCrop.Y + rectCrop.Height < bmpOut.Height Then
                        Dim rectB As New Drawing.Rectangle(0, rectCrop.Y + rectCrop.Height, bmpOut.Width, bmpOut.Height - (rectCrop.Y + rectCrop.Height))
                        WhiteOut32bppRectangle(bmpData, rectB)
                    End If
                    '-- Unlock bits. Done with the whiteout
                    bmpOut.UnlockBits(bmpData)

                    If bKeepBorder = False Then
                        '-- Get side effect but removes border

                        Dim bmp2 As Bitmap = bmpOut.Clone(rectCrop, bmpOut.PixelFormat)
                        bmpOut.Dispose()
                        bmpOut = bmp2
                    End If

                    Return bmpOut
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Saves a clone of bmpSource to sTargetPath through the encoder at position 1 of
    ''' GetImageEncoders and returns True only if the file then exists. There is no replace option,
    ''' so an existing target always throws. The caller's bitmap is neither changed nor disposed.
    ''' </summary>
    Public Shared Function RotateJPEG(ByVal bmpSource As Bitmap, ByVal sTargetPath As String, ByVal iRotation As Imaging.EncoderValue) As Boolean
        Try
            Dim imgOutput As Drawing.Image = bmpSource.Clone

            If sTargetPath.Length = 0 Then
                Throw New ApplicationException("Invalid target path")
            Else
                If System.IO.File.Exists(sTargetPath) Then
                    imgOutput.Dispose()
                    Throw New ApplicationException("File already exists")
                End If


                '-- Identifies the desired image compression encoder
                Dim iciEncoder() As Imaging.ImageCodecInfo = Imaging.ImageCodecInfo.GetImageEncoders()
                Dim iciMyEncoder As Imaging.ImageCodecInfo = iciEncoder(1)
                Dim iepMyEncoderParameters As Imaging.EncoderParameters = New Imaging.EncoderParameters(1)
                ' iRotation is passed as the Transformation encoder parameter, so the rotation is
                ' applied by the encoder while writing, not by this code.
                iepMyEncoderParameters.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Transformation, iRotation)
                imgOutput.Save(sTargetPath, iciMyEncoder, iepMyEncoderParameters)
                imgOutput.Dispose()

                Return System.IO.File.Exists(sTargetPath)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
