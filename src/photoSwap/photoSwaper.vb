Imports CommonLibrary
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports imgCaldaRia

Partial Public Class photoSwaper

    Private NotifyMainWindow As _MonitorCallBack
    Private ChangeVolume As _PlayMonitor
    Private SkipTrack As _SkipTrack
    Private SetSpeed As _SetSpeed
    Private cPhInstances As Dictionary(Of Integer, picInfo)
    Private oOptions As clsOptions

    Private ptLastMPosition As Point
    Private tmMoveStart As Date
    Private bMouseMoving As Boolean = False
    Private Shared oCurrVolume As clsPlayVInfo

    ''' <summary>
    ''' Created lazily, so a read before any assignment yields the default of 50% and unmuted.
    ''' </summary>
    Public Shared Property VolumeInfo() As clsPlayVInfo
        Get
            If IsNothing(oCurrVolume) Then oCurrVolume = New clsPlayVInfo
            Return oCurrVolume
        End Get
        Set(ByVal value As clsPlayVInfo)
            oCurrVolume = value
        End Set
    End Property

    Friend Shared tmrNextPhoto As Timer

    Private ClosingShow As Boolean = False

    Private fBar As glossyBar
    Private fSlides(1) As fFullScreen
    Friend Shared bShowCanceled As Boolean = False
    Friend Shared bPaused As Boolean = False
    ''' <summary>
    ''' The indexes stay -1 until SetupBase assigns forms 0 and 1.
    ''' </summary>
    Private iTopIDX As Integer = -1
    Private iBottomIDX As Integer = -1

    Private iImgHeight, iImgWidth As Integer

    Private iScreenDPI As Integer = 0

    ''' <summary>
    ''' Starts the show from the first photo: the two slide forms and the bar, the first photo, and
    ''' the timer that shows the next one every clsOptions.SlideShowSpeed seconds.
    ''' </summary>
    Public Sub StartShow()
        bShowCanceled = False
        bPaused = False
        oOptions.CurrentSlide = -1
        ' The timer exists before the forms do, since the bar can pause or close the show while
        ' the first photo fades in.
        tmrNextPhoto = New Timer
        AddHandler tmrNextPhoto.Tick, AddressOf tmrNextPhoto_Tick
        SetupBase()
        LoadNextPhoto()
        tmrNextPhoto.Interval = CInt(oOptions.SlideShowSpeed * 1000)
        tmrNextPhoto.Enabled = Not (bPaused OrElse ClosingShow)
    End Sub

    ''' <summary>
    ''' Clears the pause and starts the timer again; the bar hands this to its play button, space
    ''' and the cursor leaving it.
    ''' </summary>
    Public Sub ResumeShow()
        bPaused = False
        If Not ClosingShow Then tmrNextPhoto.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the next photo while the show is not paused. The interval follows the speed, so a
    ''' speed set on the bar holds from the next photo on.
    ''' </summary>
    Private Sub tmrNextPhoto_Tick(ByVal sender As Object, ByVal e As EventArgs)
        If bPaused OrElse ClosingShow Then Return
        tmrNextPhoto.Interval = CInt(oOptions.SlideShowSpeed * 1000)
        LoadNextPhoto()
    End Sub

    Private Sub SetupBase()
        Try
            Dim tmpGraphic As Graphics

            iTopIDX = 0
            iBottomIDX = 1
            fSlides(iTopIDX) = New fFullScreen

            fSlides(iTopIDX).Focus()

            fSlides(iBottomIDX) = New fFullScreen
            fSlides(iBottomIDX).Focus()
            tmpGraphic = fSlides(iBottomIDX).CreateGraphics
            iScreenDPI = tmpGraphic.DpiY
            tmpGraphic.Dispose()

            fSlides(iTopIDX).Opacity = 0
            fSlides(iBottomIDX).Opacity = 0

            fSlides(iTopIDX).AddPauseShow(New fFullScreen._PauseShow(AddressOf PauseShow))
            fSlides(iBottomIDX).AddPauseShow(New fFullScreen._PauseShow(AddressOf PauseShow))

            fSlides(iTopIDX).AddStopShow(New glossyBar._StopShowRemote(AddressOf CloseShow))
            fSlides(iBottomIDX).AddStopShow(New glossyBar._StopShowRemote(AddressOf CloseShow))

            fSlides(iTopIDX).Show()
            fSlides(iBottomIDX).Show()

            fSlides(iTopIDX).TopMost = True
            fSlides(iTopIDX).BringToFront()

            Try
                Dim tmNow As Date = Now
                If Environment.Is64BitOperatingSystem() = False Then
                    fSlides(iTopIDX).Opacity = 1
                Else
                    ' The fade-in runs only on 64-bit systems. Elsewhere, and on any error, the
                    ' form is shown at once. After 800 ms the opacity is forced to 1.
                    While (fSlides(iTopIDX).Opacity < 1)
                        fSlides(iTopIDX).Opacity += oOptions.FadeInStep
                        Application.DoEvents()
                        If Now.Subtract(tmNow).TotalMilliseconds > 800 Then fSlides(iTopIDX).Opacity = 1
                    End While
                End If
            Catch ex As Exception
                fSlides(iTopIDX).Opacity = 1
            End Try

            SetupBar()
        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    Private Sub SetupBar()
        Try
            fBar = New glossyBar

            fBar.AddVControl(New glossyBar._VolumeControl(AddressOf VControlRemote))
            fBar.AddSkipTrack(New glossyBar._SkipTrack(AddressOf SkipTrackRemote))
            fBar.AddSkipPhotos(New glossyBar._SkipPhotos(AddressOf SkipPhotosLocal))
            fBar.AddRewind(New glossyBar._Rewind(AddressOf Rewind))
            fBar.AddPauseShow(New _PauseShow(AddressOf PauseShow))
            fBar.AddResumeShow(New _ResumeShow(AddressOf ResumeShow))
            fBar.AddCloseShow(New _CloseShow(AddressOf CloseShow))
            fBar.AddSetSpeed(New glossyBar._SetSpeed(AddressOf RemoteSetSpeed))
            fBar.ToolTip1.Active = oOptions.ToolTips
            fBar.lbSpeed.Text = oOptions.SlideShowSpeed.ToString("0.00s")

            Dim tmpRec As Rectangle = Screen.PrimaryScreen.Bounds
            fBar.Width = tmpRec.Width

            ' Narrow screens shorten the paused label: the full text above 1020 px, "PAUSED" above
            ' 900 px, and none otherwise.
            If fBar.Width > 1020 Then
                fBar.lbNowShowing.Width = 120
                fBar.lbPaused.Left = fBar.lbNowShowing.Left + 125
            ElseIf fBar.Width > 900 Then
                fBar.lbPaused.Text = "PAUSED"
            Else
                fBar.lbPaused.Text = ""
            End If

            ' The paused label stretches to 5 px left of the volume-minus button.
            fBar.lbPaused.Width = fBar.picVolMinus.Left - 5 - fBar.lbPaused.Left
            fBar.Left = 0

            fBar.Top = tmpRec.Height - fBar.Height - 50
            ' This overrides the line above. The bar's bottom edge is aligned with the bottom of
            ' the slide form.
            fBar.Top = fSlides(iBottomIDX).Top + fSlides(0).Height - fBar.Height
            fBar.Opacity = 0
            fBar.sngFadeInStep = oOptions.FadeInStep

            With VolumeInfo
                If .CurrentMute Then
                    fBar.picMute.Image = My.Resources.SMute02
                Else
                    fBar.picMute.Image = My.Resources.SMute01
                End If

                Select Case .CurrentVolume
                    Case 0
                        fBar.picVolume.Image = My.Resources.SVolume000
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 0%")
                    Case 10
                        fBar.picVolume.Image = My.Resources.SVolume010
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 10%")
                    Case 20
                        fBar.picVolume.Image = My.Resources.SVolume020
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 20%")
                    Case 30
                        fBar.picVolume.Image = My.Resources.SVolume030
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 30%")
                    Case 40
                        fBar.picVolume.Image = My.Resources.SVolume040
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 40%")
                    Case 50
                        fBar.picVolume.Image = My.Resources.SVolume050
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 50%")
                    Case 60
                        fBar.picVolume.Image = My.Resources.SVolume060
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 60%")
                    Case 70
                        fBar.picVolume.Image = My.Resources.SVolume070
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 70%")
                    Case 80
                        fBar.picVolume.Image = My.Resources.SVolume080
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 80%")
                    Case 90
                        fBar.picVolume.Image = My.Resources.SVolume090
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 90%")
                    Case 100
                        fBar.picVolume.Image = My.Resources.SVolume100
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 100%")
                    ' Any volume that is not a multiple of 10 from 0 to 100 is reset to 20% and
                    ' sent to the player. VolumeInfo is then replaced by the player's reply.
                    Case Else
                        .NewVolume = 20
                        VolumeInfo = ChangeVolume.Invoke(VolumeInfo)
                        fBar.picVolume.Image = My.Resources.SVolume020
                        fBar.ToolTip1.SetToolTip(fBar.picVolume, "Current Volume is: 20%")
                End Select
            End With


            fBar.Show()
            fBar.Focus()
        Catch ex As Exception
            Throw New ApplicationException("FBar setup failed - " & ex.Message)
        End Try
    End Sub

    Public Sub CloseShow()
        Try
            tmrNextPhoto.Enabled = False
            bPaused = False
            ' This shared flag stays set after the show closes.
            bShowCanceled = True

            ClosingShow = True

            ' Visible forms are faded out before they are closed. The tuned FadeInStep is handed
            ' back to the main window so that later shows start with it.
            If fSlides(iBottomIDX).Opacity > 0 Then fSlides(iBottomIDX).FadeOut(0)
            If fSlides(iTopIDX).Opacity > 0 Then fSlides(iTopIDX).FadeOut(0)

            fSlides(iBottomIDX).Close()
            fSlides(iBottomIDX).Dispose()
            fSlides(iTopIDX).Close()
            fSlides(iTopIDX).Dispose()

            NotifyMainWindow.Invoke(True, oOptions.FadeInStep)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub PauseShow()
        Try
            If tmrNextPhoto.Enabled Then tmrNextPhoto.Enabled = False

            bPaused = True
            fBar.ShowBar()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadNextPhoto(Optional iSkip As Integer = 0)
        Try
            Dim dNow As Date = Nothing
            Dim iExecTime As Integer = 0

            Dim nPhoto As Image = GetNextPhoto(iSkip)
            iImgHeight = nPhoto.Height
            iImgWidth = nPhoto.Width

            fSlides(iBottomIDX).PreSizePan(iImgWidth, iImgHeight)

            If oOptions.ShowPictureDate Then
                Dim sPhotoDate As String
                sPhotoDate = cPhInstances.Item(oOptions.CurrentSlide).PictureDate.ToLongDateString & " " & cPhInstances.Item(oOptions.CurrentSlide).PictureDate.ToShortTimeString

                Dim iDispHeight As Integer = fSlides(iBottomIDX).picPhoto.Height
                Dim nhGraf As Graphics = Graphics.FromImage(nPhoto)
                ' Draw 14 points as seen on screen. Image pixels per display pixel scale the size,
                ' and 72 / DpiY converts to points. GetNextPhoto sets 72 DPI, so that factor is
                ' normally 1. For example, a 3000 px high image shown 1000 px high gives 14 * 3 =
                ' 42 pt.
                Dim nfont As New Font(fSlides(iBottomIDX).lbCancel.Font.Name, CSng(14 * (iImgHeight / iDispHeight) * (72 / nhGraf.DpiY)), FontStyle.Regular)


                Dim nTxtBrush As New SolidBrush(Color.FromArgb(100, Color.Black))
                Dim nSize As SizeF

                nSize = nhGraf.MeasureString(sPhotoDate, nfont)
                Dim iHeight As Integer = CInt(nSize.Height)
                ' Round up to the next even number, with at least 1 px of padding (37 becomes 38,
                ' 40 becomes 42), so that halving the height below is exact.
                If iHeight Mod 2 = 0 Then
                    iHeight += 2
                Else
                    iHeight += 1
                End If
                Dim iWidth As Integer = CInt(nSize.Width)
                If iWidth Mod 2 = 0 Then
                    iWidth += 2
                Else
                    iWidth += 1
                End If


                ' X is shifted right by half the box height so that the rounded left cap, drawn at
                ' X - height / 2, stays inside the image. The margin is 3 display pixels, scaled
                ' to image pixels.
                Dim nDrawPoint As Point = New Point(CInt(CInt(3 * (iImgHeight / iDispHeight)) + (iHeight / 2)), CInt(3 * (iImgHeight / iDispHeight)))
                Dim nRectangle As New Rectangle(nDrawPoint.X, nDrawPoint.Y, iWidth, iHeight)

                nhGraf.FillRectangle(nTxtBrush, nRectangle)

                ' The two half discs, 90 to 270 degrees on the left and 270 to 90 on the right,
                ' round the ends of the rectangle into a pill shape.
                nhGraf.FillPie(nTxtBrush, New Rectangle(CInt(nRectangle.X - (nRectangle.Height / 2)), nRectangle.Y, nRectangle.Height, nRectangle.Height), 90, 180)
                nhGraf.FillPie(nTxtBrush, New Rectangle(CInt(nRectangle.X + nRectangle.Width - (nRectangle.Height / 2)), nRectangle.Y, nRectangle.Height, nRectangle.Height), 270, 180)

                ' The black text is drawn one display pixel down and right, then the light text
                ' goes back at the original point, so the black copy shows as a shadow.
                nDrawPoint.X += CInt(iImgHeight / iDispHeight)
                nDrawPoint.Y += CInt(iImgHeight / iDispHeight)
                nhGraf.DrawString(sPhotoDate, nfont, Brushes.Black, nDrawPoint)

                nDrawPoint.X -= CInt(iImgHeight / iDispHeight)
                nDrawPoint.Y -= CInt(iImgHeight / iDispHeight)
                nhGraf.DrawString(sPhotoDate, nfont, Brushes.Gainsboro, nDrawPoint)

                nhGraf.Dispose()
                nfont.Dispose()
                nTxtBrush.Dispose()
            End If

            fBar.lbNowShowing.Text = "Now showing:" & vbNewLine & (oOptions.CurrentSlide + 1).ToString & " OF " & cPhInstances.Count.ToString
            ' The picture box gets a clone because nPhoto is disposed below, and the photo it
            ' showed before is disposed once replaced.
            Dim oShown As Image = fSlides(iBottomIDX).picPhoto.Image
            fSlides(iBottomIDX).picPhoto.Image = nPhoto.Clone()
            If oShown IsNot Nothing Then oShown.Dispose()

            nPhoto.Dispose()

            ' Reset before fading: the top form is fully shown, and the bottom form is hidden and
            ' then raised above it so that it fades in over the current photo.
            fSlides(iTopIDX).Opacity = 1
            fSlides(iBottomIDX).Opacity = 0
            fSlides(iBottomIDX).TopMost = True
            fSlides(iBottomIDX).BringToFront()
            Application.DoEvents()

            dNow = Now

            ' This loop never yields, so the 2000 ms cap is the only thing that ends it when
            ' FadeInStep is zero or negative.
            While fSlides(iBottomIDX).Opacity < 1
                fSlides(iBottomIDX).Opacity += oOptions.FadeInStep
                If Now.Subtract(dNow).TotalMilliseconds > 2000 Then
                    fSlides(iBottomIDX).Opacity = 1
                End If
            End While
            Application.DoEvents()
            ' Tune FadeInStep towards a fade of 400 to 500 ms. For example, a step of 0.05 becomes
            ' 0.055 after a 600 ms fade and 0.045 after a 300 ms fade. A paused show is skipped so
            ' that time spent paused does not skew the step.
            If Not bPaused Then
                iExecTime = CInt(Now.Subtract(dNow).TotalMilliseconds)
                If iExecTime > 500 Then
                    ' The step grows by 10%, so the next fade takes fewer iterations.
                    oOptions.FadeInStep += (oOptions.FadeInStep * 0.1)
                ElseIf iExecTime < 400 Then
                    oOptions.FadeInStep -= (oOptions.FadeInStep * 0.1)
                End If
            End If
            'Flip
            iBottomIDX = iTopIDX
            ' Swap roles after the fade. The form just faded in becomes the top, and the one now
            ' hidden beneath it becomes the bottom that receives the next photo. The indexes are
            ' always 0 and 1.
            iTopIDX = 1 - iBottomIDX
        Catch ex As Exception

        End Try
    End Sub

    Friend Function GetNextPhoto(Optional iSkip As Integer = 0) As Image
        Try
            ' The slide advances by 1 + iSkip. Any result outside the list goes to the first photo
            ' rather than wrapping, so skipping past either end restarts at 0.
            Dim iNextPhIDX As Integer = 1 + iSkip
            oOptions.CurrentSlide += iNextPhIDX
            If oOptions.CurrentSlide > (cPhInstances.Count - 1) OrElse oOptions.CurrentSlide < 0 Then oOptions.CurrentSlide = 0

            Dim sPhotoPath As String
            Dim nPhoto As Bitmap
            sPhotoPath = cPhInstances(oOptions.CurrentSlide).PicturePath
            nPhoto = Bitmap.FromFile(sPhotoPath)
            Dim oLoaded As Image = nPhoto

            If oOptions.AutoRotate = True Then
                ' Only 3, 6 and 8 are rotated, by 180, 90 and 270. RotateImage returns other
                ' values as an unrotated copy.
                If cPhInstances(oOptions.CurrentSlide).PictureOrientation >= 2 Then _
                    nPhoto = RotateImage(oLoaded, cPhInstances(oOptions.CurrentSlide).PictureOrientation)
            End If

            ' A fixed 72 DPI keeps the date font calculation in LoadNextPhoto independent of each
            ' file's stored resolution.
            nPhoto.SetResolution(72, 72)

            ' The clone is returned; the photo as loaded (and turned) is released.
            GetNextPhoto = nPhoto.Clone()
            nPhoto.Dispose()
            oLoaded.Dispose()
        Catch ex As Exception
            ' If a file fails to load, a blank 600 x 400 bitmap is returned so that the show keeps
            ' running.
            Return New System.Drawing.Bitmap(600, 400, Imaging.PixelFormat.Format24bppRgb)
        End Try
    End Function

    Public Sub New(ByVal cNPhotos As Dictionary(Of Integer, picInfo), _
                   ByVal oNOptions As clsOptions, _
                   ByVal oVInfo As clsPlayVInfo, _
                   ByRef oCallBack As _MonitorCallBack, _
                   ByVal oPlayMonitor As _PlayMonitor, _
                   ByVal oSkipTrack As _SkipTrack, _
                   ByVal oSetSpeed As _SetSpeed)
        cPhInstances = cNPhotos
        oOptions = oNOptions
        NotifyMainWindow = oCallBack
        ChangeVolume = oPlayMonitor
        SkipTrack = oSkipTrack
        ' VolumeInfo is Shared, so constructing a show replaces the volume state for every
        ' instance.
        VolumeInfo = oVInfo
        SetSpeed = oSetSpeed
    End Sub

    Public Function VControlRemote(ByVal oVolInfo As clsPlayVInfo) As clsPlayVInfo
        Try
            Return ChangeVolume.Invoke(oVolInfo)
        Catch ex As Exception
            ' If the player call fails, the volume state is left unchanged.
            Return VolumeInfo
        End Try
    End Function

    Public Sub SkipTrackRemote()
        Try
            'Skip track button hit
            SkipTrack.Invoke()
        Catch ex As Exception

        End Try
    End Sub

    Public Function RemoteSetSpeed(ByVal sngNSpeed As Single) As Single
        Try
            Dim tmpSpeed As Single = SetSpeed.Invoke(sngNSpeed)
            ' The speed returned by the callback is adopted, since it may differ from the one
            ' requested. If the callback fails, 2.0 is returned.
            If oOptions.SlideShowSpeed <> tmpSpeed Then oOptions.SlideShowSpeed = tmpSpeed
            Return tmpSpeed
        Catch ex As Exception
            Return 2.0

        End Try
    End Function

    Public Sub SkipPhotosLocal(ByVal iStep As Integer)
        Try
            LoadNextPhoto(iStep)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Rewind()
        Try
            ' The skip is chosen so that CurrentSlide + skip + 1 = 0, which always lands on the
            ' first photo.
            LoadNextPhoto(-oOptions.CurrentSlide - 1)
        Catch ex As Exception

        End Try
    End Sub

    Friend Sub SetVolume()
        Try
            ' The player is called only when the requested mute or volume differs from the current
            ' one. Only the Current fields are copied from its reply.
            If VolumeInfo.CurrentMute <> VolumeInfo.NewMute OrElse _
                    VolumeInfo.CurrentVolume <> VolumeInfo.NewVolume Then
                With ChangeVolume.Invoke(VolumeInfo)
                    VolumeInfo.CurrentMute = .CurrentMute
                    VolumeInfo.CurrentVolume = .CurrentVolume
                End With

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Function RotateImage(ByRef tPhoto As Image, ByVal iOrientation As Integer) As Image
        Try
            Dim oldImage As Bitmap = CType(tPhoto.Clone, Bitmap)
            Dim newImage As Image
            Dim iAngle As Integer

            Select Case iOrientation
                Case 3
                    iAngle = pelroriaImg.ROTATE_180
                Case 6
                    iAngle = pelroriaImg.ROTATE_90
                Case 8
                    iAngle = pelroriaImg.ROTATE_270
                Case Else
                    Return oldImage
            End Select

            newImage = pelroriaImg.RotateImage(oldImage, iAngle)
            oldImage.Dispose()
            Return newImage

        Catch ex As Exception
            Return tPhoto
        End Try
    End Function

    Private ReadOnly Property ImageShrink() As Boolean
        Get
            Try
                Return iImgHeight > fSlides(iBottomIDX).picPhoto.Height
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Private ReadOnly Property PixelRatio() As Double
        Get
            Try
                If FillHeight Then
                    ' With the 4000 x 3000 example on a 1080 px display this is 3000 / 1080, about
                    ' 2.78 image pixels per screen pixel.
                    Return iImgHeight / fSlides(iBottomIDX).picPhoto.Height
                Else
                    Return iImgWidth / fSlides(iBottomIDX).picPhoto.Width
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

    Private ReadOnly Property FillHeight() As Boolean
        Get
            'Check if it can scale so height = full height
            Try
                'Fillheight and cut width
                If ((iImgWidth / (iImgHeight / fSlides(iBottomIDX).picPhoto.Height) <= fSlides(iBottomIDX).picPhoto.Width)) Then _
                    Return True Else Return False
            Catch ex As Exception
                Throw ex
            End Try
        End Get
    End Property

    Public Delegate Sub _CloseShow()
    Public Delegate Sub _MonitorCallBack(ByVal bShowFinished As Boolean, ByVal sngFadeStep As Single)
    Public Delegate Sub _PauseShow()
    Public Delegate Function _PlayMonitor(ByVal oPlayVInfo As clsPlayVInfo) As clsPlayVInfo
    Public Delegate Sub _ResumeShow()
    Public Delegate Sub _SkipTrack()
    Public Delegate Function _SetSpeed(ByVal sngNSpeed As Single) As Single

