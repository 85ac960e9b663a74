Imports CommonLibrary
Imports photoSwap
Imports picShow

' The show through photoSwaper, glossyBar, fFullScreen and the program's start.
Public Class ShowTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temporary folder, made unique by a GUID, so one test's
    ''' photos never turn up in another test's folder listing; Dispose deletes it with everything in
    ''' it.
    ''' </summary>
    Private ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), "showTests" & Guid.NewGuid.ToString("N"))
    ''' <summary>
    ''' Options handed to the shows built here; tests set the date range, AutoRotate and
    ''' ShowPictureDate on it before the show is built, while modMain.StartShow works on
    ''' modMain.oOptions instead.
    ''' </summary>
    Private ReadOnly oOptions As New clsOptions
    ''' <summary>
    ''' Set by the finish callback given to photoSwaper, so the Esc test can see that the show
    ''' reported its end.
    ''' </summary>
    Private bFinished As Boolean = False

    Public Sub New()
        Directory.CreateDirectory(sDir)
    End Sub

    ''' <summary>
    ''' Teardown runs in this order: stop the shared timer, close the forms, let their messages run,
    ''' then delete the folder once no form still holds an image file open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' tmrNextPhoto is reached through the type, so it outlives a single show; it stays Nothing
        ' until a show has created it.
        If photoSwaper.tmrNextPhoto IsNot Nothing Then photoSwaper.tmrNextPhoto.Enabled = False
        ' ToList takes a copy first, because closing a form changes Application.OpenForms while it
        ' is being enumerated.
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
            oForm.Close()
        Next
        Pump(0.1)
        Directory.Delete(sDir, True)
    End Sub

    ''' <summary>A show of iCount small photos, each its own shade, started as the program starts it.</summary>
    Private Function StartedShow(ByVal iCount As Integer) As photoSwaper
        ' Keys 0 to iCount-1 are the slide numbers, and each 60 by 40 photo has red set to i*8 so
        ' every slide differs; from i = 32 on, i*8 passes 255 and FromArgb throws, so iCount stays
        ' at 32 or below.
        Dim cPhotos As New Dictionary(Of Integer, picInfo)
        For i As Integer = 0 To iCount - 1
            cPhotos.Add(i, New picInfo(Jpeg(Path.Combine(sDir, i & ".jpg"), 60, 40, Color.FromArgb(i * 8, 0, 0)), True))
        Next
        ' The callbacks only record the finished flag, pass values through unchanged or do
        ' nothing, so only photoSwaper's own behaviour is under test.
        Dim oShow As New photoSwaper(cPhotos, oOptions, New clsPlayVInfo, Sub(b, s) bFinished = b, Function(v) v, Sub() Return, Function(s) s)
        oShow.StartShow()
        Return oShow
    End Function

    Private ReadOnly Property Bar As glossyBar
        Get
            ' Single throws when there is no bar or more than one, so a show that opened a second
            ' bar fails here.
            Return Open(Of glossyBar).Single
        End Get
    End Property

    Private ReadOnly Property Shown As Image
        Get
            ' Several full-screen forms can be open at once, so this takes the image of the last
            ' one that has one.
            Return Open(Of fFullScreen).Select(Function(f) f.picPhoto.Image).Last(Function(i) i IsNot Nothing)
        End Get
    End Property

    Private Function BigPhotos() As String()
        ' Three 900 by 600 noise photos whose dates are out of file order: a is 2021, b is 2022
        ' and c is 2019, so in date order they come c, a, b.
        Return {Jpeg(Path.Combine(sDir, "a.jpg"), 900, 600, Color.Red, True, "2021:06:01 10:00:00"),
                Jpeg(Path.Combine(sDir, "b.jpg"), 900, 600, Color.Red, True, "2022:01:01 10:00:00"),
                Jpeg(Path.Combine(sDir, "c.jpg"), 900, 600, Color.Red, True, "2019:03:01 10:00:00")}
    End Function

    <Fact>
    Public Sub StartShowsTheFolderInDateOrderAndAdvances()
        Dim asBig() As String = BigPhotos()
        ' A small one-colour photo and a large text file share the folder, yet the listing below
        ' expects only the three big photos.
        Jpeg(Path.Combine(sDir, "small.jpg"), 40, 30, Color.Blue, False, "2020:01:01 10:00:00")
        File.WriteAllText(Path.Combine(sDir, "notes.txt"), New String("x"c, 200000))

        ' The arguments are the folder followed by the tunes; True means the show found photos and
        ' started.
        Assert.True(modMain.StartShow({sDir, "one.mp3", "two.mp3"}))
        ' The expected order is c (2019), a (2021), b (2022), which is the order of the date
        ' taken, not the order of the file names.
        Assert.Equal({asBig(2), asBig(0), asBig(1)}, modMain.LoadPhotos(modMain.oOptions).Values.Select(Function(p) p.PicturePath))
        Assert.Equal(0, modMain.oOptions.CurrentSlide)
        ' The label counts from 1, so slide 0 reads "1 OF 3".
        Assert.Equal("Now showing:" & vbNewLine & "1 OF 3", Bar.lbNowShowing.Text)
        Assert.Equal(New Size(900, 600), Shown.Size)

        ' Waits at most 4 s and returns as soon as the timer has moved to slide 1, instead of
        ' sleeping for a fixed time.
        Pump(4, Function() modMain.oOptions.CurrentSlide = 1)
        Assert.Equal(1, modMain.oOptions.CurrentSlide)
        Assert.Equal("Now showing:" & vbNewLine & "2 OF 3", Bar.lbNowShowing.Text)
    End Sub

    <Fact>
    Public Sub DateFilterLeavesOutPhotosTakenOutsideTheRange()
        Dim asBig() As String = BigPhotos()
        ' LoadPhotos takes both the folder and the allowed extensions from the options.
        oOptions.SourceLocation = sDir
        oOptions.FileExtensions.Add("jpg")
        ' A start of 2020-01-01 keeps a (2021) and b (2022) and drops c (2019).
        oOptions.DateTakenRangeStart = New Date(2020, 1, 1)
        Assert.Equal({asBig(0), asBig(1)}, modMain.LoadPhotos(oOptions).Values.Select(Function(p) p.PicturePath))
        ' An end of 2021-12-31 also drops b, dated 2022-01-01, leaving only a.
        oOptions.DateTakenRangeEnd = New Date(2021, 12, 31)
        Assert.Equal({asBig(0)}, modMain.LoadPhotos(oOptions).Values.Select(Function(p) p.PicturePath))
    End Sub

    <Fact>
    Public Sub AMissingFolderHasNoPhotosToShow()
        Using oDriver As New DialogDriver
            oDriver.AnswerMessageBox("OK")
            ' The test expects False for a missing folder and exactly one message box, which the
            ' driver answers with OK.
            Assert.False(modMain.StartShow({Path.Combine(sDir, "missing"), "one.mp3"}))
            Assert.Equal({"MessageBoxForm"}, oDriver.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub TheDateIsDrawnOnThePhotoAndAutoRotateTurnsIt()
        oOptions.AutoRotate = True
        oOptions.ShowPictureDate = True
        ' libgdiplus reads EXIF only from larger files, so the turned photo is noise; its EXIF is
        ' in Motorola byte order.
        File.WriteAllText(Path.Combine(sDir, "broken.jpg"), "not a photo")
        ' Slide 0 is plain white with no EXIF, slide 1 is noise with orientation 6 in Motorola
        ' order, and slide 2 is a text file named .jpg.
        Dim cPhotos As New Dictionary(Of Integer, picInfo) From {
            {0, New picInfo(Jpeg(Path.Combine(sDir, "white.jpg"), 300, 200, Color.White), True)},
            {1, New picInfo(Jpeg(Path.Combine(sDir, "turned.jpg"), 900, 600, Color.White, True, "2020:05:06 07:08:09", 6, True), True)},
            {2, New picInfo(Path.Combine(sDir, "broken.jpg"), True)}}
        ' The picInfo must read orientation 6 from the big-endian EXIF for the rotation check
        ' below to mean anything.
        Assert.Equal(6, cPhotos(1).PictureOrientation)
        ' Built with oOptions so the AutoRotate and ShowPictureDate set above take effect.
        Call New photoSwaper(cPhotos, oOptions, New clsPlayVInfo, Sub(b, s) bFinished = b, Function(v) v, Sub() Return, Function(s) s).StartShow()

        ' Holds on to the first bitmap so the end of the test can check that it was disposed.
        Dim oShown As Bitmap = CType(Shown, Bitmap)
        ' On a white photo any pixel with red below 200 in row 6, x 0 to 59, can only come from
        ' the date drawn in the corner; more than 10 such pixels must be found.
        Dim iDarkened As Integer = Enumerable.Range(0, 60).Count(Function(x) oShown.GetPixel(x, 6).R < 200)
        Assert.True(iDarkened > 10, "date overlay pixels: " & iDarkened)
        ' The middle stays white, so the text is drawn only in that corner.
        Assert.True(oShown.GetPixel(150, 150).R > 240)

        ' Clicking the photo pauses the show, so Next alone decides which slide comes next.
        Click(Open(Of fFullScreen).First.picPhoto)
        Click(Bar.picNext)
        ' Orientation 6 swaps width and height, so 900 by 600 is shown as 600 by 900.
        Assert.Contains(New Size(600, 900), Open(Of fFullScreen).Select(Function(f) f.picPhoto.Image.Size))

        ' A photo that does not load is a blank one, dated too; the first photo, replaced, is released.
        Click(Bar.picNext)
        Assert.Equal("Now showing:" & vbNewLine & "3 OF 3", Bar.lbNowShowing.Text)
        Assert.Contains(New Size(600, 400), Open(Of fFullScreen).Select(Function(f) f.picPhoto.Image.Size))
        ' Reading Width of a disposed Bitmap throws ArgumentException, so this is how the test
        ' sees that the first bitmap was disposed.
        Assert.ThrowsAny(Of ArgumentException)(Function() oShown.Width)
    End Sub

    <Fact>
    Public Sub PauseShowsTheBarAndPlaySpaceOrLeavingResume()
        StartedShow(3)
        Dim oPhotoForm As fFullScreen = Open(Of fFullScreen).First

        ' A click on the photo pauses the show: the timer stops and the bar becomes almost fully
        ' opaque.
        Click(oPhotoForm.picPhoto)
        Assert.True(photoSwaper.bPaused)
        Assert.False(photoSwaper.tmrNextPhoto.Enabled)
        Assert.True(Bar.Opacity > 0.9)
        Click(Bar.picPlay)
        Assert.False(photoSwaper.bPaused)
        Assert.True(photoSwaper.tmrNextPhoto.Enabled)

        ' Space toggles the pause from both the photo form and the bar.
        Type(oPhotoForm, " "c)
        Assert.True(photoSwaper.bPaused)
        Type(Bar, " "c)
        Assert.False(photoSwaper.bPaused)

        Click(oPhotoForm.picPhoto)
        ' With the show paused, the cursor is put 50 px above the bar's top edge, and the show is
        ' expected to resume within 3 s without any click.
        Cursor.Position = New Point(Bar.Left + 5, Bar.Top - 50)
        Pump(3, Function() Not photoSwaper.bPaused)
        Assert.False(photoSwaper.bPaused)
        Assert.True(photoSwaper.tmrNextPhoto.Enabled)
    End Sub

    <Fact>
    Public Sub SkipButtonsLandOnTheRightPhoto()
        StartedShow(30)
        ' The show is paused first, so the timer cannot move the slide between the checked steps.
        Click(Open(Of fFullScreen).First.picPhoto)
        ' Traced over 30 slides: 0+20=20, -5=15, -10=5, +10=15, +5=20; then +20 lands on 0 rather
        ' than 40 mod 30 = 10; then Next 1, Next 2, Prev 1, +20=21, -20=1, +5=6, and Restart goes
        ' back to 0.
        Dim aSteps = {New With {.Button = Bar.picPlus20, .Slide = 20}, New With {.Button = Bar.picMinus5, .Slide = 15},
                      New With {.Button = Bar.picMinus10, .Slide = 5}, New With {.Button = Bar.picPlus10, .Slide = 15},
                      New With {.Button = Bar.picPlus5, .Slide = 20}, New With {.Button = Bar.picPlus20, .Slide = 0},
                      New With {.Button = Bar.picNext, .Slide = 1}, New With {.Button = Bar.picNext, .Slide = 2},
                      New With {.Button = Bar.picPrev, .Slide = 1}, New With {.Button = Bar.picPlus20, .Slide = 21},
                      New With {.Button = Bar.picMinus20, .Slide = 1}, New With {.Button = Bar.picPlus5, .Slide = 6},
                      New With {.Button = Bar.picRestart, .Slide = 0}}
        For Each oStep In aSteps
            Click(oStep.Button)
            ' oOptions is the object the show updates, so CurrentSlide shows where each click
            ' landed.
            Assert.Equal(oStep.Slide, oOptions.CurrentSlide)
            Assert.Equal("Now showing:" & vbNewLine & (oStep.Slide + 1) & " OF 30", Bar.lbNowShowing.Text)
        Next
    End Sub

    <Fact>
    Public Sub SpeedAndSoundReachTheProgramAndTheTunePlayer()
        BigPhotos()
        Assert.True(modMain.StartShow({sDir, "one.mp3", "two.mp3"}))

        Click(Bar.picSpeedUp)
        ' The label and the program's option must agree after each speed change.
        Assert.Equal("2.25s", Bar.lbSpeed.Text)
        Assert.Equal(2.25!, modMain.oOptions.SlideShowSpeed)
        ' The test expects ten presses to end at 0.25 s.
        For i As Integer = 1 To 10
            Click(Bar.picSpeedDown)
        Next
        Assert.Equal("0.25s", Bar.lbSpeed.Text)
        Assert.Equal(0.25!, modMain.oOptions.SlideShowSpeed)

        ' One press up gives 60, and two presses down give 40; the tooltip, the player and the
        ' shared VolumeInfo must all follow each change.
        Click(Bar.picVolPlus)
        Assert.Equal(60, modMain.oPlayer.Volume)
        Assert.Equal("Current Volume is: 60%", Bar.ToolTip1.GetToolTip(Bar.picVolume))
        Click(Bar.picVolMinus)
        Click(Bar.picVolMinus)
        Assert.Equal(40, modMain.oPlayer.Volume)
        Assert.Equal(40, photoSwaper.VolumeInfo.CurrentVolume)

        Click(Bar.picMute)
        Assert.True(modMain.oPlayer.Mute)
        Click(Bar.picMute)
        Assert.False(modMain.oPlayer.Mute)

        ' The first tune named on the command line plays first, and skipping goes through both
        ' tunes and back to the first.
        Assert.Equal("one.mp3", modMain.oPlayer.NowPlaying)
        Click(Bar.picSkipSong)
        Assert.Equal("two.mp3", modMain.oPlayer.NowPlaying)
        Click(Bar.picSkipSong)
        Assert.Equal("one.mp3", modMain.oPlayer.NowPlaying)
    End Sub

    <Fact>
    Public Sub EscOnThePhotoClosesTheShow()
        StartedShow(2)
        ' Esc must call the finish callback, close every full-screen form and stop the timer.
        Press(Open(Of fFullScreen).First, Keys.Escape)
        Assert.True(bFinished)
        Assert.Empty(Open(Of fFullScreen))
        Assert.False(photoSwaper.tmrNextPhoto.Enabled)
    End Sub

    <Fact>
    Public Sub TheStopButtonEndsTheProgram()
        BigPhotos()
        ' TestEnvironment keeps the licence check inside its own registry key; the driver answers
        ' the trial offer with Cancel and then clicks Stop on the bar.
        Using oEnv As New TestEnvironment, oDriver As New DialogDriver
            oDriver.Answer(Of fTrialActivation)(Sub(f) f.cmdCancel.PerformClick()) _
                   .Answer(Of glossyBar)(Sub(f) Click(f.picStop))
            modMain.Main({sDir})
            ' Main returns, and the two dialogs appear in this order.
            Assert.Equal({"fTrialActivation", "glossyBar"}, oDriver.Seen)
        End Using
        Assert.Empty(Open(Of fFullScreen))
    End Sub

    <Fact>
    Public Sub AStopDuringAPhotoChangeEndsTheProgram()
        BigPhotos()
        Dim tmStart As Date = Now
        Using oEnv As New TestEnvironment, oDriver As New DialogDriver
            ' Once the program's loop runs, the stop waits in the queue for the DoEvents of the
            ' photo change that Next starts.
            oDriver.Answer(Of fTrialActivation)(Sub(f) f.cmdCancel.PerformClick()) _
                   .Answer(Function(f) TypeOf f Is glossyBar AndAlso Application.MessageLoop,
                           Sub(f)
                               f.BeginInvoke(New Action(Sub() Click(CType(f, glossyBar).picStop)))
                               Click(CType(f, glossyBar).picNext)
                           End Sub)
            modMain.Main({sDir})
        End Using
        ' The 20-second limit turns a stop that was lost into a failure instead of a run that
        ' never ends.
        Assert.True(Now.Subtract(tmStart).TotalSeconds < 20, "the program went on after the stop")
    End Sub

End Class
