' Stand-in for the maker's CommonLibrary: a photo's path, the date it is shown and ordered by, and
' its EXIF orientation. The date is the EXIF date taken when asked for and present, otherwise the
' file's own last-write date.
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO

Public Class picInfo
    Private Const EXIF_ORIENTATION As Integer = &H112
    Private Const EXIF_DATE_TAKEN As Integer = &H9003

    Private sPath As String
    Private tmDate As Date
    Private iOrientation As Integer = 1

    Public Sub New(ByVal sPicturePath As String, ByVal bUsePictureTakenDate As Boolean)
        sPath = sPicturePath
        tmDate = File.GetLastWriteTime(sPicturePath)
        Try
            Using oStream As New FileStream(sPicturePath, FileMode.Open, FileAccess.Read)
                Using oImage As Image = Image.FromStream(oStream, False, False)
                    For Each oItem As PropertyItem In oImage.PropertyItems
                        If oItem.Id = EXIF_ORIENTATION AndAlso oItem.Len >= 2 Then
                            ' libgdiplus hands the value over in the file's byte order ("II" or
                            ' "MM"), GDI+ in the machine's: an orientation (1 to 8) is the non-zero
                            ' byte in either.
                            iOrientation = Math.Max(oItem.Value(0), oItem.Value(1))
                        ElseIf oItem.Id = EXIF_DATE_TAKEN AndAlso bUsePictureTakenDate Then
                            Dim sTaken As String = Text.Encoding.ASCII.GetString(oItem.Value).TrimEnd(ControlChars.NullChar)
                            Dim tmTaken As Date
                            If Date.TryParseExact(sTaken, "yyyy:MM:dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, tmTaken) Then tmDate = tmTaken
                        End If
                    Next
                End Using
            End Using
        Catch ex As Exception
            ' Not an image this host can read: the file's own date and no rotation.
        End Try
    End Sub

    Public ReadOnly Property PicturePath As String
        Get
            Return sPath
        End Get
    End Property

    Public ReadOnly Property PictureDate As Date
        Get
            Return tmDate
        End Get
    End Property

    Public ReadOnly Property PictureOrientation As Integer
        Get
            Return iOrientation
        End Get
    End Property
End Class
