''' <summary>
''' A rounded-corner dialog that fades in when activated and fades out when closing, and returns OK
''' or Cancel from its two buttons. Load clips the window to a rounded outline and picks a starting
''' opacity, which decides whether the Activated loop has anything to fade. Each fade loop pumps
''' messages with DoEvents and forces its end value after 600 ms.
''' </summary>
Public Class fTrialActivation

    ''' <summary>
    ''' Both loops step by this times 1.8, which is 0.000108 per pass, so reaching 0.9 from zero
    ''' takes about 8,300 passes and the 600 ms cap often ends the fade.
    ''' </summary>
    Public sngFadeInStep As Single = 0.00006

    Private Sub fTrialActivation_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            Dim datStart As DateTime = Now ' for timeout safety

            While (Me.Opacity < 0.9)
                Me.Opacity += (sngFadeInStep * 1.8)
                Application.DoEvents()
                ' Forcing 0.9 makes the loop condition false, ending the fade on the next check.
                If Now.Subtract(datStart).TotalMilliseconds > 600 Then
                    Me.Opacity = 0.9
                End If
            End While

        Catch ex As Exception
            ' Any error leaves the form fully opaque, brighter than the 0.9 a finished fade
            ' reaches.
            Me.Opacity = 1.0
        End Try

    End Sub


    Private Sub fTrialActivation_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    Private Sub fTrialActivation_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim datStart As DateTime = Now ' for timeout safety


            ' Stops just above zero, or at 0.0 once the cap fires, before the form finishes
            ' closing.
            While (Me.Opacity > 0.01)
                Me.Opacity -= (sngFadeInStep * 1.8)
                Application.DoEvents()
                If Now.Subtract(datStart).TotalMilliseconds > 600 Then
                    Me.Opacity = 0.0
                End If
            End While

        Catch ex As Exception
            Me.Opacity = 0.0
        End Try


    End Sub

    Private Sub fTrialActivation_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Try

            ' Keeps the form nearly invisible while its region is built; the second block below
            ' overrides this value.
            Me.Opacity = 0.0000001
            Application.DoEvents()
            Dim g As New System.Drawing.Drawing2D.GraphicsPath
            g.StartFigure()
            ' The four corner arcs are added clockwise from top-left, joined by straight edges,
            ' and the closed path becomes the clipping region.
            g.AddArc(New Rectangle(0, 0, 40, 40), 180, 90) ' top left
            g.AddLine(40, 0, Me.Width - 40, 0)
            g.AddArc(New Rectangle(Me.Width - 40, 0, 40, 40), -90, 90) ' top right
            g.AddLine(Me.Width, 40, Me.Width, Me.Height - 40)
            g.AddArc(New Rectangle(Me.Width - 40, Me.Height - 40, 40, 40), 0, 90) ' bottom right
            g.AddLine(Me.Width - 40, Me.Height, 40, Me.Height)
            g.AddArc(New Rectangle(0, Me.Height - 40, 40, 40), 90, 90) ' bottom left
            g.CloseFigure()
            Me.Region = New Region(g)

            Me.BackColor = Color.WhiteSmoke

        Catch ex As Exception

        End Try


        Try
            ' On a 32-bit OS the opacity of 1.0 fails the Activated loop's test, so no fade-in
            ' runs there.
            If Not Environment.Is64BitOperatingSystem Then
                Me.Opacity = 1.0
            Else
                Me.Opacity = 0.00004
            End If
        Catch ex As Exception

        End Try


    End Sub


    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' When the form is shown with ShowDialog, setting DialogResult closes it, which runs the
        ' fade-out in FormClosing.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdStartActivation_Click(sender As System.Object, e As System.EventArgs) Handles cmdStartActivation.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Buttons look Flat while hovered and go back to Popup when the mouse leaves.
    ''' </summary>
    Private Sub ButtonMouseEnter(sender As Object, e As EventArgs) Handles cmdCancel.MouseEnter, cmdStartActivation.MouseEnter
        Try

            Dim btn As Button = DirectCast(sender, Button)
            btn.FlatStyle = FlatStyle.Flat
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonMouseLeave(sender As Object, e As EventArgs) Handles cmdCancel.MouseLeave, cmdStartActivation.MouseLeave
        Try

            Dim btn As Button = DirectCast(sender, Button)
            btn.FlatStyle = FlatStyle.Popup
        Catch ex As Exception

        End Try
    End Sub
End Class
