' Full-screen slideshow form that sends user input to callbacks set by its owner: a photo click or
' the space key calls the pause callback, and Escape calls the stop callback. Both callbacks
' should be registered through AddPauseShow and AddStopShow before input arrives. FadeOut dims the
' form, and PreSizePan sizes and centres the photo panel.
Imports CommonLibrary

Public Class fFullScreen
    Public sngFadeInStep As Single = 0.0002
    Dim StopShow As glossyBar._StopShowRemote
    Dim PauseShow As _PauseShow
    Delegate Sub _PauseShow()

    Sub AddPauseShow(ByVal oPauseShow As _PauseShow)
        PauseShow = oPauseShow
    End Sub

    Sub AddStopShow(ByVal tStopShow As glossyBar._StopShowRemote)
        StopShow = tStopShow
    End Sub

    Sub FadeOut(ByVal sngOpacity As Single)
        Try
            Dim dtNow As Date = Now
            If Environment.Is64BitOperatingSystem = True Then
                ' On 64-bit systems opacity drops by sngFadeInStep per pass, with DoEvents keeping
                ' the form painting. Going from 1.0 to 0 takes 5000 passes. Other systems, or any
                ' exception, set opacity to 0 at once.
                Do Until Me.Opacity <= sngOpacity
                    Me.Opacity = Me.Opacity - sngFadeInStep
                    Application.DoEvents()
                    ' After 2 seconds the opacity jumps to the target, which ends the loop.
                    If Now.Subtract(dtNow).TotalSeconds > 2 Then
                        Me.Opacity = sngOpacity
                    End If
                Loop
            Else
                Me.Opacity = 0
            End If
        Catch ex As Exception
            Me.Opacity = 0
        End Try
    End Sub

#Region "Key and Mouse Events"
    Private Sub picPhoto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPhoto.Click
        Try
            PauseShow.Invoke()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub fFullScreen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                StopShow.Invoke()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub fFullScreen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = " " Then
            PauseShow.Invoke()
            SetCursorPos(60, Me.Height - 20)
        End If
    End Sub
#End Region

    Public Sub PreSizePan(ByVal iPicWidth As Integer, ByVal iPicHeight As Integer)
        Try
            panComposite.Visible = False

            Dim oScreen As Screen
            oScreen = Screen.FromControl(Me)
            Dim rWorkingArea As Rectangle = oScreen.WorkingArea
            panComposite.Height = rWorkingArea.Height - 20
            ' A landscape picture gets a 3:2 panel, and a portrait or square one gets 2:3. For a
            ' 1060-high working area, the panel is 1040 high and 1560 wide when landscape.
            If iPicWidth > iPicHeight Then
                panComposite.Width = (panComposite.Height * 3) / 2
            Else
                panComposite.Width = (panComposite.Height * 2) / 3
            End If

            ' Centres the panel horizontally. With a 1920 width, 960 − 780 gives Left 180.
            panComposite.Left = (rWorkingArea.Width / 2) - (panComposite.Width / 2)
            panComposite.Visible = True
        Catch ex As Exception
        End Try
    End Sub
End Class
