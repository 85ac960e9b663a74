Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the form tests share: a message pump, the user's clicks and keys on forms and controls
''' (raised through the controls' own OnClick, OnKeyDown and OnKeyPress, as a real press raises
''' them), and test photos.
''' </summary>
Friend Module UI

    Friend Sub Pump(ByVal dSeconds As Double, Optional ByVal fUntil As Func(Of Boolean) = Nothing)
        Dim tmEnd As Date = Now.AddSeconds(dSeconds)
        While Now < tmEnd
            Application.DoEvents()
            If fUntil IsNot Nothing AndAlso fUntil() Then Return
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Sub Raise(ByVal oControl As Control, ByVal sMethod As String, ByVal oArgs As EventArgs)
        GetType(Control).GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oControl, {oArgs})
    End Sub

    Friend Sub Click(ByVal oControl As Control)
        Raise(oControl, "OnClick", EventArgs.Empty)
    End Sub

    Friend Sub Press(ByVal oControl As Control, ByVal eKey As Keys)
        Raise(oControl, "OnKeyDown", New KeyEventArgs(eKey))
    End Sub

    Friend Sub Type(ByVal oControl As Control, ByVal cKey As Char)
        Raise(oControl, "OnKeyPress", New KeyPressEventArgs(cKey))
    End Sub

    Friend Function Open(Of T As Form)() As List(Of T)
        Return Application.OpenForms.OfType(Of T).ToList
    End Function

    ''' <summary>
    ''' A JPEG of one colour, or of noise (which makes a file of well over 150 KB at 900 x 600),
    ''' with an EXIF date taken and orientation when given.
    ''' </summary>
    Friend Function Jpeg(ByVal sFile As String, ByVal iWidth As Integer, ByVal iHeight As Integer, ByVal oColor As Color,
                         Optional ByVal bNoise As Boolean = False, Optional ByVal sTaken As String = Nothing, Optional ByVal iOrientation As Integer = 0, Optional ByVal bBigEndian As Boolean = False) As String
        Using bmp As New Bitmap(iWidth, iHeight, PixelFormat.Format24bppRgb)
            Dim bd As BitmapData = bmp.LockBits(New Rectangle(0, 0, iWidth, iHeight), ImageLockMode.WriteOnly, bmp.PixelFormat)
            Dim abPixels(bd.Stride * iHeight - 1) As Byte
            If bNoise Then
                Call New Random(iWidth + iHeight).NextBytes(abPixels)
            Else
                For i As Integer = 0 To abPixels.Length - 3 Step 3
                    abPixels(i) = oColor.B : abPixels(i + 1) = oColor.G : abPixels(i + 2) = oColor.R
                Next
            End If
            Runtime.InteropServices.Marshal.Copy(abPixels, 0, bd.Scan0, abPixels.Length)
            bmp.UnlockBits(bd)
            Using oStream As New MemoryStream()
                bmp.Save(oStream, ImageFormat.Jpeg)
                Dim abJpeg() As Byte = oStream.ToArray
                Dim abExif() As Byte = If(sTaken Is Nothing AndAlso iOrientation = 0, New Byte() {}, ExifSegment(If(sTaken, "2000:01:01 00:00:00"), Math.Max(iOrientation, 1), bBigEndian))
                File.WriteAllBytes(sFile, abJpeg.Take(2).Concat(abExif).Concat(abJpeg.Skip(2)).ToArray)
            End Using
        End Using
        Return sFile
    End Function

    ''' <summary>
    ''' An APP1 segment: IFD0 with the orientation and a pointer to the EXIF IFD, which holds the
    ''' date taken; in Intel ("II") or, when bBigEndian, Motorola ("MM") byte order.
    ''' </summary>
    Private Function ExifSegment(ByVal sTaken As String, ByVal iOrientation As Integer, ByVal bBigEndian As Boolean) As Byte()
        Dim oTiff As New List(Of Byte)
        Dim Put = Sub(lValue As Long, iSize As Integer)
                      Dim ab() As Byte = BitConverter.GetBytes(lValue).Take(iSize).ToArray
                      If bBigEndian Then Array.Reverse(ab)
                      oTiff.AddRange(ab)
                  End Sub
        Dim abDate() As Byte = Text.Encoding.ASCII.GetBytes(sTaken & ControlChars.NullChar)
        oTiff.AddRange(Text.Encoding.ASCII.GetBytes(If(bBigEndian, "MM", "II"))) : Put(42, 2) : Put(8, 4)
        Put(2, 2)
        Put(&H112, 2) : Put(3, 2) : Put(1, 4) : Put(iOrientation, 2) : Put(0, 2)
        Put(&H8769, 2) : Put(4, 2) : Put(1, 4) : Put(8 + 30, 4)
        Put(0, 4)
        Put(1, 2)
        Put(&H9003, 2) : Put(2, 2) : Put(abDate.Length, 4) : Put(8 + 30 + 18, 4)
        Put(0, 4)
        oTiff.AddRange(abDate)
        Dim abBody() As Byte = Text.Encoding.ASCII.GetBytes("Exif" & ControlChars.NullChar & ControlChars.NullChar).Concat(oTiff).ToArray
        Return New Byte() {&HFF, &HE1, CByte((abBody.Length + 2) >> 8), CByte((abBody.Length + 2) And &HFF)}.Concat(abBody).ToArray
    End Function

End Module
