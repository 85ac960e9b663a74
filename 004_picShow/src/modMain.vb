Imports velbeVel

''' <summary>
''' The start of picShow With Tunes: the licence through velbeVel, then the show.
''' </summary>
Module modMain
    Friend Const APP_CODE As String = "PSM"
    Friend Const APP_NAME As String = "picShow With Tunes"
    Friend Const REG_PATH As String = "SOFTWARE\picShow With Tunes"

    <STAThread()> _
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        If Not CheckLicense(My.Application.Info.DirectoryPath, REG_PATH) Then Return
    End Sub

    ''' <summary>
    ''' Shows the dialog the licence calls for: the trial offer on a new install, the register
    ''' reminder for a DEMO licence, the expiry warning for a trial or time-limited licence with no
    ''' days left. False when the program must end.
    ''' </summary>
    Friend Function CheckLicense(ByVal sAppPath As String, ByVal sRegPath As String) As Boolean
        Dim oLicense As New clsVelbeVel(sRegPath, sAppPath, "", "")
        If oLicense.NewInstall Then
            Using oTrial As New fTrialActivation
                If oTrial.ShowDialog() = DialogResult.OK Then Call New License().Register(sAppPath, sRegPath, APP_NAME, APP_CODE, True)
            End Using
            Return True
        End If

        Select Case oLicense.LicenseType
            Case clsVelbeVel.licDEMO
                Using oWarning As New fWarning
                    If oWarning.ShowDialog() = DialogResult.OK Then Call New License().Register(sAppPath, sRegPath, APP_NAME, APP_CODE, True)
                End Using
            Case clsVelbeVel.licTEMP, clsVelbeVel.licTLIMITED
                If oLicense.DaysLeft <= 0 Then
                    Using oExpired As New fLicWarning
                        oExpired.cmdCancel.Visible = True
                        If oExpired.ShowDialog() = DialogResult.Cancel Then Return False
                    End Using
                End If
        End Select
        Return True
    End Function
End Module
