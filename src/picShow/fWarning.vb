''' <summary>
''' A modal warning dialog with rounded corners that fades in when it is activated and fades out
''' when it closes. Load clips the form to a rounded outline and, on 64-bit systems, makes it almost
''' invisible so that Activated can raise the opacity step by step. The OK and Cancel buttons set
''' DialogResult, and closing then runs the fade-out. Both fades use sngFadeInStep and stop after
''' 600 ms.
''' </summary>
Public Class fWarning

    Private Sub fWarning_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try
            Dim dtmStart As Date = Now

            If Environment.Is64BitOperatingSystem = False Then Me.Opacity = 1 : Exit Sub

            ' Each pass adds 0.00006 × 1.8 = 0.000108, so reaching 0.98 would take about 9,000
            ' passes; after 600 ms the opacity is set to 1, which ends the loop.
            While Me.Opacity < 0.98
                Me.Opacity += sngFadeInStep * 1.8

                ' The loop runs on the UI thread, so DoEvents lets the form repaint between steps.
                Application.DoEvents()

                If Now.Subtract(dtmStart).TotalMilliseconds > 600 Then Me.Opacity = 1
            End While

        Catch ex As Exception
            Me.Opacity = 1
        End Try

    End Sub

    Private Sub fWarning_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            Dim dtmStart As Date = Now

            ' Unlike the fade-in, this runs on every OS, with the same step and time limit.
            While Me.Opacity > 0
                Me.Opacity -= sngFadeInStep * 1.8

                Application.DoEvents()

                If Now.Subtract(dtmStart).TotalMilliseconds > 600 Then Me.Opacity = 0
            End While

        Catch ex As Exception
            Me.Opacity = 0
        End Try

    End Sub

    Private Sub fWarning_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Each corner arc fits a 20×20 square, which gives a 10-pixel radius.
            Dim gpthRound As New Drawing2D.GraphicsPath

            gpthRound.StartFigure()

            gpthRound.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
            gpthRound.AddLine(40, 0, Me.Width - 20, 0)
            gpthRound.AddArc(New Rectangle(Me.Width - 20, 0, 20, 20), -90, 90)
            gpthRound.AddLine(Me.Width, 20, Me.Width, Me.Height - 20)
            gpthRound.AddArc(New Rectangle(Me.Width - 20, Me.Height - 20, 20, 20), 0, 90)
            gpthRound.AddLine(Me.Width - 20, Me.Height, 20, Me.Height)
            gpthRound.AddArc(New Rectangle(0, Me.Height - 20, 20, 20), 90, 90)

            gpthRound.CloseFigure()

            Me.Region = New Region(gpthRound)
            gpthRound.Dispose()

            Me.BackColor = Color.DarkGray

        Catch ex As Exception

        End Try

        Try
            If Environment.Is64BitOperatingSystem Then
                ' The form starts almost transparent so that Activated can fade it in.
                Me.Opacity = 0.0000002
            Else
                Me.Opacity = 1 : Exit Sub
            End If
        Catch ex As Exception
            Me.Opacity = 1
        End Try

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' On a form shown with ShowDialog, setting DialogResult closes it and triggers the
        ' FormClosing fade-out.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub 'cmdOK_Click

    Private Sub ButtonMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.MouseEnter, cmdCancel.MouseEnter
        Try
            CType(sender, Button).FlatStyle = FlatStyle.Flat
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.MouseLeave, cmdCancel.MouseLeave
        Try
            CType(sender, Button).FlatStyle = FlatStyle.Popup
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Public sngFadeInStep As Single = 0.00006

End Class
