Imports picShow
Imports velbeVel
Imports CommonLibrary.modCommon

' The program's start with its licence dialogs, and velbeVel's own classes.
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets a new environment, so every licence test starts from an empty
    ''' registry key and an empty application folder.
    ''' </summary>
    Private ReadOnly oEnv As New TestEnvironment

    Public Sub Dispose() Implements IDisposable.Dispose
        oEnv.Dispose()
    End Sub

    Private Function Licence() As clsVelbeVel
        ' A new clsVelbeVel is built on every call, so it reads whatever the dialogs have just
        ' written to the registry.
        Return New clsVelbeVel(oEnv.RegPath, oEnv.AppPath, "", "")
    End Function

    <Fact>
    Public Sub FirstRunOffersTheTrialAndActivateOpensThePSMRegistration()
        Dim sOffer As String = ""
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fTrialActivation)(Sub(f)
                                                    ' Copies the offer text out of the dialog before the
                                                    ' click closes it.
                                                    sOffer = f.Label2.Text
                                                    f.cmdStartActivation.PerformClick()
                                                End Sub) _
                   .Answer(Of fPSRegister)(Sub(f) f.Close())
            Assert.True(modMain.CheckLicense(oEnv.AppPath, oEnv.RegPath))
            ' Pending 0 shows that both queued answers were used.
            Assert.Equal(0, oDriver.Pending)
        End Using
        Assert.Contains("FREE TRIAL is not activated", sOffer)
        ' Going through activation records the install, while choosing Later in the next test
        ' leaves NewInstall True.
        Assert.False(Licence().NewInstall)
    End Sub

    <Fact>
    Public Sub LaterGoesOnWithoutRegistering()
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fTrialActivation)(Sub(f) f.cmdCancel.PerformClick())
            Assert.True(modMain.CheckLicense(oEnv.AppPath, oEnv.RegPath))
            Assert.Equal({"fTrialActivation"}, oDriver.Seen)
        End Using
        Assert.True(Licence().NewInstall)
    End Sub

    <Fact>
    Public Sub DemoLicenceWarnsAndRegisterNowOpensTheRegistration()
        ' Recording an install makes the licence DEMO, which shows fWarning; OK leads to the
        ' registration, Cancel does not, and both let the program go on.
        Licence().SaveNewInstall()
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fWarning)(Sub(f) f.cmdOK.PerformClick()).Answer(Of fPSRegister)(Sub(f) f.Close())
            Assert.True(modMain.CheckLicense(oEnv.AppPath, oEnv.RegPath))
            Assert.Equal({"fWarning", "fPSRegister"}, oDriver.Seen)
        End Using
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fWarning)(Sub(f) f.cmdCancel.PerformClick())
            Assert.True(modMain.CheckLicense(oEnv.AppPath, oEnv.RegPath))
            Assert.Equal({"fWarning"}, oDriver.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub TrialWithNoDaysLeftWarnsCancelEndsAndContinueOpensTheRegistration()
        ' The install is recorded 31 days ago; the trial is then activated through the registration.
        Dim oInstall As Process = Process.Start(New ProcessStartInfo("faketime", String.Format("-f -31d mono ""{0}"" install ""{1}"" ""{2}""", New Uri(GetType(StartTests).Assembly.CodeBase).LocalPath, oEnv.RegPath, oEnv.AppPath)) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Standard error is read to its end before WaitForExit, so a full pipe cannot block the
        ' child while the test waits for it.
        Dim sErrors As String = oInstall.StandardError.ReadToEnd
        oInstall.WaitForExit()
        Assert.True(oInstall.ExitCode = 0, sErrors)
        Assert.False(Licence().NewInstall)
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fPSRegister)(Sub(f)
                                               f.cmdCTrial.PerformClick()
                                               f.cmdActivateTrial.PerformClick()
                                           End Sub)
            ' The registration is answered by choosing the trial and activating it, on an install
            ' that is already 31 days old.
            Call New License().Register(oEnv.AppPath, oEnv.RegPath, modMain.APP_NAME, modMain.APP_CODE, True)
        End Using
        Assert.Equal(clsVelbeVel.licTEMP, Licence().LicenseType)
        ' Activated 31 days after the recorded install, the trial has no days left.
        Assert.True(Licence().DaysLeft <= 0)

        Dim sWarning As String = ""
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fLicWarning)(Sub(f)
                                               sWarning = f.lbMessage.Text
                                               f.cmdCancel.PerformClick()
                                           End Sub)
            ' Cancel on the expiry warning makes the check return False, so the program must not
            ' go on.
            Assert.False(modMain.CheckLicense(oEnv.AppPath, oEnv.RegPath))
            Assert.Equal(0, oDriver.Pending)
        End Using
        Assert.Contains("expired", sWarning)

        ' CONTINUE opens the registration, without the trial; the licence is still expired after it.
        Dim bTrialAllowed As Boolean = True
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fLicWarning)(Sub(f) f.cmdContinue.PerformClick()) _
                   .Answer(Of fPSRegister)(Sub(f)
                                               bTrialAllowed = f.bAllowTrial
                                               f.Close()
                                           End Sub)
            Assert.False(modMain.CheckLicense(oEnv.AppPath, oEnv.RegPath))
            Assert.Equal({"fLicWarning", "fPSRegister"}, oDriver.Seen)
        End Using
        Assert.False(bTrialAllowed)
    End Sub

    <Fact>
    Public Sub FirstUseRecordsSerialNumberAndWorkstationId()
        Assert.True(Licence().NewInstall)
        Using oDriver As New DialogDriver
            oDriver.Answer(Of fRegister)(Sub(f) f.Close())
            ' A fresh key is a new install; Register must still return True after the dialog is
            ' closed.
            Assert.True(New License().Register(oEnv.AppPath, oEnv.RegPath, "hashDigest", "FHG"))
        End Using
        Dim sSerial As String = RegValueRead(RegHive.LocalMachine, oEnv.RegPath, "Serial Number", Environment.Is64BitOperatingSystem)
        ' The serial is 12 digits, and the workstation ID is 32 lowercase hex characters.
        Assert.Matches("^\d{12}$", sSerial)
        Assert.Matches("^[0-9a-f]{32}$", RegValueRead(RegHive.LocalMachine, oEnv.RegPath, "WStation ID", Environment.Is64BitOperatingSystem))
    End Sub

    <Fact>
    Public Sub FreshInstallReadsDemoAndKeyMakingNeedsTheAccessCode()
        Dim oNew As clsVelbeVel = Licence()
        oNew.SaveNewInstall()
        Dim oLicence As clsVelbeVel = Licence()
        Assert.Equal(clsVelbeVel.licDEMO, oLicence.LicenseType)
        Assert.Equal("DEMO", oLicence.LicenseLevelLabel)
        Assert.Equal(0, oLicence.DaysLeft)
        ' A DEMO licence has no days left and keeps the default Date as its expiry.
        Assert.Equal(New Date, oLicence.ExpirationDate)
        Assert.False(oLicence.ValidateKEY())
        Assert.False(oLicence.ValidateNewKEY("ABCDEF-PSM30DW-ABCD-ABCDEFGH", "PSM"))
        Assert.False(oLicence.ValidateNewKEY("short", "PSM"))
        Assert.Equal("picShow With Tunes", oLicence.AppName("PSM"))

        ' A wrong access code makes CreateNewKey return an empty key and InstallDateFromSerial
        ' throw.
        Assert.Equal("", oLicence.CreateNewKey(clsVelbeVel.licPRO, "not the code"))
        Dim ex As ApplicationException = Assert.Throws(Of ApplicationException)(Function() clsVelbeVel.InstallDateFromSerial(oLicence.LicenseInfo.SerialNO, "not the code"))
        Assert.Contains("Invalid Access Code", ex.Message)
        ' With the wrong access code, the fields are not taken from the string, so both read as
        ' empty.
        Dim oFromString As New clsVelbeVel("", "", "serial number=000123456789" & vbLf & "application code=PSM", "not the code")
        Assert.Equal("", oFromString.LicenseInfo.SerialNO)
        Assert.Equal("", oFromString.LicenseInfo.ApplicationCode)
    End Sub

End Class
