' Shows a borderless, rounded control bar over a running photo show and passes each user action to
' callbacks that the owning code registers through the Add methods. Button handlers call those
' delegates and then update icons, tooltips or labels from what the callbacks return. Volume state
' is shared through photoSwaper.VolumeInfo: handlers clone it, send the clone to VolumeControl and
' store the result back. ShowBar fades the form in and starts tmrChecForExit. Each tick checks the
' cursor, and once the bar has been shown for more than a second with the cursor outside it, the
' tick calls HideBar, which stops the timer, calls ResumeShow and fades out. Most handlers discard
' exceptions, so an action whose callback was never registered ends without effect.
Imports CommonLibrary

Public Class glossyBar
    '''
    ''' Separar bien las cosas
    ''' 


    Friend sngFadeInStep As Single = 0.0002


#Region "Registro de los delegados"
    ''' <summary>
    ''' Receives a clsPlayVInfo whose New values carry the requested change and returns the
    ''' resulting state. The volume and mute handlers copy that state into photoSwaper.VolumeInfo.
    ''' </summary>
    Public Delegate Function _VolumeControl(ByVal oPlayVInfo As clsPlayVInfo) As clsPlayVInfo
    Private VolumeControl As _VolumeControl
    ''' <summary>
    ''' Keeps a single handler, so a second call replaces the first instead of adding to it; the
    ''' same holds for every Add method below.
    ''' </summary>
    Public Sub AddVControl(ByVal oVControl As _VolumeControl)
        VolumeControl = oVControl
    End Sub

    ''' <summary>
    ''' Receives the proposed seconds value and returns the value actually applied. The speed
    ''' buttons display the returned value, not the one they asked for.
    ''' </summary>
    Public Delegate Function _SetSpeed(ByVal sngNSpeed As Single) As Single
    Private SetSpeed As _SetSpeed
    Public Sub AddSetSpeed(ByVal oSetSpeed As _SetSpeed)
        SetSpeed = oSetSpeed
    End Sub

    ''' <summary>
    ''' Invoked only by the skip-song button.
    ''' </summary>
    Public Delegate Sub _SkipTrack()
    Private SkipTrack As _SkipTrack
    Public Sub AddSkipTrack(ByVal oSkipTrack As _SkipTrack)
        SkipTrack = oSkipTrack
    End Sub

    ''' <summary>
    ''' Receives the offset sent by the navigation buttons. Those offsets differ from the button
    ''' names by one: next sends 0, +5 sends 4, +10 sends 9 and +20 sends 19, while previous sends
    ''' -2, -5 sends -6, -10 sends -11 and -20 sends -21.
    ''' </summary>
    Public Delegate Sub _SkipPhotos(ByVal iStep As Integer)
    Private SkipPhotos As _SkipPhotos
    Public Sub AddSkipPhotos(ByVal oSkipPhotos As _SkipPhotos)
        SkipPhotos = oSkipPhotos
    End Sub

    ''' <summary>
    ''' Invoked by the restart button before the bar is hidden.
    ''' </summary>
    Public Delegate Sub _Rewind()
    Private Rewind As _Rewind
    Public Sub AddRewind(ByVal oRewind As _Rewind)
        Rewind = oRewind
    End Sub


    ''' <summary>
    ''' Invoked after HideBar by both the Escape key and the stop button, so the bar has already
    ''' faded out when the owner closes the show.
    ''' </summary>
    Private CloseShowRemote As photoSwaper._CloseShow
    Public Sub AddCloseShow(ByVal oCloseShow As photoSwaper._CloseShow)
        CloseShowRemote = oCloseShow
    End Sub

    Private PauseShow As photoSwaper._PauseShow
    Public Sub AddPauseShow(ByVal oPauseShow As photoSwaper._PauseShow)
        PauseShow = oPauseShow
    End Sub

    ''' <summary>
    ''' Called by HideBar and by the space key. HideBar depends on it being registered, because a
    ''' failed Invoke there skips the fade.
    ''' </summary>
    Private ResumeShow As photoSwaper._ResumeShow
    Public Sub AddResumeShow(ByVal oResumeShow As photoSwaper._ResumeShow)
        ResumeShow = oResumeShow
    End Sub


    ''' <summary>
    ''' Set on each ShowBar call. The timer tick compares against it and never hides the bar within
    ''' the first second, so the bar cannot vanish the moment it appears under a cursor that is
    ''' elsewhere.
    ''' </summary>
    Private tmShowingStart As DateTime
    Public Delegate Sub _StopShowRemote()
    Public StopShow As _StopShowRemote
#End Region

#Region "Interface Grafica"
    ''' <summary>
    ''' Lowers Opacity toward sngOpacity in steps of sngFadeInStep. Application.DoEvents between
    ''' steps lets the form repaint during the fade. If 400 ms pass first, the opacity jumps
    ''' straight to the target.
    ''' </summary>
    Private Sub FadeOut(ByVal sngOpacity As Single)
        'Esta función la creé porque el métodos FadeIn que tiene la clase
        'modFadings tiene un efecto extraño, en simulaciones que realicé
        'hay veces que vuelve a desaparecer el GlossyBar (programado para
        'que aparece fluido y despacio) y vuelve a aparecer completo sin
        'transición los pasos de fade de Opacidad que le falta
        'pensando en esto creé esta función para garantizar el fade desde
        'este modulo y hacerlo tan rapido como lo desee

        Dim tmInicio As DateTime
        Try
            'Este código permite que el anuncio entre rapidito
            tmInicio = Now
            ' Only 64-bit systems get the gradual fade; on other systems the else branch drops the
            ' opacity to 0 whatever target was passed in.
            If Environment.Is64BitOperatingSystem Then
                While Me.Opacity > sngOpacity
                    Me.Opacity = Me.Opacity - Me.sngFadeInStep
                    Application.DoEvents()
                    ' Once the opacity is forced to the target, the While condition fails on its
                    ' next check and the loop ends.
                    If Now.Subtract(tmInicio).TotalMilliseconds > 400 Then
                        Me.Opacity = sngOpacity
                    End If
                End While
            Else
                Me.Opacity = 0
            End If
        Catch ex As Exception
            ' Any failure during the fade leaves the bar fully transparent rather than partly
            ' faded.
            Me.Opacity = 0
        End Try
    End Sub
