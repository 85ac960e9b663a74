Imports velbeVel
Imports CommonLibrary.modCommon

' Both registration dialogs: fRegister (app code "FHG") and fPSRegister ("PSM"),
' opened by License.Register as the programs open them. Both name their controls alike.
Public Class RegistrationTests
    Implements IDisposable

    ''' <summary>
    ''' Gives each test its app folder and registry path, and is disposed after every test.
    ''' </summary>
    Private ReadOnly oEnv As New TestEnvironment

    Public Sub Dispose() Implements IDisposable.Dispose
        oEnv.Dispose()
    End Sub

    ''' <summary>
    ''' Searches all nested controls by name. Single fails the test on a missing or repeated name.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal oForm As Form, ByVal sName As String) As T
        Return CType(oForm.Controls.Find(sName, True).Single, T)
    End Function

    Private Shared Function ExMessage(ByVal oForm As Form) As String
        ' Exactly one StatusStrip must sit directly on the form. Its sbarExMsg item holds the
        ' dialog's error text.
        Return oForm.Controls.OfType(Of StatusStrip).Single.Items("sbarExMsg").Text
    End Function

    Private Shared Function IsRegistration(ByVal oForm As Form) As Boolean
        ' Matches either dialog, so each theory runs unchanged for both app codes.
        Return TypeOf oForm Is fRegister OrElse TypeOf oForm Is fPSRegister
    End Function

    Private Function Registry(ByVal sName As String) As String
        ' Reads a value under HKLM at the test's RegPath, passing whether the OS is 64-bit.
        Return RegValueRead(RegHive.LocalMachine, oEnv.RegPath, sName, Environment.Is64BitOperatingSystem)
    End Function

    ''' <summary>Opens the registration as a program does and runs oAct on it, then the answers queued on the driver.</summary>
    Private Sub Register(ByVal sAppCode As String, ByVal bAllowTrial As Boolean, ByVal oAct As Action(Of Form), Optional ByVal fMore As Action(Of DialogDriver) = Nothing)
        Using oDriver As New DialogDriver
            ' Runs oAct and then closes the dialog if still open, so License.Register can return.
            oDriver.Answer(AddressOf IsRegistration, Sub(f)
                                                         oAct(f)
                                                         If f.Visible Then f.Close()
                                                     End Sub)
            ' Extra answers are queued before Register opens anything.
            If fMore IsNot Nothing Then fMore(oDriver)
            Assert.True(New License().Register(oEnv.AppPath, oEnv.RegPath, "Test App", sAppCode, bAllowTrial))
            ' Every queued answer must have been used, so a box that never appeared fails the
            ' test.
            Assert.Equal(0, oDriver.Pending)
        End Using
    End Sub

    <Theory>
    <InlineData("FHG")>
    <InlineData("PSM")>
    Public Sub RequestFilledCheckedSavedAndShownForThePhone(ByVal sAppCode As String)
        ' Seeds the local user file with key=value lines for the request form to pick up.
        File.WriteAllText(Path.Combine(oEnv.AppPath, "LUInfo.bin"), "company name=ACME" & vbCrLf & "first name=Jane" & vbCrLf & "last name=Doe" & vbCrLf & "email=jane@acme.example" & vbCrLf)
        Dim sParentFile As String = Path.Combine(oEnv.AppPath, "..", "pelroriaUInfo.bin")
        ' The parent-folder file holds only an older email, to show which values reach it.
        File.WriteAllText(sParentFile, "email=old@acme.example" & vbCrLf)
        Dim sFilled As String = "", sMissing As String = "", sMissingByMail As String = "", sRequest As String = ""

        Register(sAppCode, False,
                 Sub(f)
                     Ctl(Of RadioButton)(f, "optPro").Checked = True
                     ' Opening the PRO request fills company, names and email from LUInfo.bin, and
                     ' leaves the order number empty.
                     Ctl(Of Button)(f, "cmdCPRO").PerformClick()
                     sFilled = String.Join("|", {"txRQCompany", "txRQFirstName", "txRQLastName", "txRQEMail", "txRQOrder"}.Select(Function(n) Ctl(Of TextBox)(f, n).Text))
                     ' With the first name blank, the email and phone buttons both refuse with the
                     ' same message.
                     Ctl(Of TextBox)(f, "txRQFirstName").Text = ""
                     Ctl(Of Button)(f, "cmdTEMail").PerformClick()
                     sMissingByMail = ExMessage(f)
                     Ctl(Of Button)(f, "cmdTPhone").PerformClick()
                     sMissing = ExMessage(f)
                     Ctl(Of TextBox)(f, "txRQFirstName").Text = "Jane"
                     Ctl(Of TextBox)(f, "txRQOrder").Text = "ORD-7"
                     Ctl(Of TextBox)(f, "txRQZip").Text = "12345"
                     Ctl(Of Button)(f, "cmdTPhone").PerformClick()
                 End Sub,
                 Sub(d) d.AnswerMessageBox("Yes").AnswerMessageBox("OK").AnswerMessageBox("Yes").AnswerMessageBox("OK").Answer(Of fTxtMsg)(
                     Sub(t)
                         sRequest = t.txtMessage.Text
                         t.mnuCopyTXT.PerformClick()
                         t.cmdClose.PerformClick()
                     End Sub))

        Assert.Equal("ACME|Jane|Doe|jane@acme.example|", sFilled)
        Assert.Equal("Please enter required fields:" & vbCrLf & "FIRST NAME", sMissing)
        Assert.Equal(sMissing, sMissingByMail)
        Assert.Contains("License Type: PRO", sRequest)
        Assert.Contains("Order Number: ORD-7", sRequest)
        Assert.Contains("Serial Number: " & Registry("Serial Number"), sRequest)
        Assert.Contains("Zip: 12345", sRequest)
        Assert.Contains("License Type: PRO" & vbCrLf, Clipboard.GetText)
        Dim dLocal As Dictionary(Of String, String) = ReadSettingBINFile(Path.Combine(oEnv.AppPath, "LUInfo.bin"), "="c)
        ' The local file gains the typed order number and zip.
        Assert.Equal({"jane@acme.example", "ORD-7", "12345"}, {dLocal("email"), dLocal("order number"), dLocal("zip")})
        Dim dParent As Dictionary(Of String, String) = ReadSettingBINFile(sParentFile, "="c)
        ' The parent keeps its older email but gains the company name.
        Assert.Equal({"old@acme.example", "ACME"}, {dParent("email"), dParent("company name")})
    End Sub

    <Theory>
    <InlineData("FHG")>
    <InlineData("PSM")>
    Public Sub TrialActivationThenTheKeyPastedAndApplied(ByVal sAppCode As String)
        ' Starts True, so the assert fails if the handler never ran.
        Dim bOffered As Boolean = True
        ' With bAllowTrial False, the trial page hides the activation button.
        Register(sAppCode, False, Sub(f)
                                      Ctl(Of Button)(f, "cmdCTrial").PerformClick()
                                      bOffered = Ctl(Of Button)(f, "cmdActivateTrial").Visible
                                  End Sub)
        Assert.False(bOffered)

        Register(sAppCode, True, Sub(f)
                                     Ctl(Of Button)(f, "cmdCTrial").PerformClick()
                                     Assert.True(Ctl(Of Button)(f, "cmdActivateTrial").Visible)
                                     Ctl(Of Button)(f, "cmdActivateTrial").PerformClick()
                                 End Sub)
        Dim sKey As String = Registry("License Key")
        ' Hex groups surround the app code, which is followed by 30DW.
        Assert.Matches("^[0-9A-F]{6}-" & sAppCode & "30DW-[0-9A-F]{4}-[0-9A-F]{8}$", sKey)
        Dim oLicence As New clsVelbeVel(oEnv.RegPath, oEnv.AppPath, "", "")
        ' clsVelbeVel reads the new key as temporary with 30 days left.
        Assert.Equal(clsVelbeVel.licTEMP, oLicence.LicenseType)
        Assert.Equal(30, oLicence.DaysLeft)
        Dim sMarkers As String = Path.Combine(oEnv.AppPath, "..", "Windows", "System32", "OEM")
        ' Exactly one marker file, whose text starts with the app code, sits under the test's
        ' Windows/System32/OEM folder, and the common OEM folder exists.
        Assert.StartsWith(sAppCode, File.ReadAllText(Directory.GetFiles(sMarkers).Single))
        Assert.True(Directory.Exists(TestEnvironment.CommonOEM.Replace("\", "/")))

        Dim sShown As String = ""
        Register(sAppCode, True, Sub(f)
                                     sShown = String.Join("|", {"lblSerialNo", "lblWorkstation", "lblLicenseKey", "lblLicenseLevel", "lblExpire02"}.Select(Function(n) Ctl(Of Label)(f, n).Text))
                                     Ctl(Of Button)(f, "cmdCTrial").PerformClick()
                                     bOffered = Ctl(Of Button)(f, "cmdActivateTrial").Visible
                                 End Sub)
        ' The next opening shows the stored serial, workstation, key, TRIAL and 30, and offers no
        ' trial.
        Assert.Equal(String.Join("|", {Registry("Serial Number"), Registry("WStation ID"), sKey, "TRIAL", "30"}), sShown)
        Assert.False(bOffered)

        ' The key again, from the clipboard, after the stored one is gone: a wrong one is refused.
        RegValueWrite(RegHive.LocalMachine, oEnv.RegPath, "License Key", "", Environment.Is64BitOperatingSystem)
        Dim asParts() As String = sKey.Split("-"c)
        Dim sFocus As String = ""
        Register(sAppCode, True, Sub(f)
                                     Ctl(Of Button)(f, "cmdCHaveKey").PerformClick()
                                     ' The first three boxes take the real groups, and the fourth
                                     ' gets eight zeros that must not match.
                                     Ctl(Of TextBox)(f, "txtRKey01").Text = asParts(0)
                                     Ctl(Of TextBox)(f, "txtRKey02").Text = asParts(1)
                                     Ctl(Of TextBox)(f, "txtRKey03").Text = asParts(2)
                                     ' Typed by hand: where the focus is after each character.
                                     For Each cKey As Char In "00000000"
                                         Ctl(Of TextBox)(f, "txtRKey04").Text &= cKey
                                         sFocus &= If(Ctl(Of Button)(f, "cmdRApply").Focused, "A", If(Ctl(Of TextBox)(f, "txtRKey04").Focused, "4", "?"))
                                     Next
                                     Ctl(Of Button)(f, "cmdRApply").PerformClick()
                                 End Sub)
        ' The wrong key is refused and nothing is stored.
        Assert.Equal("", Registry("License Key"))
        ' On FHG, focus stays in the fourth box for seven characters and moves to Apply on the
        ' eighth.
        If sAppCode = "FHG" Then Assert.Equal("4444444A", sFocus)

        ' The key is wrapped in other text and a line break.
        Clipboard.SetText("Your key: " & sKey & vbCrLf)
        Dim sDays As String = "", sNotHex As String = "", sLevel As String = ""
        Register(sAppCode, True, Sub(f)
                                     Ctl(Of Button)(f, "cmdCHaveKey").PerformClick()
                                     ' The serial box comes filled from the registry.
                                     Assert.Equal(Registry("Serial Number"), Ctl(Of TextBox)(f, "txtRSerialNo").Text)
                                     Assert.True(Ctl(Of Button)(f, "cmdRPaste").Visible)
                                     Ctl(Of Button)(f, "cmdRPaste").PerformClick()
                                     If TypeOf f Is fRegister Then sLevel = CType(f, fRegister).sbarStatus.Text
                                     Ctl(Of TextBox)(f, "txtRTLSerial").Text = "00278D00"
                                     ' Hex text sets the days box, here to 30, and non-hex text
                                     ' empties it.
                                     sDays = Ctl(Of TextBox)(f, "txtRDaysLeft").Text
                                     Ctl(Of TextBox)(f, "txtRTLSerial").Text = "30 days!"
                                     sNotHex = Ctl(Of TextBox)(f, "txtRDaysLeft").Text
                                     Ctl(Of TextBox)(f, "txtRTLSerial").Text = ""
                                     Ctl(Of Button)(f, "cmdRApply").PerformClick()
                                 End Sub)
        ' The pasted key is now the stored one.
        Assert.Equal(sKey, Registry("License Key"))
        Assert.Equal("30", sDays)
        Assert.Equal("", sNotHex)
        ' Only fRegister has sbarStatus, which reports the new level after Paste.
        If sAppCode = "FHG" Then Assert.Equal("The new license level is: TRIAL (30 DAYS)", sLevel)
    End Sub

End Class
