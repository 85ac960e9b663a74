Imports System.IO
Imports CommonLibrary
Imports photoSwap
Imports TunePlayer
Imports velbeVel

''' <summary>
''' The start of picShow With Tunes: the licence through velbeVel, then the show of the photo folder
''' named by the first argument, with the music tracks named by the others.
''' </summary>
Module modMain
    Friend Const APP_CODE As String = "PSM"
    Friend Const APP_NAME As String = "picShow With Tunes"
    Friend Const REG_PATH As String = "SOFTWARE\picShow With Tunes"
    Friend ReadOnly IMAGE_EXTENSIONS() As String = {"jpg", "jpeg", "png", "bmp", "gif", "tif", "tiff"}

    Friend oOptions As clsOptions
    Friend oPlayer As clsTunePlayer
    Friend oShow As photoSwaper
    Private bShowEnded As Boolean = False

    <STAThread()> _
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        If Not CheckLicense(My.Application.Info.DirectoryPath, REG_PATH) Then Return
        If args.Length = 0 Then
            MsgBox("Usage: picShow <photo folder> [track ...]")
            Return
        End If
        ' A show stopped while its first photo still fades in has ended before the loop would start.
        If StartShow(args) AndAlso Not bShowEnded Then
            AddHandler Application.Idle, AddressOf EndWhenShowEnded
            Application.Run()
            RemoveHandler Application.Idle, AddressOf EndWhenShowEnded
        End If
    End Sub

    ''' <summary>
    ''' A stop during a photo change ends the loop of that change's DoEvents, where Mono drops the
    ''' quit: the program's own loop ends it again once it is idle.
    ''' </summary>
    Private Sub EndWhenShowEnded(ByVal sender As Object, ByVal e As EventArgs)
        If bShowEnded Then Application.ExitThread()
    End Sub

    ''' <summary>
    ''' Shows the dialog the licence calls for: the trial offer on a new install, the register
    ''' reminder for a DEMO licence, the expiry warning for a trial or time-limited licence with no
    ''' days left, whose CONTINUE opens the registration. False when the program must end.
    ''' </summary>
    Friend Function CheckLicense(ByVal sAppPath As String, ByVal sRegPath As String) As Boolean
        Dim oLicense As New clsVelbeVel(sRegPath, sAppPath, "", "")
        If oLicense.NewInstall Then
            Using oTrial As New fTrialActivation
                If oTrial.ShowDialog() = DialogResult.OK Then Call New License().Register(sAppPath, sRegPath, APP_NAME, APP_CODE, True)
            End Using
            Return True
        End If

        Select Case oLicense.LicenseType
            Case clsVelbeVel.licDEMO
                Using oWarning As New fWarning
                    If oWarning.ShowDialog() = DialogResult.OK Then Call New License().Register(sAppPath, sRegPath, APP_NAME, APP_CODE, True)
                End Using
            Case clsVelbeVel.licTEMP, clsVelbeVel.licTLIMITED
                If oLicense.DaysLeft <= 0 Then
                    Using oExpired As New fLicWarning
                        oExpired.cmdCancel.Visible = True
                        oExpired.cmdContinue.Visible = True
                        If oExpired.ShowDialog() <> DialogResult.OK Then Return False
                    End Using
                    ' CONTINUE: the registration (no trial), then the licence as it reads now.
                    Call New License().Register(sAppPath, sRegPath, APP_NAME, APP_CODE, False)
                    oLicense = New clsVelbeVel(sRegPath, sAppPath, "", "")
                    Select Case oLicense.LicenseType
                        Case clsVelbeVel.licTEMP, clsVelbeVel.licTLIMITED
                            Return oLicense.DaysLeft > 0
                    End Select
                End If
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Starts the show of the folder args(0) with the tracks that follow. False when the folder
    ''' holds no photo to show.
    ''' </summary>
    Friend Function StartShow(ByVal args() As String) As Boolean
        bShowEnded = False
        oOptions = New clsOptions
        oOptions.SourceLocation = args(0)
        oOptions.PlaybackTracks = args.Skip(1).ToList
        oOptions.FileExtensions = IMAGE_EXTENSIONS.ToList
        oPlayer = New clsTunePlayer(oOptions.PlaybackTracks)

        Dim cPhotos As Dictionary(Of Integer, picInfo) = LoadPhotos(oOptions)
        If cPhotos.Count = 0 Then
            MsgBox("No photos to show in " & oOptions.SourceLocation)
            Return False
        End If

        Dim oVolume As New clsPlayVInfo
        oVolume.CurrentVolume = oPlayer.Volume
        oVolume.NewVolume = oPlayer.Volume
        oShow = New photoSwaper(cPhotos, oOptions, oVolume, AddressOf ShowFinished, AddressOf ChangeVolume, AddressOf oPlayer.SkipTrack, AddressOf SetSpeed)
        oShow.StartShow()
        Return True
    End Function

    ''' <summary>
    ''' The folder's photos (with its subfolders when IncludeSubs) that no extension, size or date
    ''' filter leaves out, in the order they were taken; none when the folder does not exist.
    ''' </summary>
    Friend Function LoadPhotos(ByVal oNOptions As clsOptions) As Dictionary(Of Integer, picInfo)
        If Not Directory.Exists(oNOptions.SourceLocation) Then Return New Dictionary(Of Integer, picInfo)
        Dim eSearch As SearchOption = If(oNOptions.IncludeSubs, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
        Dim cFound As New List(Of picInfo)
        For Each sFile As String In Directory.GetFiles(oNOptions.SourceLocation, "*", eSearch)
            If oNOptions.ExtFiltered(sFile) OrElse oNOptions.SizeFiltered(sFile) Then Continue For
            Dim oPhoto As New picInfo(sFile, oNOptions.UsePictureTakenDate)
            If Not oNOptions.DateFiltered(oPhoto) Then cFound.Add(oPhoto)
        Next
        cFound.Sort(New PhotoDateComparer)

        Dim cPhotos As New Dictionary(Of Integer, picInfo)
        For i As Integer = 0 To cFound.Count - 1
            cPhotos.Add(i, cFound(i))
        Next
        Return cPhotos
    End Function

    Private Sub ShowFinished(ByVal bShowFinished As Boolean, ByVal sngFadeStep As Single)
        bShowEnded = True
        Application.ExitThread()
    End Sub

    ''' <summary>
    ''' Hands the requested volume and mute to the tune player and answers with what it applied.
    ''' </summary>
    Private Function ChangeVolume(ByVal oRequest As clsPlayVInfo) As clsPlayVInfo
        oPlayer.SetVolume(oRequest.NewVolume, oRequest.NewMute)
        Dim oApplied As clsPlayVInfo = oRequest.Clone
        oApplied.CurrentVolume = oPlayer.Volume
        oApplied.CurrentMute = oPlayer.Mute
        Return oApplied
    End Function

    Private Function SetSpeed(ByVal sngNSpeed As Single) As Single
        oOptions.SlideShowSpeed = sngNSpeed
        Return oOptions.SlideShowSpeed
    End Function
End Module
