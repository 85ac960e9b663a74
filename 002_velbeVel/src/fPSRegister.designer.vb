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

End Class
