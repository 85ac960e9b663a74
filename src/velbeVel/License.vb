''' <summary>
''' Runs the registration flow for one application. A clsVelbeVel is built from the registry root
''' and application path. On a new install, that state is saved and the object is built again. A
''' registration form chosen by the application code is then shown modally with that object.
''' Register returns True once the form closes, and returns False after a message box when any step
''' throws.
''' </summary>
Public Class License
    Public Function Register(sAppPath As String, sRegRoot As String, sAppName As String, sAppCode As String, Optional ByVal bAllowTemp As Boolean = False, Optional ByVal sngFadeInStep As Single = 0.0004) As Boolean
        Dim oLicense As clsVelbeVel
        Dim oPSRegister As fPSRegister
        Dim oRegister As fRegister
        Try
            oLicense = New clsVelbeVel(sRegRoot, sAppPath, "", "")

            If oLicense.NewInstall Then
                If Not oLicense.SaveNewInstall() Then Throw New ApplicationException("New License Creation FAILED (6)")
                ' The object is built again from the same root and path after the save, so the
                ' form gets a freshly loaded instance.
                oLicense = New clsVelbeVel(sRegRoot, sAppPath, "", "")
            End If

            ' Only the exact code "PSM" gets fPSRegister, the only form given the fade-in step;
            ' any other code, including an empty one, gets fRegister.
            Select Case sAppCode
                Case "PSM"
                    oPSRegister = New fPSRegister()
                    oPSRegister.sngFadeInStep = sngFadeInStep
                    oPSRegister.bAllowTrial = bAllowTemp
                    oPSRegister.sAppName = sAppName
                    oPSRegister.sAppPath = sAppPath
                    oPSRegister.sUIAppCode = sAppCode
                    oPSRegister.Text = sAppName & " - SOFTWARE REGISTRATION"
                    oPSRegister.Initialize(oLicense)

                    oPSRegister.ShowDialog()
                Case Else
                    oRegister = New fRegister()
                    oRegister.bAllowTrial = bAllowTemp
                    oRegister.sAppName = sAppName
                    oRegister.sAppPath = sAppPath
                    oRegister.sUIAppCode = sAppCode
                    oRegister.Text = sAppName & " - SOFTWARE REGISTRATION"
                    oRegister.Initialize(oLicense)

                    oRegister.ShowDialog()
            End Select


            ' True means the dialog was shown and closed, not that registration succeeded; no
            ' dialog result is examined.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Sub New()

    End Sub


End Class
