''' <summary>
''' A rounded-corner warning dialog that fades itself in when activated and out when closing, then
''' reports the user's choice through DialogResult. Load cuts out the corners and, on 64-bit
''' systems, sets opacity near zero so the Activated loop can raise it; on other systems opacity is
''' forced to 1 and both fades are skipped. Both fade loops step opacity by sngFadeInStep times 1.8,
''' pump messages with DoEvents and, after 600 ms, jump to the end value. The logo and buy handlers
''' open vendor web pages.
''' </summary>
Public Class fLicWarning
    ''' <summary>
    ''' Each fade step changes opacity by this value times 1.8, that is 0.000108, so reaching 1
    ''' would take about 9,260 steps and the 600 ms cutoff may end the fade first.
    ''' </summary>
    Public sngFadeInStep As Single = 0.00006

    '========================================================================================
    '== Form Transitions
    '========================================================================================

    Private Sub fLicWarning_Activated(sender As Object, _
    e As System.EventArgs) Handles Me.Activated

        Try
            ' Activated event not fired on XP; apprently 
            '   WindowState = Normal it tries to 
            '   preserve the state prior to opening;
            '   cannot preserve minimized state when minimized
            '   changing to normal doesn't re-activate the form.
            Dim tmeTimer As DateTime

            ' Start time for the 600 ms cutoff checked inside the loop.
            tmeTimer = Now

            ' skip transition for 32 bit applications
            If Environment.Is64BitOperatingSystem = False Then
                ' fade-in will not work in XP so must set opacity
                '   to 1 by force
                Me.Opacity = 1.0
                Exit Try
            End If

            Do While Me.Opacity < 1 'NOTE: Values in the opacity should be 1/8
                'th of what you normally use for the value
                Me.Opacity += Me.sngFadeInStep * 1.8
                ' DoEvents lets the form repaint at each new opacity, but it also lets other
                ' queued events run in the middle of the fade.
                Windows.Forms.Application.DoEvents()

                ' equivalent to a Timer control in VB6.
                If Now.Subtract(tmeTimer).TotalMilliseconds > 600 Then
                    ' Forcing 1 makes the loop condition fail on the next check, so the fade never
                    ' lasts much past 600 ms.
                    Me.Opacity = 1
                End If
            Loop
        Catch exp As Exception
            ' On any failure the form is left fully visible rather than partly transparent.
            Me.Opacity = 1
        End Try

    End Sub

    Private Sub fLicWarning_FormClosing(sender As Object, _
    e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            Dim tmeTimer As DateTime

            tmeTimer = Now

            ' skip transition for 32 bit applications
            If Environment.Is64BitOperatingSystem = False Then
                Me.Opacity = 0
                Exit Try
            End If

            ' The loop stops just above zero, so the form ends almost invisible, not fully
            ' transparent.
            Do While Me.Opacity > 0.00001
                Me.Opacity -= Me.sngFadeInStep * 1.8
                Windows.Forms.Application.DoEvents()

                ' equivalent to a Timer control in VB6.
                If Now.Subtract(tmeTimer).TotalMilliseconds > 600 Then
                    ' Same 600 ms cutoff as the fade-in, here forcing the form fully transparent.
                    Me.Opacity = 0
                End If
            Loop
        Catch exp As Exception
            Me.Opacity = 0
        End Try

    End Sub

    Private Sub fLicWarning_Load(sender As Object, _
    e As System.EventArgs) Handles Me.Load

        Dim diameter As Integer
        Dim path As System.Drawing.Drawing2D.GraphicsPath

        ' make the window sexy' by rounding its corners
        ' apply round corners
        Try
            ' Each corner is a quarter circle drawn inside a 21 by 21 pixel box.
            diameter = 21

            ' create rounded rectangle
            path = New System.Drawing.Drawing2D.GraphicsPath
            ' The figure runs clockwise: top-left arc, top edge, top-right arc, right edge,
            ' bottom-right arc, bottom edge, bottom-left arc; CloseFigure joins the last point
            ' back to the start.
            path.StartFigure()
            path.AddArc(New Rectangle(0, 0, diameter, diameter), 180, 90)
            path.AddLine(40, 0, Me.Width - diameter, 0)
            path.AddArc(New Rectangle(Me.Width - diameter, 0, diameter, _
                diameter), -90, 90)
            path.AddLine(Me.Width, 20, Me.Width, Me.Height - diameter)
            path.AddArc(New Rectangle(Me.Width - diameter, Me.Height - _
                diameter, diameter, diameter), 0, 90)
            path.AddLine(Me.Width - diameter, Me.Height, diameter, Me.Height)
            path.AddArc(New Rectangle(0, Me.Height - diameter, diameter, _
                diameter), 90, 90)
            path.CloseFigure()

            ' apply rounded rectangle effect
            Me.Region = New Region(path)
            Me.BackColor = Color.DarkGray
        Catch ex As Exception
            ' ignore
        End Try

        Try
            If Environment.Is64BitOperatingSystem = True Then
                ' Starting nearly invisible gives the Activated loop something to fade up from.
                Me.Opacity = 0.0000002
                Exit Try
            End If
            Me.Opacity = 1.0
        Catch exp As Exception
            Me.Opacity = 1.0
        End Try

    End Sub
    '========================================================================================

    Private Sub cmdRegister_Click(sender As Object, e As System.EventArgs)

        ' Setting DialogResult on a form shown with ShowDialog closes it and returns this value.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub ButtonMouseEnter(sender As Object, e As System.EventArgs)

        Try
            Dim btnButton As Button

            btnButton = DirectCast(sender, Button)
            ' DirectCast throws if the sender is not a Button; that error is swallowed below.
            btnButton.FlatStyle = Windows.Forms.FlatStyle.Flat
        Catch exp As Exception
            exp = exp
        End Try

    End Sub

    Private Sub cmdRegister_MouseLeave(sender As Object, e As System.EventArgs)

        Try
            Dim btnButton As Button

            btnButton = DirectCast(sender, Button)
            btnButton.FlatStyle = Windows.Forms.FlatStyle.Popup
        Catch exp As Exception
            exp = exp
        End Try

    End Sub

    Private Sub lbMessage_Click(sender As System.Object,
        e As System.EventArgs) Handles lbMessage.Click

    End Sub

    Private Sub picLogo_Click(sender As System.Object, _
    e As System.EventArgs) Handles picLogo.Click

        Try
            ' Opens the address through the shell, normally in the default browser; any failure is
            ' ignored.
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch exp As Exception
            exp = exp
        End Try

    End Sub

    Private Sub cmdBuy_Click(sender As System.Object, e As System.EventArgs)

        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/picShow.aspx")
        Catch exp As Exception
            exp = exp
        End Try

    End Sub

    Private Sub cmdRegister_Click_1(sender As System.Object, e As System.EventArgs)

        ' Closing raises FormClosing, which runs the fade-out first.
        Me.Close()

    End Sub

    Private Sub cmdContinue_Click(sender As System.Object, e As System.EventArgs) Handles cmdContinue.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click

        ' Cancel lets the caller tell this choice apart from cmdContinue's OK.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