#End Region


#Region "Eventos del objeto"
    ''' <summary>
    ''' Escape first hides the bar, which also calls ResumeShow, and only then asks the owner to
    ''' close the show.
    ''' </summary>
    Private Sub glossyBar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                HideBar()
                CloseShowRemote.Invoke()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Space only resumes the show; the bar stays visible and the exit timer keeps running.
    ''' </summary>
    Private Sub glossyBar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            If e.KeyChar = CChar(" ") Then
                ResumeShow.Invoke()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clips the form to an outline with 5 by 5 pixel corner arcs. The outline is built from the
    ''' form size at load time, so a later resize does not change the region.
    ''' </summary>
    Private Sub glossyBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Este código es para darle el formato noobox que aprecen
            Dim oGraphicsPath As New System.Drawing.Drawing2D.GraphicsPath
            oGraphicsPath.StartFigure()
            oGraphicsPath.AddArc(New Rectangle(0, 0, 5, 5), 180, 90)
            ' GraphicsPath joins each new segment to the end of the previous one, so any gap
            ' between an arc and a line becomes a straight edge. CloseFigure then joins the last
            ' arc back to the start.
            oGraphicsPath.AddLine(40, 0, Me.Width - 5, 0)
            oGraphicsPath.AddArc(New Rectangle(Me.Width - 5, 0, 5, 5), -90, 90)
            oGraphicsPath.AddLine(Me.Width, 5, Me.Width, Me.Height - 5)
            oGraphicsPath.AddArc(New Rectangle(Me.Width - 5, Me.Height - 5, 5, 5), 0, 90)
            oGraphicsPath.AddLine(Me.Width - 5, Me.Height, 5, Me.Height)
            oGraphicsPath.AddArc(New Rectangle(0, Me.Height - 5, 5, 5), 90, 90)
            oGraphicsPath.CloseFigure()
            ' Everything outside the region is neither drawn nor clickable, which removes the
            ' square corners.
            Me.Region = New Region(oGraphicsPath)

            Me.BackColor = Color.WhiteSmoke
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' HideBar also calls ResumeShow, so play both hides the bar and resumes the show.
    ''' </summary>
    Private Sub picPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPlay.Click
        HideBar()
    End Sub

    ''' <summary>
    ''' Every picture button swaps among three images by pointer state: the _01 image when the
    ''' pointer leaves, _02 on enter and after release, and _03 while pressed. The same pattern
    ''' repeats for each button below.
    ''' </summary>
    Private Sub picPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlay.MouseDown
        Try
            picPlay.Image = My.Resources.SPlay03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlay_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlay.MouseEnter
        Try
            picPlay.Image = My.Resources.SPlay02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlay.MouseLeave
        Try
            picPlay.Image = My.Resources.SPlay01
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The order matches the Escape key: fade out and resume first, then close the show through the
    ''' owner's callback.
    ''' </summary>
    Private Sub picStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picStop.Click
        Try
            HideBar()
            CloseShowRemote.Invoke()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Stops the exit timer first, so no tick runs during the fade and the tick that called this
    ''' method is not restarted. lbPaused is then hidden, because it follows the timer's Enabled
    ''' state.
    ''' </summary>
    Public Sub HideBar()
        Try
            Me.tmrChecForExit.Enabled = False
            Dim tmInicio As DateTime = Now
            Me.lbPaused.Visible = Me.tmrChecForExit.Enabled
            ' If ResumeShow was never registered, this Invoke throws and the catch skips the fade,
            ' leaving the bar at its current opacity.
            Me.ResumeShow.Invoke()
            ' Each pass lowers the opacity by 0.0004 without DoEvents, so the UI thread stays busy
            ' until the loop ends. From 0.95 that is about 2373 passes. After 400 ms the opacity
            ' is forced to 0.001, which ends the loop on the next check.
            While Me.Opacity > 0.001
                Me.Opacity = Me.Opacity - Me.sngFadeInStep * 2
                If Now.Subtract(tmInicio).TotalMilliseconds > 400 Then
                    Me.Opacity = 0.001
                End If
            End While
            ' The loop stops at or just below 0.001, so this line makes the bar fully transparent.
            Me.Opacity = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Records when the bar appeared for the one-second grace period in the tick. lbPaused is set
    ''' from the timer before the timer is enabled, so the label shows only when ShowBar runs again
    ''' while the bar is already active.
    ''' </summary>
    Public Sub ShowBar()
        Try
            Me.tmShowingStart = Now
            Dim tmInicio As DateTime = Now
            Me.lbPaused.Visible = Me.tmrChecForExit.Enabled
            Me.TopMost = True
            Me.BringToFront()
            'Usamos la secuencia para buscar la aparición más suavecita
            While Me.Opacity < 0.95
                Try
                    ' The inner catch keeps the loop going after a failed opacity change. Only
                    ' reaching 0.95 or the 400 ms cap ends the loop.
                    Me.Opacity = Me.Opacity + Me.sngFadeInStep * 2
                    If Now.Subtract(tmInicio).TotalMilliseconds > 400 Then
                        Me.Opacity = 0.95
                    End If
                Catch ex As Exception

                End Try
            End While
            ' The timer starts only after the fade, so the first tick comes when the bar is fully
            ' shown.
            Me.tmrChecForExit.Enabled = True
        Catch ex As Exception
            ' On any failure, the bar is shown at the target opacity and the timer is started, so
            ' it still hides later.
            Me.Opacity = 0.95
            Me.tmrChecForExit.Enabled = True
        End Try
    End Sub

    Private Sub picStop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStop.MouseDown
        Try
            picStop.Image = My.Resources.SStop_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picStop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStop.MouseEnter
        Try
            picStop.Image = My.Resources.SStop_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picStop.MouseLeave
        Try
            picStop.Image = My.Resources.SStop_01
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works on a clone, so the shared VolumeInfo changes only when the callback's result is
    ''' assigned back. Below 100 the request is the current volume plus 10 (40 becomes 50). At 100
    ''' or above, the clone keeps whatever NewVolume it already had.
    ''' </summary>
    Private Sub picVolPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVolPlus.Click
        Try

            Dim oEPlayVInfo As clsPlayVInfo = photoSwaper.VolumeInfo.Clone
            If photoSwaper.VolumeInfo.CurrentVolume < 100 Then
                oEPlayVInfo.NewVolume = oEPlayVInfo.CurrentVolume + 10
            End If

            ' The returned object replaces the shared VolumeInfo reference entirely, unlike the
            ' mute handler, which copies fields into it.
            photoSwaper.VolumeInfo = Me.VolumeControl.Invoke(oEPlayVInfo)


            ' Only multiples of 10 from 0 to 100 match a case. Any other returned volume, such as
            ' 45, leaves the icon and tooltip as they were.
            Select Case photoSwaper.VolumeInfo.CurrentVolume
                Case 0
                    Me.picVolume.Image = My.Resources.SVolume000
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 0%")
                Case 10
                    Me.picVolume.Image = My.Resources.SVolume010
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 10%")
                Case 20
                    Me.picVolume.Image = My.Resources.SVolume020
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 20%")
                Case 30
                    Me.picVolume.Image = My.Resources.SVolume030
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 30%")
                Case 40
                    Me.picVolume.Image = My.Resources.SVolume040
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 40%")
                Case 50
                    Me.picVolume.Image = My.Resources.SVolume050
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 50%")
                Case 60
                    Me.picVolume.Image = My.Resources.SVolume060
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 60%")
                Case 70
                    Me.picVolume.Image = My.Resources.SVolume070
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 70%")
                Case 80
                    Me.picVolume.Image = My.Resources.SVolume080
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 80%")
                Case 90
                    Me.picVolume.Image = My.Resources.SVolume090
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 90%")
                Case 100
                    Me.picVolume.Image = My.Resources.SVolume100
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 100%")
            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rewinds first and then hides. Hiding also calls ResumeShow, so the show restarts from the
    ''' beginning and runs.
    ''' </summary>
    Private Sub picRestart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRestart.Click
        Try
            Me.Rewind.Invoke()
            Me.HideBar()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picRestart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRestart.MouseDown
        Try
            picRestart.Image = My.Resources.SRestart_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picRestart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRestart.MouseEnter
        Try
            picRestart.Image = My.Resources.SRestart_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picRestart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRestart.MouseLeave
        Try
            picRestart.Image = My.Resources.SRestart_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picRestart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picRestart.MouseUp
        Try
            picRestart.Image = My.Resources.SRestart_02
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The request drops by 10 only when the volume is at least 10, so it never goes below 0. For
    ''' example, 10 becomes 0, while 5 is sent back unchanged.
    ''' </summary>
    Private Sub picVolMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVolMinus.Click
        Try
            Dim oEPlayVInfo As clsPlayVInfo = photoSwaper.VolumeInfo.Clone
            If photoSwaper.VolumeInfo.CurrentVolume >= 10 Then
                oEPlayVInfo.NewVolume = oEPlayVInfo.CurrentVolume - 10
            End If
            photoSwaper.VolumeInfo = Me.VolumeControl.Invoke(oEPlayVInfo)

            ' Same mapping as the volume-up handler; a volume that is not a multiple of 10 leaves
            ' the icon and tooltip unchanged.
            Select Case photoSwaper.VolumeInfo.CurrentVolume
                Case 0
                    Me.picVolume.Image = My.Resources.SVolume000
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 0%")
                Case 10
                    Me.picVolume.Image = My.Resources.SVolume010
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 10%")
                Case 20
                    Me.picVolume.Image = My.Resources.SVolume020
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 20%")
                Case 30
                    Me.picVolume.Image = My.Resources.SVolume030
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 30%")
                Case 40
                    Me.picVolume.Image = My.Resources.SVolume040
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 40%")
                Case 50
                    Me.picVolume.Image = My.Resources.SVolume050
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 50%")
                Case 60
                    Me.picVolume.Image = My.Resources.SVolume060
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 60%")
                Case 70
                    Me.picVolume.Image = My.Resources.SVolume070
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 70%")
                Case 80
                    Me.picVolume.Image = My.Resources.SVolume080
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 80%")
                Case 90
                    Me.picVolume.Image = My.Resources.SVolume090
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 90%")
                Case 100
                    Me.picVolume.Image = My.Resources.SVolume100
                    Me.ToolTip1.SetToolTip(Me.picVolume, "Current Volume is: 100%")
            End Select

        Catch ex As Exception

        End Try
    End Sub
    Private Sub picPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlay.MouseUp
        Try
            Me.picPlay.Image = My.Resources.SPlay02
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sends -6 (see the offset list above). The bar is then made topmost and brought to the front
    ''' again, so it stays above the show after the callback runs.
    ''' </summary>
    Private Sub picMinus5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinus5.Click
        Try
            Me.SkipPhotos.Invoke(-6)
            Me.TopMost = True
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub picMinus5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinus5.MouseDown
        Try
            picMinus5.Image = My.Resources.SMinus05_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinus5.MouseEnter
        Try
            picMinus5.Image = My.Resources.SMinus05_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinus5.MouseLeave
        Try
            picMinus5.Image = My.Resources.SMinus05_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinus5.MouseUp
        Try
            picMinus5.Image = My.Resources.SMinus05_02
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends -11, then puts the bar back in front.
    ''' </summary>
    Private Sub picMinus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinus10.Click
        Try
            Me.SkipPhotos.Invoke(-11)
            Me.TopMost = True
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub picMinus10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinus10.MouseDown
        Try
            picMinus10.Image = My.Resources.SMinus10_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinus10.MouseEnter
        Try
            picMinus10.Image = My.Resources.SMinus10_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinus10.MouseLeave
        Try
            picMinus10.Image = My.Resources.SMinus10_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinus10.MouseUp
        Try
            picMinus10.Image = My.Resources.SMinus10_02
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends -21, then puts the bar back in front.
    ''' </summary>
    Private Sub picMinus20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMinus20.Click
        Try
            Me.SkipPhotos.Invoke(-21)
            Me.TopMost = True
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinus20.MouseDown
        Try
            picMinus20.Image = My.Resources.SMinus20_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus20_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinus20.MouseEnter
        Try
            picMinus20.Image = My.Resources.SMinus20_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus20_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMinus20.MouseLeave
        Try
            picMinus20.Image = My.Resources.SMinus20_01
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends 19, then puts the bar back in front.
    ''' </summary>
    Private Sub picPlus20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPlus20.Click
        Try
            Me.SkipPhotos.Invoke(19)
            Me.TopMost = True
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus20.MouseDown
        Try
            picPlus20.Image = My.Resources.SPlus20_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus20_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlus20.MouseEnter
        Try
            picPlus20.Image = My.Resources.SPlus20_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus20_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlus20.MouseLeave
        Try
            picPlus20.Image = My.Resources.SPlus20_01
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends 9, then puts the bar back in front.
    ''' </summary>
    Private Sub picPlus10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPlus10.Click
        Try
            Me.SkipPhotos.Invoke(9)
            Me.TopMost = True
            Me.BringToFront()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus10.MouseDown
        Try
            picPlus10.Image = My.Resources.SPlus10_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlus10.MouseEnter
        Try
            picPlus10.Image = My.Resources.SPlus10_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlus10.MouseLeave
        Try
            picPlus10.Image = My.Resources.SPlus10_01
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends 4, then puts the bar back in front.
    ''' </summary>
    Private Sub picPlus5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPlus5.Click
        Try
            Me.SkipPhotos.Invoke(4)
            Me.TopMost = True
            Me.BringToFront()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub picPlus5_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus5.MouseClick
        Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus5.MouseDown
        Try
            picPlus5.Image = My.Resources.SPlus05_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlus5.MouseEnter
        Try
            picPlus5.Image = My.Resources.SPlus05_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPlus5.MouseLeave
        Try
            picPlus5.Image = My.Resources.SPlus05_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus5.MouseUp
        Try
            picPlus5.Image = My.Resources.SPlus05_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus10.MouseUp
        Try
            picPlus10.Image = My.Resources.SPlus10_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPlus20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPlus20.MouseUp
        Try
            picPlus20.Image = My.Resources.SPlus20_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picStop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picStop.MouseUp
        Try
            picStop.Image = My.Resources.SStop_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picMinus20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMinus20.MouseUp
        Try
            picMinus20.Image = My.Resources.SMinus20_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolMinus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVolMinus.MouseDown
        Try
            picVolMinus.Image = My.Resources.SMinusSign03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click

    End Sub

    Private Sub picVolMinus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVolMinus.MouseEnter
        Try
            picVolMinus.Image = My.Resources.SMinusSign02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolMinus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVolMinus.MouseLeave
        Try
            picVolMinus.Image = My.Resources.SMinusSign01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolMinus_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVolMinus.MouseUp
        Try
            picVolMinus.Image = My.Resources.SMinusSign02
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for the opposite of the current mute state. The four fields of the returned state are
    ''' copied into the existing VolumeInfo object, and each New value is set equal to its Current
    ''' value, so no change is left pending.
    ''' </summary>
    Private Sub picMute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMute.Click
        Try
            Dim oEPlayVInfo As clsPlayVInfo = photoSwaper.VolumeInfo.Clone
            oEPlayVInfo.NewMute = Not oEPlayVInfo.CurrentMute
            Dim oRPlayVInfo As clsPlayVInfo = Me.VolumeControl.Invoke(oEPlayVInfo)
            With photoSwaper.VolumeInfo
                .CurrentMute = oRPlayVInfo.CurrentMute
                .NewMute = oRPlayVInfo.CurrentMute
                .CurrentVolume = oRPlayVInfo.CurrentVolume
                .NewVolume = oRPlayVInfo.CurrentVolume
            End With

            ' The icon follows the mute state returned by the callback, not the requested one, so
            ' a refused toggle leaves the icon unchanged.
            If photoSwaper.VolumeInfo.CurrentMute = True Then
                'Mute
                Me.picMute.Image = My.Resources.SMute02
            Else
                'Sound is active
                Me.picMute.Image = My.Resources.SMute01
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolPlus_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVolPlus.MouseDown
        Try
            picVolPlus.Image = My.Resources.SPlusSign03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolPlus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVolPlus.MouseEnter
        Try
            picVolPlus.Image = My.Resources.SPlusSign02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolPlus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picVolPlus.MouseLeave
        Try
            picVolPlus.Image = My.Resources.SPlusSign01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picVolPlus_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVolPlus.MouseUp
        Try
            picVolPlus.Image = My.Resources.SPlusSign02
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Disables itself while it works and re-enables only on the paths that keep the bar shown.
    ''' Each tick therefore either leaves the timer off after hiding or schedules exactly one more
    ''' check.
    ''' </summary>
    Private Sub tmrChecForExit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChecForExit.Tick
        Try
            Me.tmrChecForExit.Enabled = False
            Dim pointCursor As New modCommonAPIs.IJPOINT(0, 0)
            ' GetCursorPos fills in the cursor position. It is compared with Left and Top, which
            ' are taken as screen coordinates here.
            modCommonAPIs.GetCursorPos(pointCursor)
            'si el mouse no está dentro de la barra control
            'oculta la barra
            If Now.Subtract(Me.tmShowingStart).TotalSeconds > 1 Then
                ' The bounds are inclusive. For a bar at Left 100 with Width 400, an X of 100
                ' through 500 counts as inside, while 99 or 501 hides the bar.
                If pointCursor.Y < Me.Top OrElse _
                    pointCursor.Y > Me.Top + Me.Height OrElse _
                    pointCursor.X < Me.Left OrElse _
                    pointCursor.X > Me.Left + Me.Width Then
                    Me.HideBar()
                    If Me.tmrChecForExit.Enabled = True Then
                        Me.tmrChecForExit.Enabled = False
                    End If
                    ' After hiding, lbPaused is hidden too, because the timer is off.
                    Me.lbPaused.Visible = Me.tmrChecForExit.Enabled

                Else
                    ' With the cursor still over the bar, polling continues and lbPaused stays
                    ' visible.
                    Me.tmrChecForExit.Enabled = True
                    Me.lbPaused.Visible = Me.tmrChecForExit.Enabled
                End If
            Else
                Me.tmrChecForExit.Enabled = True
                Me.lbPaused.Visible = Me.tmrChecForExit.Enabled
            End If

        Catch ex As Exception
            ' A failed check re-arms the timer, so the bar is tested again on the next tick.
            Me.tmrChecForExit.Enabled = True
            Me.lbPaused.Visible = Me.tmrChecForExit.Enabled
        End Try
    End Sub

    ''' <summary>
    ''' Skips the music track only; the bar stays visible and no photo offset is sent.
    ''' </summary>
    Private Sub picSkipSong_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSkipSong.Click
        Try
            Me.SkipTrack.Invoke()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picSkipSong_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSkipSong.MouseDown
        Try
            Me.picSkipSong.Image = My.Resources.SSkipSong_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picSkipSong_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSkipSong.MouseEnter
        Try
            Me.picSkipSong.Image = My.Resources.SSkipSong_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picSkipSong_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSkipSong.MouseLeave
        Try
            Me.picSkipSong.Image = My.Resources.SSkipSong_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picSkipSong_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSkipSong.MouseUp
        Try
            Me.picSkipSong.Image = My.Resources.SSkipSong_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbNowShowing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbNowShowing.Click

    End Sub

    ''' <summary>
    ''' Reads the current value from lbSpeed by removing the "s" suffix, adds 0.25 and shows what
    ''' SetSpeed returns. For example, "2.00s" becomes 2.25 and is displayed as "2.25s". If the
    ''' callback returns 3, the label shows "3.00s" instead.
    ''' </summary>
    Private Sub picSpeedUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSpeedUp.Click
        Try
            Dim sngNSpeed As Single = CType(Me.lbSpeed.Text.Replace("s", ""), Single)
            sngNSpeed = sngNSpeed + 0.25
            Dim sngOSpeed As Single = Me.SetSpeed.Invoke(sngNSpeed)
            Me.lbSpeed.Text = sngOSpeed.ToString("0.00s")

        Catch ex As Exception
            ' If parsing fails or SetSpeed is not registered, the label resets to the text "2".
            ' That still parses on the next click.
            Me.lbSpeed.Text = 2
        End Try
    End Sub

    ''' <summary>
    ''' Same round trip as speed-up, subtracting 0.25 instead. This handler sets no lower limit, so
    ''' any bound must come from the SetSpeed callback.
    ''' </summary>
    Private Sub picSpeedDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSpeedDown.Click
        Try
            Dim sngNSpeed As Single = CType(Me.lbSpeed.Text.Replace("s", ""), Single)
            sngNSpeed = sngNSpeed - 0.25
            Dim sngOSpeed As Single = Me.SetSpeed.Invoke(sngNSpeed)
            Me.lbSpeed.Text = sngOSpeed.ToString("0.00s")
        Catch ex As Exception
            ' Same fallback as speed-up: the label becomes "2".
            Me.lbSpeed.Text = 2
        End Try
    End Sub

    ''' <summary>
    ''' Sends -2, which is one step further back than the 0 sent by the next button.
    ''' </summary>
    Private Sub picPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrev.Click
        Try
            Me.SkipPhotos.Invoke(-2)
            Me.TopMost = True
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub picPrev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrev.MouseDown
        Try
            Me.picPrev.Image = My.Resources.SPrevious_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPrev_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrev.MouseEnter
        Try
            Me.picPrev.Image = My.Resources.SPrevious_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPrev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrev.MouseLeave
        Try
            Me.picPrev.Image = My.Resources.SPrevious_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picPrev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPrev.MouseUp
        Try
            Me.picPrev.Image = My.Resources.SPrevious_02
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends an offset of 0 to the SkipPhotos callback, then puts the bar back in front.
    ''' </summary>
    Private Sub picNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNext.Click
        Try
            Me.SkipPhotos.Invoke(0)
            Me.TopMost = True
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub picNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picNext.MouseDown
        Try
            Me.picNext.Image = My.Resources.SNext_03
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNext.MouseEnter
        Try
            Me.picNext.Image = My.Resources.SNext_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNext.MouseLeave
        Try
            Me.picNext.Image = My.Resources.SNext_01
        Catch ex As Exception

        End Try
    End Sub

    Private Sub picNext_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picNext.MouseUp
        Try
            Me.picNext.Image = My.Resources.SNext_02
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lbPaused_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbPaused.Click

    End Sub

#End Region
End Class
