<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPSRegister
    Inherits System.Windows.Forms.Form

    Friend WithEvents grpRequestInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txRQOrder As System.Windows.Forms.TextBox
    Friend WithEvents cmdActivateTrial As System.Windows.Forms.Button
    Friend WithEvents cmdTHaveKey As System.Windows.Forms.Button
    Friend WithEvents cmdTClose As System.Windows.Forms.Button
    Friend WithEvents cmdTEMail As System.Windows.Forms.Button
    Friend WithEvents cmdTPhone As System.Windows.Forms.Button
    Friend WithEvents grpOptionalInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txRQComments As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txRQWeb As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txRQZip As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txRQPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txRQCity As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txRQState As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txRQAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txRQLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txRQCompany As System.Windows.Forms.TextBox
    Friend WithEvents txRQFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txRQEMail As System.Windows.Forms.TextBox
    Friend WithEvents cmdTPrevious As System.Windows.Forms.Button
    Friend WithEvents grpCurrentInfo As System.Windows.Forms.GroupBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grpRequestType As System.Windows.Forms.GroupBox
    Friend WithEvents optPro As System.Windows.Forms.RadioButton
    Friend WithEvents optTrial As System.Windows.Forms.RadioButton
    Friend WithEvents optTL As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCPRO As System.Windows.Forms.Button
    Friend WithEvents cmdCTL As System.Windows.Forms.Button
    Friend WithEvents cmdCTrial As System.Windows.Forms.Button
    Friend WithEvents cmdCHaveKey As System.Windows.Forms.Button
    Friend WithEvents cmdClose01 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblVMWare02 As System.Windows.Forms.Label
    Friend WithEvents lblVMWare01 As System.Windows.Forms.Label
    Friend WithEvents lblExpire02 As System.Windows.Forms.Label
    Friend WithEvents cmdRApply As System.Windows.Forms.Button
    Friend WithEvents cmdRCancel As System.Windows.Forms.Button
    Friend WithEvents sbarStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents grpRegisterLKeyInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblTLSerial As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label

    'The three panels the code moves between, each 617 x 344: grpCurrentInfo shows at 12, 10, the
    'others wait at Left -20000; a status strip holds sbarExMsg.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.sbarStrip = New System.Windows.Forms.StatusStrip()
        Me.sbarExMsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.grpCurrentInfo = New System.Windows.Forms.GroupBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.grpRequestType = New System.Windows.Forms.GroupBox()
        Me.optPro = New System.Windows.Forms.RadioButton()
        Me.optTrial = New System.Windows.Forms.RadioButton()
        Me.optTL = New System.Windows.Forms.RadioButton()
        Me.cmdCPRO = New System.Windows.Forms.Button()
        Me.cmdCTL = New System.Windows.Forms.Button()
        Me.cmdCTrial = New System.Windows.Forms.Button()
        Me.cmdCHaveKey = New System.Windows.Forms.Button()
        Me.cmdClose01 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblAppName = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblVMWare02 = New System.Windows.Forms.Label()
        Me.lblVMWare01 = New System.Windows.Forms.Label()
        Me.lblExpire02 = New System.Windows.Forms.Label()
        Me.lblTL02 = New System.Windows.Forms.Label()
        Me.lblLicenseLevel = New System.Windows.Forms.Label()
        Me.lblLicenseKey = New System.Windows.Forms.Label()
        Me.lblWorkstation = New System.Windows.Forms.Label()
        Me.lblSerialNo = New System.Windows.Forms.Label()
        Me.lblUserEMail = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblTL01 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblExpire01 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpRequestInfo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txRQOrder = New System.Windows.Forms.TextBox()
        Me.cmdActivateTrial = New System.Windows.Forms.Button()
        Me.cmdTHaveKey = New System.Windows.Forms.Button()
        Me.cmdTClose = New System.Windows.Forms.Button()
        Me.cmdTEMail = New System.Windows.Forms.Button()
        Me.cmdTPhone = New System.Windows.Forms.Button()
        Me.grpOptionalInfo = New System.Windows.Forms.GroupBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txRQComments = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txRQWeb = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txRQZip = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txRQPhone = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txRQCity = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txRQState = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txRQAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txRQLastName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txRQCompany = New System.Windows.Forms.TextBox()
        Me.txRQFirstName = New System.Windows.Forms.TextBox()
        Me.txRQEMail = New System.Windows.Forms.TextBox()
        Me.cmdTPrevious = New System.Windows.Forms.Button()
        Me.grpHaveKey = New System.Windows.Forms.GroupBox()
        Me.grpRegisterLKeyInfo = New System.Windows.Forms.GroupBox()
        Me.lblTLSerial = New System.Windows.Forms.Label()
        Me.cmdRPaste = New System.Windows.Forms.Button()
        Me.txtRDaysLeft = New System.Windows.Forms.TextBox()
        Me.txtRKey01 = New System.Windows.Forms.TextBox()
        Me.txtRKey02 = New System.Windows.Forms.TextBox()
        Me.txtRKey03 = New System.Windows.Forms.TextBox()
        Me.txtRTLSerial = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtRKey04 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lblRDaysLeft = New System.Windows.Forms.Label()
        Me.cmdRCancel = New System.Windows.Forms.Button()
        Me.cmdRApply = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtRCompany = New System.Windows.Forms.TextBox()
        Me.txtRLevel = New System.Windows.Forms.TextBox()
        Me.txtRUserName = New System.Windows.Forms.TextBox()
        Me.txtREMail = New System.Windows.Forms.TextBox()
        Me.txtRSerialNo = New System.Windows.Forms.TextBox()
        Me.sbarStrip.SuspendLayout()
        Me.grpCurrentInfo.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRequestType.SuspendLayout()
        Me.grpRequestInfo.SuspendLayout()
        Me.grpOptionalInfo.SuspendLayout()
        Me.grpHaveKey.SuspendLayout()
        Me.grpRegisterLKeyInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'sbarStrip
        '
        Me.sbarStrip.BackgroundImage = My.Resources.Resources.GlossyDarkGrey
        Me.sbarStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.sbarStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbarExMsg})
        Me.sbarStrip.Location = New System.Drawing.Point(0, 360)
        Me.sbarStrip.Name = "sbarStrip"
        Me.sbarStrip.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.sbarStrip.Size = New System.Drawing.Size(641, 22)
        Me.sbarStrip.TabIndex = 7
        Me.sbarStrip.Text = "StatusStrip1"
        '
        'sbarExMsg
        '
        Me.sbarExMsg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.sbarExMsg.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.sbarExMsg.ForeColor = System.Drawing.Color.LightPink
        Me.sbarExMsg.Name = "sbarExMsg"
        Me.sbarExMsg.Size = New System.Drawing.Size(4, 17)
        Me.sbarExMsg.Visible = False
        '
        'grpCurrentInfo
        '
        Me.grpCurrentInfo.BackColor = System.Drawing.Color.Transparent
        Me.grpCurrentInfo.Controls.Add(Me.picLogo)
        Me.grpCurrentInfo.Controls.Add(Me.grpRequestType)
        Me.grpCurrentInfo.Controls.Add(Me.cmdCHaveKey)
        Me.grpCurrentInfo.Controls.Add(Me.cmdClose01)
        Me.grpCurrentInfo.Controls.Add(Me.Button5)
        Me.grpCurrentInfo.Controls.Add(Me.Button3)
        Me.grpCurrentInfo.Controls.Add(Me.lblAppName)
        Me.grpCurrentInfo.Controls.Add(Me.Label8)
        Me.grpCurrentInfo.Controls.Add(Me.lblVMWare02)
        Me.grpCurrentInfo.Controls.Add(Me.lblVMWare01)
        Me.grpCurrentInfo.Controls.Add(Me.lblExpire02)
        Me.grpCurrentInfo.Controls.Add(Me.lblTL02)
        Me.grpCurrentInfo.Controls.Add(Me.lblLicenseLevel)
        Me.grpCurrentInfo.Controls.Add(Me.lblLicenseKey)
        Me.grpCurrentInfo.Controls.Add(Me.lblWorkstation)
        Me.grpCurrentInfo.Controls.Add(Me.lblSerialNo)
        Me.grpCurrentInfo.Controls.Add(Me.lblUserEMail)
        Me.grpCurrentInfo.Controls.Add(Me.lblUserName)
        Me.grpCurrentInfo.Controls.Add(Me.lblCompany)
        Me.grpCurrentInfo.Controls.Add(Me.Label14)
        Me.grpCurrentInfo.Controls.Add(Me.lblTL01)
        Me.grpCurrentInfo.Controls.Add(Me.Label6)
        Me.grpCurrentInfo.Controls.Add(Me.Label7)
        Me.grpCurrentInfo.Controls.Add(Me.lblExpire01)
        Me.grpCurrentInfo.Controls.Add(Me.Label9)
        Me.grpCurrentInfo.Controls.Add(Me.Label10)
        Me.grpCurrentInfo.Controls.Add(Me.Label12)
        Me.grpCurrentInfo.Controls.Add(Me.Label13)
        Me.grpCurrentInfo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCurrentInfo.Location = New System.Drawing.Point(12, 10)
        Me.grpCurrentInfo.Name = "grpCurrentInfo"
        Me.grpCurrentInfo.Size = New System.Drawing.Size(617, 344)
        Me.grpCurrentInfo.TabIndex = 32
        Me.grpCurrentInfo.TabStop = False
        Me.grpCurrentInfo.Text = "CURRENT LICENSE INFO"
        '
        'picLogo
        '
        Me.picLogo.Image = My.Resources.Resources.CylaZa02
        Me.picLogo.Location = New System.Drawing.Point(482, 21)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(127, 51)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 3002
        Me.picLogo.TabStop = False
        '
        'grpRequestType
        '
        Me.grpRequestType.BackColor = System.Drawing.Color.Transparent
        Me.grpRequestType.Controls.Add(Me.optPro)
        Me.grpRequestType.Controls.Add(Me.optTrial)
        Me.grpRequestType.Controls.Add(Me.optTL)
        Me.grpRequestType.Controls.Add(Me.cmdCPRO)
        Me.grpRequestType.Controls.Add(Me.cmdCTL)
        Me.grpRequestType.Controls.Add(Me.cmdCTrial)
        Me.grpRequestType.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRequestType.ForeColor = System.Drawing.Color.Navy
        Me.grpRequestType.Location = New System.Drawing.Point(392, 259)
        Me.grpRequestType.Name = "grpRequestType"
        Me.grpRequestType.Size = New System.Drawing.Size(219, 79)
        Me.grpRequestType.TabIndex = 3001
        Me.grpRequestType.TabStop = False
        Me.grpRequestType.Text = "LICENSE KEY REQUEST"
        '
        'optPro
        '
        Me.optPro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optPro.AutoSize = True
        Me.optPro.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPro.ForeColor = System.Drawing.Color.MediumBlue
        Me.optPro.Location = New System.Drawing.Point(164, 27)
        Me.optPro.Name = "optPro"
        Me.optPro.Size = New System.Drawing.Size(46, 17)
        Me.optPro.TabIndex = 67
        Me.optPro.Text = "PRO"
        Me.optPro.UseVisualStyleBackColor = True
        '
        'optTrial
        '
        Me.optTrial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optTrial.AutoSize = True
        Me.optTrial.Checked = True
        Me.optTrial.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrial.ForeColor = System.Drawing.Color.MediumBlue
        Me.optTrial.Location = New System.Drawing.Point(109, 27)
        Me.optTrial.Name = "optTrial"
        Me.optTrial.Size = New System.Drawing.Size(47, 17)
        Me.optTrial.TabIndex = 66
        Me.optTrial.TabStop = True
        Me.optTrial.Text = "Trial"
        Me.optTrial.UseVisualStyleBackColor = True
        '
        'optTL
        '
        Me.optTL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optTL.AutoSize = True
        Me.optTL.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTL.ForeColor = System.Drawing.Color.MediumBlue
        Me.optTL.Location = New System.Drawing.Point(6, 27)
        Me.optTL.Name = "optTL"
        Me.optTL.Size = New System.Drawing.Size(91, 17)
        Me.optTL.TabIndex = 65
        Me.optTL.Text = "Time Limited"
        Me.optTL.UseVisualStyleBackColor = True
        '
        'cmdCPRO
        '
        Me.cmdCPRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCPRO.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCPRO.ForeColor = System.Drawing.Color.Navy
        Me.cmdCPRO.Location = New System.Drawing.Point(11, 50)
        Me.cmdCPRO.Name = "cmdCPRO"
        Me.cmdCPRO.Size = New System.Drawing.Size(197, 23)
        Me.cmdCPRO.TabIndex = 62
        Me.cmdCPRO.Text = "P R O   L I C E N S E"
        Me.cmdCPRO.UseVisualStyleBackColor = True
        Me.cmdCPRO.Visible = False
        '
        'cmdCTL
        '
        Me.cmdCTL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCTL.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCTL.ForeColor = System.Drawing.Color.Navy
        Me.cmdCTL.Location = New System.Drawing.Point(11, 50)
        Me.cmdCTL.Name = "cmdCTL"
        Me.cmdCTL.Size = New System.Drawing.Size(197, 23)
        Me.cmdCTL.TabIndex = 64
        Me.cmdCTL.Text = "T I M E   L I M I T E D   L I C E N S E"
        Me.cmdCTL.UseVisualStyleBackColor = True
        Me.cmdCTL.Visible = False
        '
        'cmdCTrial
        '
        Me.cmdCTrial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCTrial.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCTrial.ForeColor = System.Drawing.Color.Navy
        Me.cmdCTrial.Location = New System.Drawing.Point(11, 50)
        Me.cmdCTrial.Name = "cmdCTrial"
        Me.cmdCTrial.Size = New System.Drawing.Size(197, 23)
        Me.cmdCTrial.TabIndex = 61
        Me.cmdCTrial.Text = "T R I A L   L I C E N S E"
        Me.cmdCTrial.UseVisualStyleBackColor = True
        '
        'cmdCHaveKey
        '
        Me.cmdCHaveKey.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCHaveKey.ForeColor = System.Drawing.Color.Green
        Me.cmdCHaveKey.Location = New System.Drawing.Point(246, 309)
        Me.cmdCHaveKey.Name = "cmdCHaveKey"
        Me.cmdCHaveKey.Size = New System.Drawing.Size(140, 23)
        Me.cmdCHaveKey.TabIndex = 1014
        Me.cmdCHaveKey.Text = "I   H A V E   T H E   K E Y"
        Me.cmdCHaveKey.UseVisualStyleBackColor = True
        '
        'cmdClose01
        '
        Me.cmdClose01.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose01.ForeColor = System.Drawing.Color.Red
        Me.cmdClose01.Location = New System.Drawing.Point(100, 309)
        Me.cmdClose01.Name = "cmdClose01"
        Me.cmdClose01.Size = New System.Drawing.Size(140, 23)
        Me.cmdClose01.TabIndex = 66
        Me.cmdClose01.Text = "C L O S E"
        Me.cmdClose01.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.ForestGreen
        Me.Button5.Location = New System.Drawing.Point(432, 126)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(170, 23)
        Me.Button5.TabIndex = 65
        Me.Button5.Text = "UN-REGISTER LICENSE"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.ForestGreen
        Me.Button3.Location = New System.Drawing.Point(432, 149)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(170, 23)
        Me.Button3.TabIndex = 63
        Me.Button3.Text = "RE-NEW TL LICENSE"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'lblAppName
        '
        Me.lblAppName.AutoSize = True
        Me.lblAppName.BackColor = System.Drawing.Color.Transparent
        Me.lblAppName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppName.ForeColor = System.Drawing.Color.Green
        Me.lblAppName.Location = New System.Drawing.Point(155, 100)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(64, 13)
        Me.lblAppName.TabIndex = 60
        Me.lblAppName.Text = "app name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(29, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Application Name:"
        '
        'lblVMWare02
        '
        Me.lblVMWare02.AutoSize = True
        Me.lblVMWare02.BackColor = System.Drawing.Color.Transparent
        Me.lblVMWare02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMWare02.ForeColor = System.Drawing.Color.Green
        Me.lblVMWare02.Location = New System.Drawing.Point(155, 250)
        Me.lblVMWare02.Name = "lblVMWare02"
        Me.lblVMWare02.Size = New System.Drawing.Size(47, 13)
        Me.lblVMWare02.TabIndex = 56
        Me.lblVMWare02.Text = "MAC id"
        Me.lblVMWare02.Visible = False
        '
        'lblVMWare01
        '
        Me.lblVMWare01.AutoSize = True
        Me.lblVMWare01.BackColor = System.Drawing.Color.Transparent
        Me.lblVMWare01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVMWare01.ForeColor = System.Drawing.Color.Navy
        Me.lblVMWare01.Location = New System.Drawing.Point(36, 250)
        Me.lblVMWare01.Name = "lblVMWare01"
        Me.lblVMWare01.Size = New System.Drawing.Size(107, 13)
        Me.lblVMWare01.TabIndex = 55
        Me.lblVMWare01.Text = "VMWare MAC ID:"
        Me.lblVMWare01.Visible = False
        '
        'lblExpire02
        '
        Me.lblExpire02.AutoSize = True
        Me.lblExpire02.BackColor = System.Drawing.Color.Transparent
        Me.lblExpire02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpire02.ForeColor = System.Drawing.Color.Green
        Me.lblExpire02.Location = New System.Drawing.Point(155, 225)
        Me.lblExpire02.Name = "lblExpire02"
        Me.lblExpire02.Size = New System.Drawing.Size(56, 13)
        Me.lblExpire02.TabIndex = 54
        Me.lblExpire02.Text = "days left"
        Me.lblExpire02.Visible = False
        '
        'lblTL02
        '
        Me.lblTL02.AutoSize = True
        Me.lblTL02.BackColor = System.Drawing.Color.Transparent
        Me.lblTL02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTL02.ForeColor = System.Drawing.Color.Green
        Me.lblTL02.Location = New System.Drawing.Point(451, 200)
        Me.lblTL02.Name = "lblTL02"
        Me.lblTL02.Size = New System.Drawing.Size(76, 13)
        Me.lblTL02.TabIndex = 53
        Me.lblTL02.Text = "TL serial NO"
        Me.lblTL02.Visible = False
        '
        'lblLicenseLevel
        '
        Me.lblLicenseLevel.AutoSize = True
        Me.lblLicenseLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenseLevel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseLevel.ForeColor = System.Drawing.Color.Green
        Me.lblLicenseLevel.Location = New System.Drawing.Point(155, 200)
        Me.lblLicenseLevel.Name = "lblLicenseLevel"
        Me.lblLicenseLevel.Size = New System.Drawing.Size(80, 13)
        Me.lblLicenseLevel.TabIndex = 52
        Me.lblLicenseLevel.Text = "Time Limited"
        '
        'lblLicenseKey
        '
        Me.lblLicenseKey.AutoSize = True
        Me.lblLicenseKey.BackColor = System.Drawing.Color.Transparent
        Me.lblLicenseKey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseKey.ForeColor = System.Drawing.Color.Green
        Me.lblLicenseKey.Location = New System.Drawing.Point(155, 175)
        Me.lblLicenseKey.Name = "lblLicenseKey"
        Me.lblLicenseKey.Size = New System.Drawing.Size(71, 13)
        Me.lblLicenseKey.TabIndex = 51
        Me.lblLicenseKey.Text = "license key"
        '
        'lblWorkstation
        '
        Me.lblWorkstation.AutoSize = True
        Me.lblWorkstation.BackColor = System.Drawing.Color.Transparent
        Me.lblWorkstation.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkstation.ForeColor = System.Drawing.Color.Green
        Me.lblWorkstation.Location = New System.Drawing.Point(155, 150)
        Me.lblWorkstation.Name = "lblWorkstation"
        Me.lblWorkstation.Size = New System.Drawing.Size(73, 13)
        Me.lblWorkstation.TabIndex = 50
        Me.lblWorkstation.Text = "workstation"
        '
        'lblSerialNo
        '
        Me.lblSerialNo.AutoSize = True
        Me.lblSerialNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNo.ForeColor = System.Drawing.Color.Green
        Me.lblSerialNo.Location = New System.Drawing.Point(155, 125)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(86, 13)
        Me.lblSerialNo.TabIndex = 49
        Me.lblSerialNo.Text = "serial number"
        '
        'lblUserEMail
        '
        Me.lblUserEMail.AutoSize = True
        Me.lblUserEMail.BackColor = System.Drawing.Color.Transparent
        Me.lblUserEMail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserEMail.ForeColor = System.Drawing.Color.Green
        Me.lblUserEMail.Location = New System.Drawing.Point(155, 75)
        Me.lblUserEMail.Name = "lblUserEMail"
        Me.lblUserEMail.Size = New System.Drawing.Size(67, 13)
        Me.lblUserEMail.TabIndex = 48
        Me.lblUserEMail.Text = "user email"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.ForeColor = System.Drawing.Color.Green
        Me.lblUserName.Location = New System.Drawing.Point(155, 50)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(68, 13)
        Me.lblUserName.TabIndex = 47
        Me.lblUserName.Text = "user name"
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.ForeColor = System.Drawing.Color.Green
        Me.lblCompany.Location = New System.Drawing.Point(155, 23)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(59, 13)
        Me.lblCompany.TabIndex = 46
        Me.lblCompany.Text = "company"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(42, 150)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 13)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Workstation ID:"
        '
        'lblTL01
        '
        Me.lblTL01.AutoSize = True
        Me.lblTL01.BackColor = System.Drawing.Color.Transparent
        Me.lblTL01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTL01.ForeColor = System.Drawing.Color.Navy
        Me.lblTL01.Location = New System.Drawing.Point(314, 200)
        Me.lblTL01.Name = "lblTL01"
        Me.lblTL01.Size = New System.Drawing.Size(131, 13)
        Me.lblTL01.TabIndex = 43
        Me.lblTL01.Text = "Time Limited Serial#:"
        Me.lblTL01.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(68, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "User Name:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(38, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Company Name:"
        '
        'lblExpire01
        '
        Me.lblExpire01.AutoSize = True
        Me.lblExpire01.BackColor = System.Drawing.Color.Transparent
        Me.lblExpire01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpire01.ForeColor = System.Drawing.Color.Navy
        Me.lblExpire01.Location = New System.Drawing.Point(82, 225)
        Me.lblExpire01.Name = "lblExpire01"
        Me.lblExpire01.Size = New System.Drawing.Size(63, 13)
        Me.lblExpire01.TabIndex = 31
        Me.lblExpire01.Text = "Days left:"
        Me.lblExpire01.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(49, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Serial Number:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(72, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "User EMail:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(63, 175)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "License Key:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(53, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "License Level:"
        '
        'grpRequestInfo
        '
        Me.grpRequestInfo.BackColor = System.Drawing.Color.Transparent
        Me.grpRequestInfo.Controls.Add(Me.Label1)
        Me.grpRequestInfo.Controls.Add(Me.txRQOrder)
        Me.grpRequestInfo.Controls.Add(Me.cmdActivateTrial)
        Me.grpRequestInfo.Controls.Add(Me.cmdTHaveKey)
        Me.grpRequestInfo.Controls.Add(Me.cmdTClose)
        Me.grpRequestInfo.Controls.Add(Me.cmdTEMail)
        Me.grpRequestInfo.Controls.Add(Me.cmdTPhone)
        Me.grpRequestInfo.Controls.Add(Me.grpOptionalInfo)
        Me.grpRequestInfo.Controls.Add(Me.Label3)
        Me.grpRequestInfo.Controls.Add(Me.txRQLastName)
        Me.grpRequestInfo.Controls.Add(Me.Label16)
        Me.grpRequestInfo.Controls.Add(Me.Label24)
        Me.grpRequestInfo.Controls.Add(Me.Label30)
        Me.grpRequestInfo.Controls.Add(Me.txRQCompany)
        Me.grpRequestInfo.Controls.Add(Me.txRQFirstName)
        Me.grpRequestInfo.Controls.Add(Me.txRQEMail)
        Me.grpRequestInfo.Controls.Add(Me.cmdTPrevious)
        Me.grpRequestInfo.Location = New System.Drawing.Point(-20000, 10)
        Me.grpRequestInfo.Name = "grpRequestInfo"
        Me.grpRequestInfo.Size = New System.Drawing.Size(617, 344)
        Me.grpRequestInfo.TabIndex = 1000
        Me.grpRequestInfo.TabStop = False
        Me.grpRequestInfo.Text = "LICENSE REQUEST INFO"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(362, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 1015
        Me.Label1.Text = "Order #"
        '
        'txRQOrder
        '
        Me.txRQOrder.BackColor = System.Drawing.Color.OldLace
        Me.txRQOrder.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQOrder.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQOrder.Location = New System.Drawing.Point(422, 21)
        Me.txRQOrder.Name = "txRQOrder"
        Me.txRQOrder.Size = New System.Drawing.Size(180, 21)
        Me.txRQOrder.TabIndex = 1016
        '
        'cmdActivateTrial
        '
        Me.cmdActivateTrial.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdActivateTrial.ForeColor = System.Drawing.Color.Navy
        Me.cmdActivateTrial.Location = New System.Drawing.Point(245, 315)
        Me.cmdActivateTrial.Name = "cmdActivateTrial"
        Me.cmdActivateTrial.Size = New System.Drawing.Size(170, 23)
        Me.cmdActivateTrial.TabIndex = 1014
        Me.cmdActivateTrial.Text = "A C T I V A T E   T R I A L"
        Me.cmdActivateTrial.UseVisualStyleBackColor = True
        Me.cmdActivateTrial.Visible = False
        '
        'cmdTHaveKey
        '
        Me.cmdTHaveKey.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdTHaveKey.ForeColor = System.Drawing.Color.Green
        Me.cmdTHaveKey.Location = New System.Drawing.Point(441, 261)
        Me.cmdTHaveKey.Name = "cmdTHaveKey"
        Me.cmdTHaveKey.Size = New System.Drawing.Size(170, 23)
        Me.cmdTHaveKey.TabIndex = 1013
        Me.cmdTHaveKey.Text = "I HAVE THE KEY"
        Me.cmdTHaveKey.UseVisualStyleBackColor = True
        '
        'cmdTClose
        '
        Me.cmdTClose.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdTClose.ForeColor = System.Drawing.Color.Red
        Me.cmdTClose.Location = New System.Drawing.Point(532, 315)
        Me.cmdTClose.Name = "cmdTClose"
        Me.cmdTClose.Size = New System.Drawing.Size(79, 23)
        Me.cmdTClose.TabIndex = 1006
        Me.cmdTClose.Text = "C L O S E"
        Me.cmdTClose.UseVisualStyleBackColor = True
        '
        'cmdTEMail
        '
        Me.cmdTEMail.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdTEMail.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmdTEMail.Location = New System.Drawing.Point(69, 261)
        Me.cmdTEMail.Name = "cmdTEMail"
        Me.cmdTEMail.Size = New System.Drawing.Size(170, 23)
        Me.cmdTEMail.TabIndex = 1011
        Me.cmdTEMail.Text = "REGISTER BY EMAIL"
        Me.cmdTEMail.UseVisualStyleBackColor = True
        '
        'cmdTPhone
        '
        Me.cmdTPhone.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdTPhone.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdTPhone.Location = New System.Drawing.Point(245, 261)
        Me.cmdTPhone.Name = "cmdTPhone"
        Me.cmdTPhone.Size = New System.Drawing.Size(170, 23)
        Me.cmdTPhone.TabIndex = 1012
        Me.cmdTPhone.Text = "REGISTER BY PHONE"
        Me.cmdTPhone.UseVisualStyleBackColor = True
        '
        'grpOptionalInfo
        '
        Me.grpOptionalInfo.BackColor = System.Drawing.Color.Transparent
        Me.grpOptionalInfo.Controls.Add(Me.Label51)
        Me.grpOptionalInfo.Controls.Add(Me.txRQComments)
        Me.grpOptionalInfo.Controls.Add(Me.Label38)
        Me.grpOptionalInfo.Controls.Add(Me.txRQWeb)
        Me.grpOptionalInfo.Controls.Add(Me.Label37)
        Me.grpOptionalInfo.Controls.Add(Me.txRQZip)
        Me.grpOptionalInfo.Controls.Add(Me.Label36)
        Me.grpOptionalInfo.Controls.Add(Me.txRQPhone)
        Me.grpOptionalInfo.Controls.Add(Me.Label35)
        Me.grpOptionalInfo.Controls.Add(Me.txRQCity)
        Me.grpOptionalInfo.Controls.Add(Me.Label34)
        Me.grpOptionalInfo.Controls.Add(Me.txRQState)
        Me.grpOptionalInfo.Controls.Add(Me.Label33)
        Me.grpOptionalInfo.Controls.Add(Me.txRQAddress)
        Me.grpOptionalInfo.ForeColor = System.Drawing.Color.Green
        Me.grpOptionalInfo.Location = New System.Drawing.Point(6, 101)
        Me.grpOptionalInfo.Name = "grpOptionalInfo"
        Me.grpOptionalInfo.Size = New System.Drawing.Size(605, 154)
        Me.grpOptionalInfo.TabIndex = 1001
        Me.grpOptionalInfo.TabStop = False
        Me.grpOptionalInfo.Text = "OPTIONAL INFO"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Navy
        Me.Label51.Location = New System.Drawing.Point(12, 104)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(234, 13)
        Me.Label51.TabIndex = 2013
        Me.Label51.Text = "Comments (Requested License Period):"
        '
        'txRQComments
        '
        Me.txRQComments.BackColor = System.Drawing.Color.White
        Me.txRQComments.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQComments.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQComments.Location = New System.Drawing.Point(246, 104)
        Me.txRQComments.Multiline = True
        Me.txRQComments.Name = "txRQComments"
        Me.txRQComments.Size = New System.Drawing.Size(350, 37)
        Me.txRQComments.TabIndex = 2014
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(184, 83)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 13)
        Me.Label38.TabIndex = 1013
        Me.Label38.Text = "Web Page:"
        '
        'txRQWeb
        '
        Me.txRQWeb.BackColor = System.Drawing.Color.White
        Me.txRQWeb.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQWeb.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQWeb.Location = New System.Drawing.Point(259, 77)
        Me.txRQWeb.Name = "txRQWeb"
        Me.txRQWeb.Size = New System.Drawing.Size(337, 21)
        Me.txRQWeb.TabIndex = 1010
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Navy
        Me.Label37.Location = New System.Drawing.Point(441, 53)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 13)
        Me.Label37.TabIndex = 1011
        Me.Label37.Text = "Zip Code:"
        '
        'txRQZip
        '
        Me.txRQZip.BackColor = System.Drawing.Color.White
        Me.txRQZip.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQZip.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQZip.Location = New System.Drawing.Point(511, 50)
        Me.txRQZip.Name = "txRQZip"
        Me.txRQZip.Size = New System.Drawing.Size(85, 21)
        Me.txRQZip.TabIndex = 1008
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Navy
        Me.Label36.Location = New System.Drawing.Point(9, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 13)
        Me.Label36.TabIndex = 1009
        Me.Label36.Text = "Phone:"
        '
        'txRQPhone
        '
        Me.txRQPhone.BackColor = System.Drawing.Color.White
        Me.txRQPhone.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQPhone.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQPhone.Location = New System.Drawing.Point(62, 80)
        Me.txRQPhone.Name = "txRQPhone"
        Me.txRQPhone.Size = New System.Drawing.Size(116, 21)
        Me.txRQPhone.TabIndex = 1009
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Navy
        Me.Label35.Location = New System.Drawing.Point(9, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(35, 13)
        Me.Label35.TabIndex = 1007
        Me.Label35.Text = "City:"
        '
        'txRQCity
        '
        Me.txRQCity.BackColor = System.Drawing.Color.White
        Me.txRQCity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQCity.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQCity.Location = New System.Drawing.Point(50, 50)
        Me.txRQCity.Name = "txRQCity"
        Me.txRQCity.Size = New System.Drawing.Size(261, 21)
        Me.txRQCity.TabIndex = 1006
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Navy
        Me.Label34.Location = New System.Drawing.Point(317, 53)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 13)
        Me.Label34.TabIndex = 1005
        Me.Label34.Text = "State:"
        '
        'txRQState
        '
        Me.txRQState.BackColor = System.Drawing.Color.White
        Me.txRQState.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQState.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQState.Location = New System.Drawing.Point(365, 50)
        Me.txRQState.Name = "txRQState"
        Me.txRQState.Size = New System.Drawing.Size(44, 21)
        Me.txRQState.TabIndex = 1007
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Navy
        Me.Label33.Location = New System.Drawing.Point(9, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(58, 13)
        Me.Label33.TabIndex = 1003
        Me.Label33.Text = "Address:"
        '
        'txRQAddress
        '
        Me.txRQAddress.BackColor = System.Drawing.Color.White
        Me.txRQAddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQAddress.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQAddress.Location = New System.Drawing.Point(73, 22)
        Me.txRQAddress.Name = "txRQAddress"
        Me.txRQAddress.Size = New System.Drawing.Size(523, 21)
        Me.txRQAddress.TabIndex = 1005
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(315, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Last Name:"
        '
        'txRQLastName
        '
        Me.txRQLastName.BackColor = System.Drawing.Color.White
        Me.txRQLastName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQLastName.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQLastName.Location = New System.Drawing.Point(392, 47)
        Me.txRQLastName.Name = "txRQLastName"
        Me.txRQLastName.Size = New System.Drawing.Size(210, 21)
        Me.txRQLastName.TabIndex = 1003
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(15, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "First Name:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Navy
        Me.Label24.Location = New System.Drawing.Point(15, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Company Name:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(15, 75)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 13)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "User EMail:"
        '
        'txRQCompany
        '
        Me.txRQCompany.BackColor = System.Drawing.Color.White
        Me.txRQCompany.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQCompany.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQCompany.Location = New System.Drawing.Point(125, 22)
        Me.txRQCompany.Name = "txRQCompany"
        Me.txRQCompany.Size = New System.Drawing.Size(226, 21)
        Me.txRQCompany.TabIndex = 1001
        '
        'txRQFirstName
        '
        Me.txRQFirstName.BackColor = System.Drawing.Color.White
        Me.txRQFirstName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQFirstName.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQFirstName.Location = New System.Drawing.Point(91, 47)
        Me.txRQFirstName.Name = "txRQFirstName"
        Me.txRQFirstName.Size = New System.Drawing.Size(210, 21)
        Me.txRQFirstName.TabIndex = 1002
        '
        'txRQEMail
        '
        Me.txRQEMail.BackColor = System.Drawing.Color.White
        Me.txRQEMail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRQEMail.ForeColor = System.Drawing.Color.DarkGreen
        Me.txRQEMail.Location = New System.Drawing.Point(92, 72)
        Me.txRQEMail.Name = "txRQEMail"
        Me.txRQEMail.Size = New System.Drawing.Size(510, 21)
        Me.txRQEMail.TabIndex = 1004
        '
        'cmdTPrevious
        '
        Me.cmdTPrevious.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdTPrevious.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmdTPrevious.Location = New System.Drawing.Point(422, 315)
        Me.cmdTPrevious.Name = "cmdTPrevious"
        Me.cmdTPrevious.Size = New System.Drawing.Size(104, 23)
        Me.cmdTPrevious.TabIndex = 1007
        Me.cmdTPrevious.Text = "P R E V I O U S"
        Me.cmdTPrevious.UseVisualStyleBackColor = True
        '
        'grpHaveKey
        '
        Me.grpHaveKey.BackColor = System.Drawing.Color.Transparent
        Me.grpHaveKey.Controls.Add(Me.grpRegisterLKeyInfo)
        Me.grpHaveKey.Controls.Add(Me.cmdRCancel)
        Me.grpHaveKey.Controls.Add(Me.cmdRApply)
        Me.grpHaveKey.Controls.Add(Me.Label54)
        Me.grpHaveKey.Controls.Add(Me.Label55)
        Me.grpHaveKey.Controls.Add(Me.Label59)
        Me.grpHaveKey.Controls.Add(Me.Label61)
        Me.grpHaveKey.Controls.Add(Me.Label63)
        Me.grpHaveKey.Controls.Add(Me.txtRCompany)
        Me.grpHaveKey.Controls.Add(Me.txtRLevel)
        Me.grpHaveKey.Controls.Add(Me.txtRUserName)
        Me.grpHaveKey.Controls.Add(Me.txtREMail)
        Me.grpHaveKey.Controls.Add(Me.txtRSerialNo)
        Me.grpHaveKey.Location = New System.Drawing.Point(-20000, 10)
        Me.grpHaveKey.Name = "grpHaveKey"
        Me.grpHaveKey.Size = New System.Drawing.Size(617, 344)
        Me.grpHaveKey.TabIndex = 4000
        Me.grpHaveKey.TabStop = False
        Me.grpHaveKey.Text = "REGISTER LICENSE KEY"
        '
        'grpRegisterLKeyInfo
        '
        Me.grpRegisterLKeyInfo.BackColor = System.Drawing.Color.Transparent
        Me.grpRegisterLKeyInfo.Controls.Add(Me.lblTLSerial)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.cmdRPaste)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.txtRDaysLeft)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.txtRKey01)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.txtRKey02)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.txtRKey03)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.txtRTLSerial)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.Label62)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.txtRKey04)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.Label60)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.Label58)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.Label56)
        Me.grpRegisterLKeyInfo.Controls.Add(Me.lblRDaysLeft)
        Me.grpRegisterLKeyInfo.ForeColor = System.Drawing.Color.DarkGreen
        Me.grpRegisterLKeyInfo.Location = New System.Drawing.Point(6, 124)
        Me.grpRegisterLKeyInfo.Name = "grpRegisterLKeyInfo"
        Me.grpRegisterLKeyInfo.Size = New System.Drawing.Size(605, 110)
        Me.grpRegisterLKeyInfo.TabIndex = 4001
        Me.grpRegisterLKeyInfo.TabStop = False
        Me.grpRegisterLKeyInfo.Text = "LICENSE KEY"
        '
        'lblTLSerial
        '
        Me.lblTLSerial.AutoSize = True
        Me.lblTLSerial.BackColor = System.Drawing.Color.Transparent
        Me.lblTLSerial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTLSerial.ForeColor = System.Drawing.Color.Navy
        Me.lblTLSerial.Location = New System.Drawing.Point(335, 46)
        Me.lblTLSerial.Name = "lblTLSerial"
        Me.lblTLSerial.Size = New System.Drawing.Size(135, 13)
        Me.lblTLSerial.TabIndex = 27
        Me.lblTLSerial.Text = "Time Limited Serial #:"
        Me.lblTLSerial.Visible = False
        '
        'cmdRPaste
        '
        Me.cmdRPaste.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdRPaste.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdRPaste.Location = New System.Drawing.Point(16, 47)
        Me.cmdRPaste.Name = "cmdRPaste"
        Me.cmdRPaste.Size = New System.Drawing.Size(106, 41)
        Me.cmdRPaste.TabIndex = 4011
        Me.cmdRPaste.TabStop = False
        Me.cmdRPaste.Text = "PASTE FROM CLIPBOARD"
        Me.cmdRPaste.UseVisualStyleBackColor = True
        Me.cmdRPaste.Visible = False
        '
        'txtRDaysLeft
        '
        Me.txtRDaysLeft.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRDaysLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRDaysLeft.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRDaysLeft.Location = New System.Drawing.Point(432, 67)
        Me.txtRDaysLeft.Name = "txtRDaysLeft"
        Me.txtRDaysLeft.ReadOnly = True
        Me.txtRDaysLeft.Size = New System.Drawing.Size(167, 21)
        Me.txtRDaysLeft.TabIndex = 11
        Me.txtRDaysLeft.TabStop = False
        Me.txtRDaysLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRDaysLeft.Visible = False
        '
        'txtRKey01
        '
        Me.txtRKey01.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtRKey01.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRKey01.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRKey01.Location = New System.Drawing.Point(99, 16)
        Me.txtRKey01.Name = "txtRKey01"
        Me.txtRKey01.Size = New System.Drawing.Size(103, 21)
        Me.txtRKey01.TabIndex = 4002
        Me.txtRKey01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRKey02
        '
        Me.txtRKey02.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtRKey02.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRKey02.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRKey02.Location = New System.Drawing.Point(224, 16)
        Me.txtRKey02.Name = "txtRKey02"
        Me.txtRKey02.Size = New System.Drawing.Size(95, 21)
        Me.txtRKey02.TabIndex = 4003
        Me.txtRKey02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRKey03
        '
        Me.txtRKey03.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtRKey03.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRKey03.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRKey03.Location = New System.Drawing.Point(341, 16)
        Me.txtRKey03.Name = "txtRKey03"
        Me.txtRKey03.Size = New System.Drawing.Size(69, 21)
        Me.txtRKey03.TabIndex = 4004
        Me.txtRKey03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRTLSerial
        '
        Me.txtRTLSerial.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtRTLSerial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRTLSerial.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRTLSerial.Location = New System.Drawing.Point(476, 43)
        Me.txtRTLSerial.Name = "txtRTLSerial"
        Me.txtRTLSerial.Size = New System.Drawing.Size(123, 21)
        Me.txtRTLSerial.TabIndex = 4006
        Me.txtRTLSerial.TabStop = False
        Me.txtRTLSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRTLSerial.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Navy
        Me.Label62.Location = New System.Drawing.Point(13, 20)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(80, 13)
        Me.Label62.TabIndex = 5
        Me.Label62.Text = "License Key:"
        '
        'txtRKey04
        '
        Me.txtRKey04.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.txtRKey04.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRKey04.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRKey04.Location = New System.Drawing.Point(432, 16)
        Me.txtRKey04.Name = "txtRKey04"
        Me.txtRKey04.Size = New System.Drawing.Size(167, 21)
        Me.txtRKey04.TabIndex = 4005
        Me.txtRKey04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(207, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(12, 13)
        Me.Label60.TabIndex = 18
        Me.Label60.Text = "-"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(324, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(12, 13)
        Me.Label58.TabIndex = 19
        Me.Label58.Text = "-"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(415, 20)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(12, 13)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "-"
        '
        'lblRDaysLeft
        '
        Me.lblRDaysLeft.AutoSize = True
        Me.lblRDaysLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblRDaysLeft.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRDaysLeft.ForeColor = System.Drawing.Color.Navy
        Me.lblRDaysLeft.Location = New System.Drawing.Point(231, 70)
        Me.lblRDaysLeft.Name = "lblRDaysLeft"
        Me.lblRDaysLeft.Size = New System.Drawing.Size(195, 13)
        Me.lblRDaysLeft.TabIndex = 2
        Me.lblRDaysLeft.Text = "Days left until license expiration:"
        Me.lblRDaysLeft.Visible = False
        '
        'cmdRCancel
        '
        Me.cmdRCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdRCancel.ForeColor = System.Drawing.Color.Red
        Me.cmdRCancel.Location = New System.Drawing.Point(317, 308)
        Me.cmdRCancel.Name = "cmdRCancel"
        Me.cmdRCancel.Size = New System.Drawing.Size(88, 23)
        Me.cmdRCancel.TabIndex = 4009
        Me.cmdRCancel.Text = "C A N C E L"
        Me.cmdRCancel.UseVisualStyleBackColor = True
        '
        'cmdRApply
        '
        Me.cmdRApply.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.cmdRApply.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdRApply.Location = New System.Drawing.Point(523, 308)
        Me.cmdRApply.Name = "cmdRApply"
        Me.cmdRApply.Size = New System.Drawing.Size(88, 23)
        Me.cmdRApply.TabIndex = 4007
        Me.cmdRApply.Text = "A P P L Y"
        Me.cmdRApply.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Navy
        Me.Label54.Location = New System.Drawing.Point(37, 50)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(75, 13)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "User Name:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Navy
        Me.Label55.Location = New System.Drawing.Point(8, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(104, 13)
        Me.Label55.TabIndex = 1
        Me.Label55.Text = "Company Name:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Navy
        Me.Label59.Location = New System.Drawing.Point(18, 100)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(94, 13)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Serial Number:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Navy
        Me.Label61.Location = New System.Drawing.Point(41, 75)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(71, 13)
        Me.Label61.TabIndex = 4
        Me.Label61.Text = "User EMail:"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Navy
        Me.Label63.Location = New System.Drawing.Point(357, 100)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(88, 13)
        Me.Label63.TabIndex = 6
        Me.Label63.Text = "License Level:"
        '
        'txtRCompany
        '
        Me.txtRCompany.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRCompany.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRCompany.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRCompany.Location = New System.Drawing.Point(118, 22)
        Me.txtRCompany.Name = "txtRCompany"
        Me.txtRCompany.ReadOnly = True
        Me.txtRCompany.Size = New System.Drawing.Size(493, 21)
        Me.txtRCompany.TabIndex = 2
        Me.txtRCompany.TabStop = False
        Me.txtRCompany.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRLevel
        '
        Me.txtRLevel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRLevel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRLevel.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRLevel.Location = New System.Drawing.Point(451, 97)
        Me.txtRLevel.Name = "txtRLevel"
        Me.txtRLevel.ReadOnly = True
        Me.txtRLevel.Size = New System.Drawing.Size(160, 21)
        Me.txtRLevel.TabIndex = 14
        Me.txtRLevel.TabStop = False
        Me.txtRLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRUserName
        '
        Me.txtRUserName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRUserName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRUserName.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRUserName.Location = New System.Drawing.Point(118, 47)
        Me.txtRUserName.Name = "txtRUserName"
        Me.txtRUserName.ReadOnly = True
        Me.txtRUserName.Size = New System.Drawing.Size(493, 21)
        Me.txtRUserName.TabIndex = 3
        Me.txtRUserName.TabStop = False
        Me.txtRUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtREMail
        '
        Me.txtREMail.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtREMail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtREMail.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtREMail.Location = New System.Drawing.Point(118, 72)
        Me.txtREMail.Name = "txtREMail"
        Me.txtREMail.ReadOnly = True
        Me.txtREMail.Size = New System.Drawing.Size(493, 21)
        Me.txtREMail.TabIndex = 4
        Me.txtREMail.TabStop = False
        Me.txtREMail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRSerialNo
        '
        Me.txtRSerialNo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRSerialNo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRSerialNo.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtRSerialNo.Location = New System.Drawing.Point(118, 97)
        Me.txtRSerialNo.Name = "txtRSerialNo"
        Me.txtRSerialNo.ReadOnly = True
        Me.txtRSerialNo.Size = New System.Drawing.Size(220, 21)
        Me.txtRSerialNo.TabIndex = 12
        Me.txtRSerialNo.TabStop = False
        Me.txtRSerialNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fPSRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.RegisterBack
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(641, 382)
        Me.Controls.Add(Me.grpHaveKey)
        Me.Controls.Add(Me.grpRequestInfo)
        Me.Controls.Add(Me.grpCurrentInfo)
        Me.Controls.Add(Me.sbarStrip)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "fPSRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " REGISTRATION"
        Me.sbarStrip.ResumeLayout(False)
        Me.sbarStrip.PerformLayout()
        Me.grpCurrentInfo.ResumeLayout(False)
        Me.grpCurrentInfo.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRequestType.ResumeLayout(False)
        Me.grpRequestType.PerformLayout()
        Me.grpRequestInfo.ResumeLayout(False)
        Me.grpRequestInfo.PerformLayout()
        Me.grpOptionalInfo.ResumeLayout(False)
        Me.grpOptionalInfo.PerformLayout()
        Me.grpHaveKey.ResumeLayout(False)
        Me.grpHaveKey.PerformLayout()
        Me.grpRegisterLKeyInfo.ResumeLayout(False)
        Me.grpRegisterLKeyInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
