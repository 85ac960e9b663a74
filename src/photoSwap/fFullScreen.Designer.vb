<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fFullScreen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picPhoto = New System.Windows.Forms.PictureBox()
        Me.panComposite = New System.Windows.Forms.Panel()
        Me.panMidRight = New System.Windows.Forms.Panel()
        Me.panMidCenter = New System.Windows.Forms.Panel()
        Me.panMidLeft = New System.Windows.Forms.Panel()
        Me.panBottomCenter = New System.Windows.Forms.Panel()
        Me.panBottomRight = New System.Windows.Forms.Panel()
        Me.panBottomLeft = New System.Windows.Forms.Panel()
        Me.panTopRight = New System.Windows.Forms.Panel()
        Me.panTopCenter = New System.Windows.Forms.Panel()
        Me.panTopLeft = New System.Windows.Forms.Panel()
        Me.lbCancel = New System.Windows.Forms.Label()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panComposite.SuspendLayout()
        Me.panMidCenter.SuspendLayout()
        Me.SuspendLayout()
        '
        'picPhoto
        '
        Me.picPhoto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picPhoto.BackColor = System.Drawing.Color.Transparent
        Me.picPhoto.Location = New System.Drawing.Point(0, 0)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(319, 479)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPhoto.TabIndex = 0
        Me.picPhoto.TabStop = False
        '
        'panComposite
        '
        Me.panComposite.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.panComposite.BackColor = System.Drawing.Color.Transparent
        Me.panComposite.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panComposite.Controls.Add(Me.panMidRight)
        Me.panComposite.Controls.Add(Me.panMidCenter)
        Me.panComposite.Controls.Add(Me.panMidLeft)
        Me.panComposite.Controls.Add(Me.panBottomCenter)
        Me.panComposite.Controls.Add(Me.panBottomRight)
        Me.panComposite.Controls.Add(Me.panBottomLeft)
        Me.panComposite.Controls.Add(Me.panTopRight)
        Me.panComposite.Controls.Add(Me.panTopCenter)
        Me.panComposite.Controls.Add(Me.panTopLeft)
        Me.panComposite.Location = New System.Drawing.Point(94, 10)
        Me.panComposite.Name = "panComposite"
        Me.panComposite.Size = New System.Drawing.Size(345, 505)
        Me.panComposite.TabIndex = 54
        Me.panComposite.Visible = False
        '
        'panMidRight
        '
        Me.panMidRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMidRight.BackColor = System.Drawing.Color.Transparent
        Me.panMidRight.BackgroundImage = My.Resources.Resources.panRightCenter
        Me.panMidRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMidRight.Location = New System.Drawing.Point(335, 10)
        Me.panMidRight.Name = "panMidRight"
        Me.panMidRight.Size = New System.Drawing.Size(10, 485)
        Me.panMidRight.TabIndex = 35
        '
        'panMidCenter
        '
        Me.panMidCenter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panMidCenter.BackColor = System.Drawing.Color.Transparent
        Me.panMidCenter.BackgroundImage = My.Resources.Resources.panCenter
        Me.panMidCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMidCenter.Controls.Add(Me.picPhoto)
        Me.panMidCenter.Location = New System.Drawing.Point(10, 10)
        Me.panMidCenter.Name = "panMidCenter"
        Me.panMidCenter.Size = New System.Drawing.Size(325, 485)
        Me.panMidCenter.TabIndex = 34
        '
        'panMidLeft
        '
        Me.panMidLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panMidLeft.BackColor = System.Drawing.Color.Transparent
        Me.panMidLeft.BackgroundImage = My.Resources.Resources.panLeftCenter
        Me.panMidLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMidLeft.Location = New System.Drawing.Point(0, 10)
        Me.panMidLeft.Name = "panMidLeft"
        Me.panMidLeft.Size = New System.Drawing.Size(10, 485)
        Me.panMidLeft.TabIndex = 33
        '
        'panBottomCenter
        '
        Me.panBottomCenter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panBottomCenter.BackColor = System.Drawing.Color.Transparent
        Me.panBottomCenter.BackgroundImage = My.Resources.Resources.panBottomCenter
        Me.panBottomCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panBottomCenter.Location = New System.Drawing.Point(10, 495)
        Me.panBottomCenter.Name = "panBottomCenter"
        Me.panBottomCenter.Size = New System.Drawing.Size(325, 10)
        Me.panBottomCenter.TabIndex = 32
        '
        'panBottomRight
        '
        Me.panBottomRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panBottomRight.BackColor = System.Drawing.Color.Transparent
        Me.panBottomRight.BackgroundImage = My.Resources.Resources.panBottomRight
        Me.panBottomRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panBottomRight.Location = New System.Drawing.Point(335, 495)
        Me.panBottomRight.Name = "panBottomRight"
        Me.panBottomRight.Size = New System.Drawing.Size(10, 10)
        Me.panBottomRight.TabIndex = 31
        '
        'panBottomLeft
        '
        Me.panBottomLeft.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panBottomLeft.BackColor = System.Drawing.Color.Transparent
        Me.panBottomLeft.BackgroundImage = My.Resources.Resources.panBottomLeft
        Me.panBottomLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panBottomLeft.Location = New System.Drawing.Point(0, 495)
        Me.panBottomLeft.Name = "panBottomLeft"
        Me.panBottomLeft.Size = New System.Drawing.Size(10, 10)
        Me.panBottomLeft.TabIndex = 30
        '
        'panTopRight
        '
        Me.panTopRight.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panTopRight.BackColor = System.Drawing.Color.Transparent
        Me.panTopRight.BackgroundImage = My.Resources.Resources.panTopRight
        Me.panTopRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panTopRight.Location = New System.Drawing.Point(335, 0)
        Me.panTopRight.Name = "panTopRight"
        Me.panTopRight.Size = New System.Drawing.Size(10, 10)
        Me.panTopRight.TabIndex = 29
        '
        'panTopCenter
        '
        Me.panTopCenter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panTopCenter.BackColor = System.Drawing.Color.Transparent
        Me.panTopCenter.BackgroundImage = My.Resources.Resources.panTopCenter
        Me.panTopCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panTopCenter.Location = New System.Drawing.Point(10, 0)
        Me.panTopCenter.Name = "panTopCenter"
        Me.panTopCenter.Size = New System.Drawing.Size(325, 10)
        Me.panTopCenter.TabIndex = 28
        '
        'panTopLeft
        '
        Me.panTopLeft.BackColor = System.Drawing.Color.Transparent
        Me.panTopLeft.BackgroundImage = My.Resources.Resources.panTopLeft
        Me.panTopLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.panTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.panTopLeft.Name = "panTopLeft"
        Me.panTopLeft.Size = New System.Drawing.Size(10, 10)
        Me.panTopLeft.TabIndex = 27
        '
        'lbCancel
        '
        Me.lbCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCancel.AutoSize = True
        Me.lbCancel.BackColor = System.Drawing.Color.Transparent
        Me.lbCancel.Font = New System.Drawing.Font("Segoe Print", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCancel.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbCancel.Location = New System.Drawing.Point(2, 500)
        Me.lbCancel.Name = "lbCancel"
        Me.lbCancel.Size = New System.Drawing.Size(27, 28)
        Me.lbCancel.TabIndex = 55
        Me.lbCancel.Text = "IJ"
        Me.lbCancel.Visible = False
        '
        'fFullScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.cylaZaStripe
        Me.ClientSize = New System.Drawing.Size(529, 532)
        Me.Controls.Add(Me.lbCancel)
        Me.Controls.Add(Me.panComposite)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "fFullScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "fFullScreen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panComposite.ResumeLayout(False)
        Me.panMidCenter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents panComposite As System.Windows.Forms.Panel
    Friend WithEvents panMidRight As System.Windows.Forms.Panel
    Friend WithEvents panMidCenter As System.Windows.Forms.Panel
    Friend WithEvents panMidLeft As System.Windows.Forms.Panel
    Friend WithEvents panBottomCenter As System.Windows.Forms.Panel
    Friend WithEvents panBottomRight As System.Windows.Forms.Panel
    Friend WithEvents panBottomLeft As System.Windows.Forms.Panel
    Friend WithEvents panTopRight As System.Windows.Forms.Panel
    Friend WithEvents panTopCenter As System.Windows.Forms.Panel
    Friend WithEvents panTopLeft As System.Windows.Forms.Panel
    Friend WithEvents lbCancel As System.Windows.Forms.Label
End Class
