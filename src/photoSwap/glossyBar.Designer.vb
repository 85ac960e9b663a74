<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class glossyBar
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(glossyBar))
        Me.picPlay = New System.Windows.Forms.PictureBox
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.picMinus5 = New System.Windows.Forms.PictureBox
        Me.picMinus10 = New System.Windows.Forms.PictureBox
        Me.picMinus20 = New System.Windows.Forms.PictureBox
        Me.picStop = New System.Windows.Forms.PictureBox
        Me.picPlus20 = New System.Windows.Forms.PictureBox
        Me.picPlus10 = New System.Windows.Forms.PictureBox
        Me.picPlus5 = New System.Windows.Forms.PictureBox
        Me.picVolPlus = New System.Windows.Forms.PictureBox
        Me.picRestart = New System.Windows.Forms.PictureBox
        Me.picVolMinus = New System.Windows.Forms.PictureBox
        Me.picMute = New System.Windows.Forms.PictureBox
        Me.picVolume = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picSkipSong = New System.Windows.Forms.PictureBox
        Me.picSpeedUp = New System.Windows.Forms.PictureBox
        Me.picSpeedDown = New System.Windows.Forms.PictureBox
        Me.lbSpeed = New System.Windows.Forms.Label
        Me.picNext = New System.Windows.Forms.PictureBox
        Me.picPrev = New System.Windows.Forms.PictureBox
        Me.tmrChecForExit = New System.Windows.Forms.Timer(Me.components)
        Me.lbNowShowing = New System.Windows.Forms.Label
        Me.lbPaused = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.picPlay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinus5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinus10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMinus20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPlus20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPlus10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPlus5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVolPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRestart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVolMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSkipSong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpeedUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpeedDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPrev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picPlay
        '
        Me.picPlay.BackColor = System.Drawing.Color.Transparent
        Me.picPlay.Image = My.Resources.SPlay01
        Me.picPlay.Location = New System.Drawing.Point(43, 4)
        Me.picPlay.Name = "picPlay"
        Me.picPlay.Size = New System.Drawing.Size(34, 32)
        Me.picPlay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPlay.TabIndex = 1
        Me.picPlay.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPlay, "Play." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click here to continue your slideshow." & Global.Microsoft.VisualBasic.ChrW(13) & "" & _
                Global.Microsoft.VisualBasic.ChrW(10) & "If you move the mouse away from the control bar the show will resume automatically.")
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = My.Resources.CylaZa02
        Me.picLogo.Location = New System.Drawing.Point(882, 4)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(82, 32)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 2
        Me.picLogo.TabStop = False
        '
        'picMinus5
        '
        Me.picMinus5.BackColor = System.Drawing.Color.Transparent
        Me.picMinus5.Image = CType(resources.GetObject("picMinus5.Image"), System.Drawing.Image)
        Me.picMinus5.Location = New System.Drawing.Point(115, 4)
        Me.picMinus5.Name = "picMinus5"
        Me.picMinus5.Size = New System.Drawing.Size(34, 32)
        Me.picMinus5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMinus5.TabIndex = 3
        Me.picMinus5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMinus5, "Rewind 5" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Go back 5 photos.")
        '
        'picMinus10
        '
        Me.picMinus10.BackColor = System.Drawing.Color.Transparent
        Me.picMinus10.Image = CType(resources.GetObject("picMinus10.Image"), System.Drawing.Image)
        Me.picMinus10.Location = New System.Drawing.Point(151, 5)
        Me.picMinus10.Name = "picMinus10"
        Me.picMinus10.Size = New System.Drawing.Size(34, 32)
        Me.picMinus10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMinus10.TabIndex = 4
        Me.picMinus10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMinus10, "Rewind 10" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Go back 10 photos.")
        '
        'picMinus20
        '
        Me.picMinus20.BackColor = System.Drawing.Color.Transparent
        Me.picMinus20.Image = CType(resources.GetObject("picMinus20.Image"), System.Drawing.Image)
        Me.picMinus20.Location = New System.Drawing.Point(187, 5)
        Me.picMinus20.Name = "picMinus20"
        Me.picMinus20.Size = New System.Drawing.Size(34, 32)
        Me.picMinus20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMinus20.TabIndex = 5
        Me.picMinus20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMinus20, "Rewind 20" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Go back 20 photos.")
        '
        'picStop
        '
        Me.picStop.BackColor = System.Drawing.Color.Transparent
        Me.picStop.Image = CType(resources.GetObject("picStop.Image"), System.Drawing.Image)
        Me.picStop.Location = New System.Drawing.Point(223, 5)
        Me.picStop.Name = "picStop"
        Me.picStop.Size = New System.Drawing.Size(34, 32)
        Me.picStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStop.TabIndex = 6
        Me.picStop.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picStop, "Stop" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stop the slide show.")
        '
        'picPlus20
        '
        Me.picPlus20.BackColor = System.Drawing.Color.Transparent
        Me.picPlus20.Image = CType(resources.GetObject("picPlus20.Image"), System.Drawing.Image)
        Me.picPlus20.Location = New System.Drawing.Point(259, 5)
        Me.picPlus20.Name = "picPlus20"
        Me.picPlus20.Size = New System.Drawing.Size(34, 32)
        Me.picPlus20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPlus20.TabIndex = 7
        Me.picPlus20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPlus20, "Fast Forward 20" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fast forward 20 photos.")
        '
        'picPlus10
        '
        Me.picPlus10.BackColor = System.Drawing.Color.Transparent
        Me.picPlus10.Image = CType(resources.GetObject("picPlus10.Image"), System.Drawing.Image)
        Me.picPlus10.Location = New System.Drawing.Point(295, 5)
        Me.picPlus10.Name = "picPlus10"
        Me.picPlus10.Size = New System.Drawing.Size(34, 32)
        Me.picPlus10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPlus10.TabIndex = 8
        Me.picPlus10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPlus10, "Fast Forward 10" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fast forward 10 photos.")
        '
        'picPlus5
        '
        Me.picPlus5.BackColor = System.Drawing.Color.Transparent
        Me.picPlus5.Image = My.Resources.SPlus05_01
        Me.picPlus5.Location = New System.Drawing.Point(331, 5)
        Me.picPlus5.Name = "picPlus5"
        Me.picPlus5.Size = New System.Drawing.Size(34, 32)
        Me.picPlus5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPlus5.TabIndex = 9
        Me.picPlus5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPlus5, "Fast Forward 5" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fast forward 5 photos.")
        '
        'picVolPlus
        '
        Me.picVolPlus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picVolPlus.BackColor = System.Drawing.Color.Transparent
        Me.picVolPlus.Image = My.Resources.SPlusSign01
        Me.picVolPlus.Location = New System.Drawing.Point(811, 4)
        Me.picVolPlus.Name = "picVolPlus"
        Me.picVolPlus.Size = New System.Drawing.Size(34, 32)
        Me.picVolPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVolPlus.TabIndex = 10
        Me.picVolPlus.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picVolPlus, "Volume Up")
        '
        'picRestart
        '
        Me.picRestart.BackColor = System.Drawing.Color.Transparent
        Me.picRestart.Image = CType(resources.GetObject("picRestart.Image"), System.Drawing.Image)
        Me.picRestart.Location = New System.Drawing.Point(367, 5)
        Me.picRestart.Name = "picRestart"
        Me.picRestart.Size = New System.Drawing.Size(54, 32)
        Me.picRestart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRestart.TabIndex = 11
        Me.picRestart.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picRestart, "Restart" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Start slide show from the begining.")
        '
        'picVolMinus
        '
        Me.picVolMinus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picVolMinus.BackColor = System.Drawing.Color.Transparent
        Me.picVolMinus.Image = CType(resources.GetObject("picVolMinus.Image"), System.Drawing.Image)
        Me.picVolMinus.Location = New System.Drawing.Point(671, 4)
        Me.picVolMinus.Name = "picVolMinus"
        Me.picVolMinus.Size = New System.Drawing.Size(34, 32)
        Me.picVolMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVolMinus.TabIndex = 12
        Me.picVolMinus.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picVolMinus, "Volume Down")
        '
        'picMute
        '
        Me.picMute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picMute.BackColor = System.Drawing.Color.Transparent
        Me.picMute.Image = CType(resources.GetObject("picMute.Image"), System.Drawing.Image)
        Me.picMute.Location = New System.Drawing.Point(709, 4)
        Me.picMute.Name = "picMute"
        Me.picMute.Size = New System.Drawing.Size(34, 32)
        Me.picMute.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picMute.TabIndex = 13
        Me.picMute.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picMute, "Mute")
        '
        'picVolume
        '
        Me.picVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picVolume.BackColor = System.Drawing.Color.Transparent
        Me.picVolume.Image = My.Resources.SVolume050
        Me.picVolume.Location = New System.Drawing.Point(747, 7)
        Me.picVolume.Name = "picVolume"
        Me.picVolume.Size = New System.Drawing.Size(61, 26)
        Me.picVolume.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVolume.TabIndex = 14
        Me.picVolume.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 3000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 60
        '
        'picSkipSong
        '
        Me.picSkipSong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picSkipSong.BackColor = System.Drawing.Color.Transparent
        Me.picSkipSong.Image = My.Resources.SSkipSong_01
        Me.picSkipSong.Location = New System.Drawing.Point(847, 4)
        Me.picSkipSong.Name = "picSkipSong"
        Me.picSkipSong.Size = New System.Drawing.Size(34, 32)
        Me.picSkipSong.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSkipSong.TabIndex = 15
        Me.picSkipSong.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSkipSong, "Skip Track")
        '
        'picSpeedUp
        '
        Me.picSpeedUp.BackColor = System.Drawing.Color.Transparent
        Me.picSpeedUp.Image = My.Resources.SSpeedUp
        Me.picSpeedUp.Location = New System.Drawing.Point(492, 4)
        Me.picSpeedUp.Name = "picSpeedUp"
        Me.picSpeedUp.Size = New System.Drawing.Size(45, 9)
        Me.picSpeedUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSpeedUp.TabIndex = 19
        Me.picSpeedUp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSpeedUp, "Adjust Dysplay Time For Each Photo")
        '
        'picSpeedDown
        '
        Me.picSpeedDown.BackColor = System.Drawing.Color.Transparent
        Me.picSpeedDown.Image = My.Resources.SSpeedDown
        Me.picSpeedDown.Location = New System.Drawing.Point(492, 27)
        Me.picSpeedDown.Name = "picSpeedDown"
        Me.picSpeedDown.Size = New System.Drawing.Size(45, 10)
        Me.picSpeedDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSpeedDown.TabIndex = 20
        Me.picSpeedDown.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picSpeedDown, "Adjust Dysplay Time For Each Photo")
        '
        'lbSpeed
        '
        Me.lbSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lbSpeed.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSpeed.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbSpeed.Location = New System.Drawing.Point(492, 13)
        Me.lbSpeed.Name = "lbSpeed"
        Me.lbSpeed.Size = New System.Drawing.Size(45, 13)
        Me.lbSpeed.TabIndex = 18
        Me.lbSpeed.Text = "1.25s"
        Me.lbSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbSpeed, "Adjust Dysplay Time For Each Photo")
        '
        'picNext
        '
        Me.picNext.BackColor = System.Drawing.Color.Transparent
        Me.picNext.Image = My.Resources.SNext_01
        Me.picNext.Location = New System.Drawing.Point(79, 4)
        Me.picNext.Name = "picNext"
        Me.picNext.Size = New System.Drawing.Size(34, 32)
        Me.picNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picNext.TabIndex = 22
        Me.picNext.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picNext, "Next" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Go to next photo.")
        '
        'picPrev
        '
        Me.picPrev.BackColor = System.Drawing.Color.Transparent
        Me.picPrev.Image = My.Resources.SPrevious_01
        Me.picPrev.Location = New System.Drawing.Point(7, 4)
        Me.picPrev.Name = "picPrev"
        Me.picPrev.Size = New System.Drawing.Size(34, 32)
        Me.picPrev.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPrev.TabIndex = 23
        Me.picPrev.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picPrev, "Previous" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Go to previous photo.")
        '
        'tmrChecForExit
        '
        '
        'lbNowShowing
        '
        Me.lbNowShowing.BackColor = System.Drawing.Color.Transparent
        Me.lbNowShowing.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNowShowing.ForeColor = System.Drawing.Color.LightGray
        Me.lbNowShowing.Location = New System.Drawing.Point(543, 7)
        Me.lbNowShowing.Name = "lbNowShowing"
        Me.lbNowShowing.Size = New System.Drawing.Size(11, 26)
        Me.lbNowShowing.TabIndex = 16
        Me.lbNowShowing.Text = "Now showing:" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "9999 OF 20000"
        Me.lbNowShowing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbPaused
        '
        Me.lbPaused.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbPaused.BackColor = System.Drawing.Color.Transparent
        Me.lbPaused.Font = New System.Drawing.Font("Segoe UI Semibold", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPaused.ForeColor = System.Drawing.Color.Tomato
        Me.lbPaused.Location = New System.Drawing.Point(560, 6)
        Me.lbPaused.Name = "lbPaused"
        Me.lbPaused.Size = New System.Drawing.Size(105, 30)
        Me.lbPaused.TabIndex = 17
        Me.lbPaused.Text = "PAUSED"
        Me.lbPaused.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightGray
        Me.Label2.Location = New System.Drawing.Point(427, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 26)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Display" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "photo for"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'glossyBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.BackgroundImage = My.Resources.GlossyBlack
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(967, 40)
        Me.Controls.Add(Me.picPrev)
        Me.Controls.Add(Me.picNext)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picSpeedDown)
        Me.Controls.Add(Me.picSpeedUp)
        Me.Controls.Add(Me.lbPaused)
        Me.Controls.Add(Me.lbNowShowing)
        Me.Controls.Add(Me.picSkipSong)
        Me.Controls.Add(Me.picVolume)
        Me.Controls.Add(Me.picMute)
        Me.Controls.Add(Me.picVolMinus)
        Me.Controls.Add(Me.picRestart)
        Me.Controls.Add(Me.picVolPlus)
        Me.Controls.Add(Me.picPlus5)
        Me.Controls.Add(Me.picPlus10)
        Me.Controls.Add(Me.picPlus20)
        Me.Controls.Add(Me.picStop)
        Me.Controls.Add(Me.picMinus20)
        Me.Controls.Add(Me.picMinus10)
        Me.Controls.Add(Me.picMinus5)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.picPlay)
        Me.Controls.Add(Me.lbSpeed)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "glossyBar"
        Me.Opacity = 0.01
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "glossyBar"
        CType(Me.picPlay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinus5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinus10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMinus20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPlus20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPlus10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPlus5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVolPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRestart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVolMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSkipSong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpeedUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpeedDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPrev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picPlay As System.Windows.Forms.PictureBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picMinus5 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinus10 As System.Windows.Forms.PictureBox
    Friend WithEvents picMinus20 As System.Windows.Forms.PictureBox
    Friend WithEvents picStop As System.Windows.Forms.PictureBox
    Friend WithEvents picPlus20 As System.Windows.Forms.PictureBox
    Friend WithEvents picPlus10 As System.Windows.Forms.PictureBox
    Friend WithEvents picPlus5 As System.Windows.Forms.PictureBox
    Friend WithEvents picVolPlus As System.Windows.Forms.PictureBox
    Friend WithEvents picRestart As System.Windows.Forms.PictureBox
    Friend WithEvents picVolMinus As System.Windows.Forms.PictureBox
    Friend WithEvents picMute As System.Windows.Forms.PictureBox
    Friend WithEvents picVolume As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tmrChecForExit As System.Windows.Forms.Timer
    Friend WithEvents picSkipSong As System.Windows.Forms.PictureBox
    Friend WithEvents lbNowShowing As System.Windows.Forms.Label
    Friend WithEvents lbPaused As System.Windows.Forms.Label
    Friend WithEvents lbSpeed As System.Windows.Forms.Label
    Friend WithEvents picSpeedUp As System.Windows.Forms.PictureBox
    Friend WithEvents picSpeedDown As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picNext As System.Windows.Forms.PictureBox
    Friend WithEvents picPrev As System.Windows.Forms.PictureBox

End Class