End Class

''' <summary>
''' Current fields hold the player's state and New fields hold the request, so a change is pending
''' while they differ.
''' </summary>
Public Class clsPlayVInfo
    Public CurrentVolume As Integer = 50
    Public NewVolume As Integer = 50
    Public CurrentMute As Boolean = False
    Public NewMute As Boolean = False

    Public Function Clone() As clsPlayVInfo
        Try
            Dim newInfo As New clsPlayVInfo
            newInfo.CurrentMute = CurrentMute
            newInfo.CurrentVolume = CurrentVolume
            newInfo.NewMute = NewMute
            newInfo.NewVolume = NewVolume
            Return newInfo
        Catch ex As Exception
            Return New clsPlayVInfo
        End Try
    End Function
End Class

''' <summary>
''' Orders photos by ascending date. Equal dates compare as 0.
''' </summary>
Public Class PhotoDateComparer
    Implements System.Collections.Generic.IComparer(Of picInfo)

    Public Function Compare(ByVal p1 As picInfo, ByVal p2 As picInfo) As Integer Implements System.Collections.Generic.IComparer(Of picInfo).Compare
        If p1.PictureDate > p2.PictureDate Then
            Return 1
        ElseIf p1.PictureDate < p2.PictureDate Then
            Return -1
        Else
            Return 0
        End If
    End Function
End Class
