Imports CommonLibrary
Imports photoSwap

' The classes beside the show: clsOptions, clsFile, PhotoDateComparer and clsPlayVInfo.
Public Class PhotoSwapClassTests
    Implements IDisposable

    ''' <summary>
    ''' The constructor creates a fresh temp folder for each test instance, and Dispose deletes it
    ''' with its contents.
    ''' </summary>
    Private ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), "swapTests" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(sDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(sDir, True)
    End Sub

    ''' <summary>
    ''' Test photos differ only in name, date-taken text and orientation.
    ''' </summary>
    Private Function Photo(sName As String, Optional sTaken As String = Nothing, Optional iOrientation As Integer = 0) As picInfo
        Return New picInfo(Jpeg(Path.Combine(sDir, sName), 900, 600, Color.Gray, True, sTaken, iOrientation), True)
    End Function

    <Fact>
    Public Sub FiltersOfClsOptions()
        Dim oOptions As New clsOptions
        oOptions.FileExtensions.AddRange({"jpg", "png"})
        ' Extensions are listed without the dot and match regardless of case. False means the file
        ' passes.
        Assert.False(oOptions.ExtFiltered("C:\photos\a.JPG"))
        Assert.True(oOptions.ExtFiltered("a.txt"))
        Assert.True(oOptions.ExtFiltered("noextension"))

        Dim sSmall As String = Path.Combine(sDir, "small.bin"), sBig As String = Path.Combine(sDir, "big.bin")
        ' A VB array takes its upper bound, so these files hold 153599 and 153600 bytes. The
        ' smaller one is filtered, the exact size is kept, and a missing file is not filtered.
        File.WriteAllBytes(sSmall, New Byte(153598) {})
        File.WriteAllBytes(sBig, New Byte(153599) {})
        Assert.True(oOptions.SizeFiltered(sSmall))
        Assert.False(oOptions.SizeFiltered(sBig))
        Assert.False(oOptions.SizeFiltered(Path.Combine(sDir, "missing.jpg")))

        Dim oTaken As picInfo = Photo("taken.jpg", "2020:06:15 12:00:00")
        ' With no dates set, the range reads N/A and nothing is filtered.
        Assert.Equal("N/A", oOptions.DateRange)
        Assert.False(oOptions.DateFiltered(oTaken))
        oOptions.DateTakenRangeEnd = New Date(2020, 6, 15, 12, 0, 0)
        ' A photo taken exactly at the end is filtered, so the end is exclusive.
        Assert.True(oOptions.DateFiltered(oTaken))
        Assert.StartsWith("TAKEN BEFORE ", oOptions.DateRange)
        oOptions.DateTakenRangeEnd = New Date(1800, 1, 1)
        oOptions.DateTakenRangeStart = New Date(2020, 6, 15)
        ' This early end counts as none: the range reads TAKEN AFTER and the photo passes.
        Assert.False(oOptions.DateFiltered(oTaken))
        Assert.StartsWith("TAKEN AFTER ", oOptions.DateRange)
        oOptions.DateTakenRangeEnd = New Date(2020, 6, 16)
        Assert.False(oOptions.DateFiltered(oTaken))
        Assert.StartsWith("TAKEN BETWEEN ", oOptions.DateRange)
        oOptions.DateTakenRangeStart = New Date(2020, 6, 15, 12, 0, 0)
        ' A start equal to the taken time also filters the photo.
        Assert.True(oOptions.DateFiltered(oTaken))
    End Sub

    <Fact>
    Public Sub SpeedStepCloneAndPlayOptions()
        Dim oOptions As New clsOptions
        oOptions.SlideShowSpeed = 1.3!
        ' Speed snaps to steps of 0.25 and is raised to at least 0.25. A zero fade step becomes
        ' 0.001.
        Assert.Equal(1.25!, oOptions.SlideShowSpeed)
        oOptions.SlideShowSpeed = 2.25!
        Assert.Equal(2.25!, oOptions.SlideShowSpeed)
        oOptions.SlideShowSpeed = 0.1!
        Assert.Equal(0.25!, oOptions.SlideShowSpeed)
        oOptions.FadeInStep = 0
        Assert.Equal(0.001!, oOptions.FadeInStep)

        oOptions.FileExtensions.Add("jpg")
        oOptions.DestinationLocation = "/copies"
        oOptions.SourceLocation = " /photos "
        oOptions.AutoRotate = True
        oOptions.IncludeSubs = False
        oOptions.SourceType = 7
        ' The clone trims SourceLocation, keeps AutoRotate and IncludeSubs, and turns SourceType 7
        ' into SOURCE_HD. It gets speed 2.0, not the 0.25 set above.
        Dim oClone As clsOptions = oOptions.Clone
        Assert.Equal("/photos", oClone.SourceLocation)
        Assert.True(oClone.AutoRotate)
        Assert.False(oClone.IncludeSubs)
        Assert.Equal(clsOptions.SOURCE_HD, oClone.SourceType)
        Assert.Equal(2.0!, oClone.SlideShowSpeed)
        oClone.FileExtensions.Add("png")
        ' The clone owns its own FileExtensions list, so the original still holds only jpg.
        Assert.Equal({"jpg"}, oOptions.FileExtensions)
        Dim oNoDestination As New clsOptions With {.SourceLocation = "/photos", .AutoRotate = True}
        Assert.Equal("/photos", oNoDestination.Clone.SourceLocation)
        Assert.True(oNoDestination.Clone.AutoRotate)

        oOptions.LastRoot = "/photos"
        oOptions.LastStartDate = New Date(2020, 1, 1)
        oOptions.CurrentSlide = 12
        ' The play state resets to an empty root, no subfolders, the default Date of year 1 and
        ' slide -1.
        oOptions.RestePlayOptions()
        Assert.Equal("", oOptions.LastRoot)
        Assert.False(oOptions.LastIncludeSubs)
        Assert.Equal(1, oOptions.LastStartDate.Year)
        Assert.Equal(-1, oOptions.CurrentSlide)
    End Sub

    <Fact>
    Public Sub ClsFileInstancesRotationAndCopyMessage()
        Dim oFile As New clsFile
        Dim oOptions As New clsOptions With {.AutoRotate = True}
        ' An empty clsFile fixes nothing and has no first instance.
        Assert.False(oFile.FixRotation(oOptions))
        Assert.ThrowsAny(Of Exception)(Function() oFile.FirstInstance)

        Dim oTurned As picInfo = Photo("turned.jpg", "2020:01:01 00:00:00", 6)
        Assert.True(oFile.AddInstance(oTurned))
        oFile.AddInstance(Photo("second.jpg"))
        Assert.Equal(2, oFile.InstanceCount)
        Assert.Same(oTurned, oFile.FirstInstance)
        Assert.Throws(Of ArgumentException)(Function() oFile.AddInstance(oTurned))
        ' Orientation 6 on the first instance is fixed only when AutoRotate is on.
        Assert.True(oFile.FixRotation(oOptions))
        Assert.False(oFile.FixRotation(New clsOptions))

        Dim oUpright As New clsFile
        oUpright.AddInstance(Photo("upright.jpg", "2020:01:01 00:00:00", 1))
        ' Orientation 1 needs no fix.
        Assert.False(oUpright.FixRotation(oOptions))

        Assert.Equal("", oFile.CopyMsg)
        oFile.CopyResults.AddRange({clsFile.COPY_PROCESSING_ERROR, clsFile.COPY_SUCCESS})
        ' A success after a processing error reads as copied, and a later rotate success changes
        ' the message. With no success, the error is reported.
        Assert.Equal("Picture copied.", oFile.CopyMsg)
        oFile.CopyResults.Add(clsFile.COPY_ROTATE_SUCCESS)
        Assert.Equal("Picture rotated and copied.", oFile.CopyMsg)
        oFile.CopyResults = New List(Of Integer) From {clsFile.COPY_FAIL_SIZE, clsFile.COPY_PROCESSING_ERROR}
        Assert.Equal("File faild to process", oFile.CopyMsg)
    End Sub

    <Fact>
    Public Sub PhotoDateComparerAndVolumeInfoClone()
        Dim cPhotos As New List(Of picInfo) From {Photo("b.jpg", "2021:01:01 00:00:00"), Photo("a.jpg", "2019:01:01 00:00:00"), Photo("c.jpg", "2022:01:01 00:00:00")}
        cPhotos.Sort(New PhotoDateComparer)
        ' Photos are sorted oldest first, whatever their order in the list.
        Assert.Equal({"a.jpg", "b.jpg", "c.jpg"}, cPhotos.Select(Function(p) Path.GetFileName(p.PicturePath)))
        Assert.Equal(0, New PhotoDateComparer().Compare(cPhotos(0), cPhotos(0)))

        Dim oInfo As New clsPlayVInfo With {.CurrentVolume = 30, .NewVolume = 40, .CurrentMute = True, .NewMute = False}
        Dim oCopy As clsPlayVInfo = oInfo.Clone
        oCopy.NewVolume = 90
        ' Changing the copy's NewVolume leaves the original at 40.
        Assert.Equal({30, 40}, {oCopy.CurrentVolume, oInfo.NewVolume})
        Assert.True(oCopy.CurrentMute)
    End Sub

End Class
