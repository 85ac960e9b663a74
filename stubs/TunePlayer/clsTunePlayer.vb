' Stand-in for the tune player, the device that plays the show's music: it keeps the track list,
' the track playing, the volume and mute, and answers each request with the state it applied.
' It makes no sound.
Public Class clsTunePlayer
    Private ReadOnly cTracks As New List(Of String)
    Private iTrack As Integer = 0
    Private iVolume As Integer = 50
    Private bMute As Boolean = False

    Public Sub New(ByVal cNTracks As IEnumerable(Of String))
        cTracks.AddRange(cNTracks)
    End Sub

    ''' <summary>
    ''' The track playing, or "" with no tracks.
    ''' </summary>
    Public ReadOnly Property NowPlaying As String
        Get
            If cTracks.Count = 0 Then Return ""
            Return cTracks(iTrack)
        End Get
    End Property

    Public ReadOnly Property Volume As Integer
        Get
            Return iVolume
        End Get
    End Property

    Public ReadOnly Property Mute As Boolean
        Get
            Return bMute
        End Get
    End Property

    ''' <summary>
    ''' Applies a volume, kept within 0 to 100, and the mute.
    ''' </summary>
    Public Sub SetVolume(ByVal iNewVolume As Integer, ByVal bNewMute As Boolean)
        iVolume = Math.Max(0, Math.Min(100, iNewVolume))
        bMute = bNewMute
    End Sub

    ''' <summary>
    ''' Moves to the next track, back to the first after the last.
    ''' </summary>
    Public Sub SkipTrack()
        If cTracks.Count > 0 Then iTrack = (iTrack + 1) Mod cTracks.Count
    End Sub
End Class
