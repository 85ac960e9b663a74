' Holds the copy and slideshow settings. These are source and destination roots, the source kind,
' extension, size and date-taken filters, rotation, slideshow timing, music tracks and the
' last-used playback state. ExtFiltered, SizeFiltered and DateFiltered return True when a file
' should be left out. When any of them hits an error it returns False, so the file is kept. Date
' getters turn years before 1900 into an unset Date, which the filter and DateRange treat as "no
' bound". Clone copies only the copy-related settings.
Imports CommonLibrary
Imports System.IO

''' <summary>
''' Marked for runtime serialization of its fields, so renaming or retyping a field changes what is
''' stored.
''' </summary>
<Serializable()> _
Public Class clsOptions
    Public Const SOURCE_HD As Integer = &H0
    Public Const SOURCE_SD As Integer = &H1
    Public Const SOURCE_CD As Integer = &H2


    Private sDestination As String = "" 'Absolute path to the destination root
    Private sSource As String = "" 'Absolute path to the source root location
    Private iSourcetDrive As Integer = SOURCE_HD
    Private bSubs As Boolean = True

    Private cExts As List(Of String)
    ''' <summary>
    ''' Minimum size in bytes, 153600 = 150 × 1024. SizeFiltered excludes files smaller than this.
    ''' </summary>
    Private iMinSize As Long = 153600

    Private bUseTaken As Boolean = True
    Private bAutoRotate As Boolean = False

    ''' <summary>
    ''' Default slideshow speed. The setter keeps it in steps of 0.25 and the getter keeps it at no
    ''' less than 0.25.
    ''' </summary>
    Private sngSpeed As Single = 2
    Private sngFStep As Single = 0.001

    Private tmStart As Date
    Private tmEnd As Date
    Private cTracks As List(Of String)
    Private bShowDate As Boolean = False
    Private bTTips As Boolean = True

    Private sLRoot As String 'Last Selected directory {Sorce)
    Private sLMusic As String = ""
    Private bLISubs As Boolean
    Private tmLSDate As Date
    Private tmLEDate As Date
    Private iCurrentSlide As Integer = 0

    Public Property DestinationLocation() As String
        Get
            Return sDestination
        End Get
        Set(ByVal value As String)
            sDestination = value.Trim
        End Set
    End Property


    Public Property SourceLocation() As String
        Get
            Return sSource
        End Get
        Set(ByVal value As String)
            sSource = value.Trim
        End Set
    End Property


    Public Property SourceType() As Integer
        Get
            Return iSourcetDrive
        End Get
        Set(ByVal value As Integer)
            ' Any value other than the three source constants falls back to SOURCE_HD.
            Select Case value
                Case SOURCE_HD, SOURCE_SD, SOURCE_CD

                    iSourcetDrive = value
                Case Else
                    iSourcetDrive = SOURCE_HD
            End Select
        End Set
    End Property

    Public Property IncludeSubs() As Boolean
        Get
            Return Me.bSubs
        End Get
        Set(ByVal value As Boolean)
            bSubs = value
        End Set
    End Property

    Public Property FileExtensions() As List(Of String)
        Get
            If IsNothing(cExts) Then cExts = New List(Of String)
            Return cExts
        End Get
        Set(ByVal value As List(Of String))
            cExts = value
        End Set
    End Property

    Public Function ExtFiltered(ByVal tFile As String) As Boolean
        Try
            ' The list must hold lowercase extensions without a dot. "a.JPG" gives ".JPG", then
            ' ".jpg", then "jpg". An empty list filters every file, and a file without an
            ' extension is filtered unless the list holds an empty string.
            Return Not FileExtensions.Contains(Path.GetExtension(tFile).ToLower.Trim("."c))

        Catch ex As Exception
            Return False

        End Try
    End Function

    Public Function SizeFiltered(ByVal tFile As String) As Boolean
        Try
            Dim oFI As New FileInfo(tFile)

            ' A missing or unreadable file throws here and is reported as not filtered.
            Return oFI.Length < iMinSize

        Catch ex As Exception
            Return False

        End Try
    End Function

    Public Property UsePictureTakenDate() As Boolean
        Get
            Return bUseTaken
        End Get
        Set(ByVal value As Boolean)
            bUseTaken = value
        End Set
    End Property


    Public Property AutoRotate() As Boolean
        Get
            Return bAutoRotate
        End Get
        Set(ByVal value As Boolean)
            bAutoRotate = value
        End Set
    End Property


    Public Property SlideShowSpeed() As Single
        Get
            ' A stored value below 0.25, such as the 0 left by setting 0.2, is raised to 0.25 on
            ' read.
            If IsNothing(sngSpeed) OrElse sngSpeed < 0.25 Then sngSpeed = 0.25
            Return sngSpeed
        End Get
        Set(ByVal value As Single)
            Try
                ' Rounds to hundredths, then down to a multiple of 0.25: 1.3 gives 130, then 5,
                ' then 1.25, and 0.6 gives 0.5. An overflowing value resets the speed to 2.
                sngSpeed = CSng((CType(CSng(value * 100), Long) \ 25) * 0.25)
            Catch ex As Exception
                sngSpeed = 2
            End Try
        End Set
    End Property

    Public Property FadeInStep() As Single
        Get
            ' A zero step is replaced on read, so callers never get 0.
            If sngFStep = 0 Then sngFStep = 0.001
            Return sngFStep
        End Get
        Set(ByVal value As Single)
            sngFStep = value
        End Set
    End Property


    Public Property DateTakenRangeStart() As Date
        Get
            ' Years before 1900, including the unset Date of year 1, are reset to Nothing. That is
            ' why the checks below test for a year under 1000.
            If IsNothing(tmStart) OrElse tmStart.Year < 1900 Then
                tmStart = Nothing
            End If
            Return tmStart
        End Get
        Set(ByVal value As Date)
            tmStart = value
        End Set
    End Property

    Public Property DateTakenRangeEnd() As Date
        Get
            If IsNothing(tmEnd) OrElse tmEnd.Year < 1900 Then tmEnd = Nothing
            Return tmEnd
        End Get
        Set(ByVal value As Date)
            tmEnd = value
        End Set
    End Property

    Public ReadOnly Property FilterByDate() As Boolean
        Get
            ' True when either bound is set.
            Return DateTakenRangeStart.Year > 1000 Or DateTakenRangeEnd.Year > 1000
        End Get
    End Property

    Public Function DateFiltered(ByVal tFile As picInfo) As Boolean
        Try

            ' Both bounds unset means no date filtering, so every picture is kept.
            If DateTakenRangeStart.Year < 1000 And DateTakenRangeEnd.Year < 1000 Then
                '-- None selected
                Return False

            ElseIf DateTakenRangeStart.Year < 1000 Then
                ' Only an end bound: pictures taken at or after the end are excluded.
                Return DateTakenRangeEnd.Subtract(tFile.PictureDate).TotalMilliseconds <= 0

            ElseIf DateTakenRangeEnd.Year < 1000 Then
                ' Only a start bound: pictures taken at or before the start are excluded.
                Return DateTakenRangeStart.Subtract(tFile.PictureDate).TotalMilliseconds >= 0

            Else
                ' Both bounds: a picture is kept only when it lies strictly between start and end.
                ' A picture taken exactly at the start instant is excluded.
                Return (tFile.PictureDate.Subtract(DateTakenRangeStart).TotalMilliseconds <= 0 OrElse DateTakenRangeEnd.Subtract(tFile.PictureDate).TotalMilliseconds <= 0)

            End If
        Catch ex As Exception
            Return False

        End Try
    End Function

    Public ReadOnly Property DateRange() As String
        Get
            Try
                ' The wording follows the same bound tests as DateFiltered, so the text matches
                ' what the filter does.
                If DateTakenRangeStart.Year < 1000 And DateTakenRangeEnd.Year < 1000 Then
                    '-- None selected
                    Return "N/A"

                ElseIf DateTakenRangeStart.Year < 1000 Then
                    '-- Not selected
                    Return "TAKEN BEFORE " & DateTakenRangeEnd.ToShortDateString

                ElseIf DateTakenRangeEnd.Year < 1000 Then
                    Return "TAKEN AFTER " & DateTakenRangeStart.ToShortDateString

                Else
                    Return "TAKEN BETWEEN " & DateTakenRangeStart.ToShortDateString & " and " & DateTakenRangeEnd.ToShortDateString

                End If

            Catch ex As Exception
                Return "EXCEPTION"

            End Try
        End Get
    End Property

    ''' <summary>
    ''' Copies destination, a new extension list with the same items, subfolder flag, source, source
    ''' kind, date-taken settings and AutoRotate. Slideshow speed, fade step, tracks, display flags,
    ''' last-used state and the current slide keep their new-object defaults.
    ''' </summary>
    Public Function Clone() As clsOptions
        Try
            Dim oReply As New clsOptions
            With oReply
                .DestinationLocation = DestinationLocation
                For Each Item As String In FileExtensions
                    .FileExtensions.Add(Item)
                Next
                .IncludeSubs = IncludeSubs
                .SourceLocation = SourceLocation
                .SourceType = Me.SourceType
                .UsePictureTakenDate = UsePictureTakenDate
                .DateTakenRangeStart = DateTakenRangeStart
                .DateTakenRangeEnd = DateTakenRangeEnd
                .AutoRotate = AutoRotate
            End With

            Return oReply

        Catch ex As Exception
            ' On any error the caller gets default options rather than a partial copy.
            Return New clsOptions

        End Try
    End Function


    Public Property PlaybackTracks() As List(Of String)
        Get
            If IsNothing(cTracks) Then cTracks = New List(Of String)
            Return cTracks
        End Get
        Set(ByVal value As List(Of String))
            cTracks = value
        End Set
    End Property

    Public Property ShowPictureDate() As Boolean
        Get
            Return bShowDate
        End Get
        Set(ByVal value As Boolean)
            bShowDate = value
        End Set
    End Property

    Public Property ToolTips() As Boolean
        Get
            Return bTTips
        End Get
        Set(ByVal value As Boolean)
            bTTips = value
        End Set
    End Property

    Public Property LastRoot() As String
        Get
            ' An unset root is reported as an empty string, never Nothing.
            If IsNothing(sLRoot) Then sLRoot = ""
            Return sLRoot
        End Get
        Set(ByVal value As String)
            sLRoot = value
        End Set
    End Property

    Public Property LastMusic() As String
        Get
            Return sLMusic
        End Get
        Set(ByVal value As String)
            sLMusic = value


        End Set
    End Property

    Public Property LastIncludeSubs() As Boolean
        Get
            Return bLISubs
        End Get
        Set(ByVal value As Boolean)
            bLISubs = value
        End Set
    End Property

    Public Property LastStartDate() As Date
        Get
            If IsNothing(tmLSDate) OrElse tmLSDate.Year < 1900 Then
                tmLSDate = Nothing
            End If
            Return tmLSDate
        End Get
        Set(ByVal value As Date)
            tmLSDate = value


        End Set
    End Property

    Public Property LastEndDate() As Date
        Get
            If IsNothing(tmLEDate) OrElse tmLEDate.Year < 1900 Then
                tmLEDate = Nothing
            End If
            Return tmLEDate

        End Get
        Set(ByVal value As Date)
            tmLEDate = value

        End Set
    End Property

    Public Property CurrentSlide() As Integer
        Get
            Return iCurrentSlide
        End Get
        Set(ByVal value As Integer)
            iCurrentSlide = value
        End Set
    End Property

    ''' <summary>
    ''' Clears the last-used playback state. CurrentSlide becomes -1, not its initial 0, and the
    ''' cleared dates read back as unset through the date getters.
    ''' </summary>
    Public Sub RestePlayOptions()
        Me.LastRoot = ""
        Me.LastIncludeSubs = False
        Me.LastStartDate = Nothing
        Me.LastEndDate = Nothing
        Me.CurrentSlide = -1
    End Sub


End Class
