' Runs a license registration dialog that shows the current license from a clsVelbeVel instance
' and lets the user switch to a request panel for a trial or PRO license. Initialize must run
' first, since the fill routines and fnCreateEMail all read oCurLicense. From the request panel,
' fnCreateEMail validates the fields, merges them into two local settings files, and opens a
' prefilled mailto message through OpenEmail. cmdCTrial_Click shows the trial button only when
' trials are allowed and neither OEM log file holds a marker line starting with sUIAppCode;
' SetS32OEM and SetAppDataOEM write such lines. Each panel switch is wrapped in FadeOut and
' FadeIn.
Imports System.IO
Imports CommonLibrary.modCommon
Partial Public Class fPSRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Application folder; fnCreateEMail writes LUInfo.bin here and pelroriaUInfo.bin in its parent
    ''' folder.
    ''' </summary>
    Friend sAppPath As String
    Friend sAppName As String
    ''' <summary>
    ''' Prefix of every marker line in the OEM log files; the readers compare it against upper-cased
    ''' lines, so a match needs this value in upper case.
    ''' </summary>
    Friend sUIAppCode As String
    ''' <summary>
    ''' Read by cmdCTrial_Click; when False the trial button stays hidden and the OEM logs are not
    ''' read, because AndAlso stops at the first False.
    ''' </summary>
    Friend bAllowTrial As Boolean
    ''' <summary>
    ''' License shown and used for the request; set by Initialize and replaced by a freshly built
    ''' instance in fnCreateEMail.
    ''' </summary>
    Private oCurLicense As clsVelbeVel

    Friend WithEvents lblTL02 As System.Windows.Forms.Label
    Friend WithEvents lblLicenseLevel As System.Windows.Forms.Label
    Friend WithEvents lblLicenseKey As System.Windows.Forms.Label
    Friend WithEvents lblWorkstation As System.Windows.Forms.Label
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents lblUserEMail As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblTL01 As System.Windows.Forms.Label
    Friend WithEvents lblExpire01 As System.Windows.Forms.Label
    Friend WithEvents sbarExMsg As System.Windows.Forms.ToolStripStatusLabel

#Region "** Initialization/Setup **"

    ''' <summary>
    ''' Keeps the caller's license and fills the current-info panel; FillRequestInfo and
    ''' fnCreateEMail also read oCurLicense, so this must run before either request button is used.
    ''' </summary>
    Friend Sub Initialize(ByRef oLicense As clsVelbeVel)
        Try
            oCurLicense = oLicense
            Call FillCurrentInfo()
        Catch ex As Exception
            ' Abort tells the caller that setup failed; FillCurrentInfo catches its own errors, so
            ' those appear in the status bar instead.
            DialogResult = DialogResult.Abort
        End Try

    End Sub

#End Region

#Region "** Current Info **"

    ''' <summary>
    ''' Builds a mailto URI and hands it to the shell. Subject and Body must already be
    ''' percent-encoded, as fnCreateEMail does; the query starts with '?' and the body uses '&amp;'
    ''' only after a subject, e.g. subject S and body B give mailto:addr?subject=S&amp;body=B.
    ''' </summary>
    Function OpenEmail(ByVal EmailAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean
        Try
            Dim mybool As Boolean = True
            Dim URLString As String = EmailAddress

            ' An address shorter than seven characters makes Substring throw, and the outer Catch
            ' then returns False.
            If URLString.Substring(0, 7).ToLower <> "mailto:" Then
                URLString = "mailto:" + URLString
            End If
            If Subject <> "" Then
                URLString = URLString + "?subject=" + Subject
            End If
            If Body <> "" Then
                URLString = URLString + CStr(IIf(Subject = "", "?", "&"))
                URLString = URLString & "body=" & Body
            End If

            ' A failure to start the mail client is returned as False rather than raised; the hint
            ' box appears only after Process.Start returns.
            Try
                Process.Start(URLString)
                MsgBox("If your default email application will not start, please use the 'REGISTER BY PHONE' option.")
            Catch
                mybool = False
            End Try

            Return mybool
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Hides every optional label first, so only the license type chosen below decides which expiry
    ''' and time-limit labels show.
    ''' </summary>
    Private Sub FillCurrentInfo()
        Try
            sbarExMsg.Text = ""

            lblTL01.Visible = False
            lblTL02.Visible = False
            lblVMWare01.Visible = False
            lblVMWare02.Visible = False
            lblExpire01.Visible = False
            lblExpire02.Visible = False
            ' Company, workstation, serial and key are tested untrimmed, so a value of spaces
            ' shows as is, while user name and e-mail fall back to N/A when blank after Trim. IIf
            ' evaluates both branches and returns Object, hence ToString.
            lblCompany.Text = IIf(oCurLicense.LicenseInfo.CompanyName.Length > 0,
                oCurLicense.LicenseInfo.CompanyName, "N/A").ToString
            lblUserName.Text = IIf(oCurLicense.LicenseInfo.User.Trim.Length > 0,
                oCurLicense.LicenseInfo.User, "N/A").ToString
            lblUserEMail.Text = IIf(oCurLicense.LicenseInfo.EMail.Trim.Length > 0,
                oCurLicense.LicenseInfo.EMail, "N/A").ToString
            lblWorkstation.Text = IIf(oCurLicense.LicenseInfo.WStationID.Length > 0,
                oCurLicense.LicenseInfo.WStationID, "N/A").ToString
            lblSerialNo.Text = IIf(oCurLicense.LicenseInfo.SerialNO.Length > 0,
                oCurLicense.LicenseInfo.SerialNO, "N/A").ToString
            lblLicenseKey.Text = IIf(oCurLicense.LicenseInfo.LKey.Length > 0,
                oCurLicense.LicenseInfo.LKey, "N/A").ToString
            lblAppName.Text = oCurLicense.AppName

            ' Trial and TimeLimited show the days left, and TimeLimited also shows its own serial;
            ' any other type leaves the level label unchanged.
            Select Case oCurLicense.LicenseType

                Case clsVelbeVel.ELicenseType.Demo 'DEMO
                    lblLicenseLevel.Text = "DEMO"
                Case clsVelbeVel.ELicenseType.Trial 'TRIAL
                    lblLicenseLevel.Text = "TRIAL"
                    lblExpire01.Visible = True
                    lblExpire02.Text = oCurLicense.DaysLeft.ToString
                    lblExpire02.Visible = True
                Case clsVelbeVel.ELicenseType.TimeLimited 'Time limited
                    lblLicenseLevel.Text = "Time Limited"
                    lblTL01.Visible = True
                    lblTL02.Visible = True
                    lblTL02.Text = oCurLicense.LicenseInfo.TLSerialNO
                    lblExpire01.Visible = True
                    lblExpire02.Text = oCurLicense.DaysLeft.ToString
                    lblExpire02.Visible = True
                Case clsVelbeVel.ELicenseType.PRO 'PRO
                    lblLicenseLevel.Text = "PRO"
                Case clsVelbeVel.ELicenseType.ProPlus 'PRO+ Level
                    lblLicenseLevel.Text = "PRO+"

                Case Else

            End Select


        Catch ex As Exception
            ' A failure here stops filling, so labels after the failing one keep their earlier
            ' text.
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Both close buttons return Cancel; setting DialogResult closes a modal form.
    ''' </summary>
    Private Sub fnClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTClose.Click, cmdClose01.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

#Region "** Register Options **"


#Region "** FillRequestInfo **"
    ''' <summary>
    ''' Returns True or throws. The thrown message lists the missing required fields one per line in
    ''' upper case, e.g. COMPANY NAME and EMAIL when both are blank.
    ''' </summary>
    Private Function ValidateFieldInput() As Boolean
        Try
            Dim FieldsList As New List(Of String)
            With Me

                ' A blank company is filled from first and last name before the required check, so
                ' someone registering alone passes with just names and e-mail.
                If (txRQCompany.Text.Length = 0) And
                    ((.txRQFirstName.Text.Length > 0) And
                    (.txRQLastName.Text.Length > 0)) Then
                    .txRQCompany.Text = .txRQFirstName.Text.Trim & " " & .txRQLastName.Text.Trim
                End If

                Dim MsgStr As System.Text.StringBuilder

                If txRQOrder.Text.Trim.Length = 0 Then
                    MsgStr = New System.Text.StringBuilder("Order# Missing" & vbCrLf & vbCrLf)
                    MsgStr.Append("You left the Order# field empty." & vbCrLf & "This could delay a processing of your registration." & vbCrLf)
                    MsgStr.Append("If you already paid for your license please click 'CANCEL' " & vbCrLf & "and provide the Order#." & vbCrLf)
                    MsgStr.Append("Otherwise continue with your registration and you will be " & vbCrLf & "contacted by our sales department." & vbCrLf & vbCrLf)
                    MsgStr.Append("Do you want to continue with your registration?")
                    ' OkCancel (1) Or AbortRetryIgnore (2) is 3, the Yes/No/Cancel style, and only
                    ' Yes continues; No and Cancel both throw the 212 exception.
                    If (MsgBox(MsgStr.ToString, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Information, _
                    "  *****  ORDER NUMBER MISSING  *****  ") <> MsgBoxResult.Yes) Then
                        Throw New ApplicationException("Operation Canceled By User (212)")
                    End If

                End If

                If .txRQCompany.Text.Length = 0 Then
                    FieldsList.Add("Company Name")
                End If
                If .txRQFirstName.Text.Length = 0 Then
                    FieldsList.Add("First Name")
                End If
                If .txRQLastName.Text.Length = 0 Then
                    FieldsList.Add("Last Name")
                End If
                If .txRQEMail.Text.Length = 0 Then
                    FieldsList.Add("EMail")
                End If
                Dim wMsg As New System.Text.StringBuilder("")
                If FieldsList.Count > 0 Then

                    wMsg.Append("Please enter required fields:")
                    For Each sFld As String In FieldsList
                        wMsg.Append(vbCrLf)
                        wMsg.Append(sFld.ToUpper)
                    Next
                    Dim myException As New ApplicationException(wMsg.ToString)

                    Throw myException

                End If

            End With


            Return True

        Catch ex As Exception
            ' Passes the message up to fnCreateEMail, whose handler shows it.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns to the current-info panel by parking the request panel far off screen; any error
    ''' here is ignored.
    ''' </summary>
    Private Sub cmdTPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTPrevious.Click
        Try

            Call FadeOut()

            With Me
                .grpRequestInfo.Left = -20000
                .grpCurrentInfo.Left = 12
                .grpCurrentInfo.Top = 10
            End With

            Call FadeIn()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the request panel for a trial: refills the fields from the license and tags the panel
    ''' TRIAL, which the e-mail body reports as License Type.
    ''' </summary>
    Private Sub cmdCTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTrial.Click
        Try
            Call FadeOut()
            Call FillRequestInfo()

            With Me
                .grpCurrentInfo.Left = -20000
                .grpRequestInfo.Left = 12
                .grpRequestInfo.Top = 10
                .grpRequestInfo.Tag = "TRIAL"
                .cmdActivateTrial.Visible = (bAllowTrial AndAlso GetS32OEM = False AndAlso GetAppDataOEM = False)
            End With
            Call FadeIn()
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Looks for this application's marker line in the OEM log under System32, whose file name is a
    ''' hash of a fixed string plus .log, the same name SetS32OEM writes. A missing folder or file
    ''' means no marker, but any read error counts as a marker, which hides the trial button.
    ''' </summary>
    Private Function GetS32OEM() As Boolean
        Try
            Dim sS32OEMFPName As String = Environment.GetEnvironmentVariable("SystemRoot") & "\System32\OEM"
            If IO.Directory.Exists(sS32OEMFPName) = False Then
                Return False
            End If

            Dim sS32OEMFName As String = CommonLibrary.modCommon.HashString("QualaLor Inc") & ".log"
            Dim sS32OEMFLog As String = sS32OEMFPName & "\" & sS32OEMFName
            If IO.File.Exists(sS32OEMFLog) = False Then
                Return False
            End If
            Dim oPELRORIADataDic As SortedDictionary(Of Integer, String) = ReadFileLines(sS32OEMFLog, False, 0)

            For Each ln As String In oPELRORIADataDic.Values
                ' Marker lines written by SetS32OEM begin with sUIAppCode, so a prefix match is
                ' enough.
                If ln.ToUpper.StartsWith(sUIAppCode) Then Return True
            Next

            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Same check as GetS32OEM against the OEM folder under the common application data folder,
    ''' with the same rule that an error counts as a marker.
    ''' </summary>
    Private Function GetAppDataOEM() As Boolean
        Try
            Dim sAppDataFPName As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\OEM"
            If IO.Directory.Exists(sAppDataFPName) = False Then
                Return False
            End If

            Dim sAppDataFName As String = CommonLibrary.modCommon.HashString("QualaLor Inc") & ".log"
            Dim sAppDataFLog As String = sAppDataFPName & "\" & sAppDataFName
            If IO.File.Exists(sAppDataFLog) = False Then
                Return False
            End If
            Dim oPELRORIADataDic As SortedDictionary(Of Integer, String) = ReadFileLines(sAppDataFLog, False, 0)

            For Each ln As String In oPELRORIADataDic.Values
                If ln.ToUpper.StartsWith(sUIAppCode) Then Return True
            Next

            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Adds a marker line for a serial to the System32 OEM log, creating the folder if needed. The
    ''' line is sUIAppCode followed by each serial character and a '0', e.g. serial AB gives the
    ''' code then A0B0. Equal lines, ignoring case, are dropped before it is appended, so repeated
    ''' calls keep one copy. Errors are swallowed.
    ''' </summary>
    Private Sub SetS32OEM(ByVal sSerial As String)
        Try
            Dim sS32OEMFPName As String = Environment.GetEnvironmentVariable("SystemRoot") & "\System32\OEM"
            If IO.Directory.Exists(sS32OEMFPName) = False Then
                IO.Directory.CreateDirectory(sS32OEMFPName)
            End If

            Dim sS32OEMFName As String = CommonLibrary.modCommon.HashString("QualaLor Inc") & ".log"
            Dim sS32OEMFLog As String = sS32OEMFPName & "\" & sS32OEMFName
            Dim wSerial As New System.Text.StringBuilder(sUIAppCode) : For idx As Integer = 0 To sSerial.Length - 1 : wSerial.Append(sSerial.Chars(idx) & "0") : Next
            Dim oPELRORIADataDic As New SortedDictionary(Of Integer, String)
            If IO.File.Exists(sS32OEMFLog) Then
                oPELRORIADataDic = ReadFileLines(sS32OEMFLog, False, 0)
            End If
            Dim wOEM As New System.Text.StringBuilder("")
            For Each ln As String In oPELRORIADataDic.Values
                If ln.ToUpper <> wSerial.ToString.ToUpper Then
                    wOEM.Append(ln & vbCrLf)
                End If
            Next
            ' The new line goes last with no trailing line break; each earlier line keeps its own.
            wOEM.Append(wSerial)

            WriteTextFile(sS32OEMFLog, wOEM.ToString, True, 1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as SetS32OEM but for the OEM log under the common application data folder, the file
    ''' GetAppDataOEM reads.
    ''' </summary>
    Private Sub SetAppDataOEM(ByVal sSerial As String)
        Try
            Dim sAppDataFPName As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\OEM"
            If IO.Directory.Exists(sAppDataFPName) = False Then
                IO.Directory.CreateDirectory(sAppDataFPName)
            End If

            Dim sAppDataFName As String = CommonLibrary.modCommon.HashString("QualaLor Inc") & ".log"
            Dim sAppDataFLog As String = sAppDataFPName & "\" & sAppDataFName
            Dim wSerial As New System.Text.StringBuilder(sUIAppCode) : For idx As Integer = 0 To sSerial.Length - 1 : wSerial.Append(sSerial.Chars(idx) & "0") : Next
            Dim oPELRORIADataDic As New SortedDictionary(Of Integer, String)
            If IO.File.Exists(sAppDataFLog) Then
                oPELRORIADataDic = ReadFileLines(sAppDataFLog, False, 0)
            End If
            Dim wOEM As New System.Text.StringBuilder("")
            For Each ln As String In oPELRORIADataDic.Values
                If ln.ToUpper <> wSerial.ToString.ToUpper Then
                    wOEM.Append(ln & vbCrLf)
                End If
            Next
            wOEM.Append(wSerial)

            WriteTextFile(sAppDataFLog, wOEM.ToString, True, 1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prefills the request panel from the stored license; the order number is cleared and the
    ''' comments box is left as it was.
    ''' </summary>
    Private Sub FillRequestInfo()
        Try
            sbarExMsg.Text = ""

            txRQCompany.Clear()
            txRQCompany.Text = oCurLicense.LicenseInfo.CompanyName
            txRQFirstName.Clear()
            txRQFirstName.Text = oCurLicense.LicenseInfo.FirstName
            txRQOrder.Clear()
            txRQLastName.Clear()
            txRQLastName.Text = oCurLicense.LicenseInfo.LastName
            txRQEMail.Clear()
            txRQEMail.Text = oCurLicense.LicenseInfo.EMail
            txRQAddress.Clear()
            txRQAddress.Text = oCurLicense.LicenseInfo.Address01
            txRQCity.Clear()
            txRQCity.Text = oCurLicense.LicenseInfo.City
            txRQState.Clear()
            txRQState.Text = oCurLicense.LicenseInfo.State
            txRQZip.Clear()
            txRQZip.Text = oCurLicense.LicenseInfo.Zip
            txRQPhone.Clear()
            txRQPhone.Text = oCurLicense.LicenseInfo.Phone
            txRQWeb.Clear()
            txRQWeb.Text = oCurLicense.LicenseInfo.WebPage

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Validates the form, saves the entered data locally, then opens a prefilled request e-mail.
    ''' Errors are shown.
    ''' </summary>
    Private Sub fnCreateEMail(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTEMail.Click
        Dim submitButton As Button
        Try
            submitButton = CType(sender, Button)

            ' ValidateFieldInput throws on missing fields or a declined order-number prompt, so
            ' that message reaches the outer handler first.
            If Me.ValidateFieldInput = False Then
                Throw New ApplicationException("Data entry validation failed (471)")
            End If

            ' Saving is best effort: any file error is swallowed and the e-mail is still built.
            Try
                Dim sFNameLU As String = sAppPath & "\LUInfo.bin"

                Dim sFNameUIS32 As String = Directory.GetParent(sAppPath).FullName & "\" & "pelroriaUInfo.bin"
                Dim newLUInfoDic As New Dictionary(Of String, String)

                ' Only non-blank, trimmed entries are saved, each under a fixed lower-case key.
                If txRQCompany.Text.Trim.Length > 0 Then newLUInfoDic.Add("company name", txRQCompany.Text.Trim)
                If txRQFirstName.Text.Trim.Length > 0 Then newLUInfoDic.Add("first name", txRQFirstName.Text.Trim)
                If txRQLastName.Text.Trim.Length > 0 Then newLUInfoDic.Add("last name", txRQLastName.Text.Trim)
                If txRQEMail.Text.Trim.Length > 0 Then newLUInfoDic.Add("email", txRQEMail.Text.Trim)
                If txRQAddress.Text.Trim.Length > 0 Then newLUInfoDic.Add("address01", txRQAddress.Text.Trim)
                If txRQCity.Text.Trim.Length > 0 Then newLUInfoDic.Add("city", txRQCity.Text.Trim)
                If txRQState.Text.Trim.Length > 0 Then newLUInfoDic.Add("state", txRQState.Text.Trim)
                If txRQZip.Text.Trim.Length > 0 Then newLUInfoDic.Add("zip", txRQZip.Text.Trim)
                If txRQPhone.Text.Trim.Length > 0 Then newLUInfoDic.Add("phone", txRQPhone.Text.Trim)
                If txRQWeb.Text.Trim.Length > 0 Then newLUInfoDic.Add("web page", txRQWeb.Text.Trim)
                If txRQOrder.Text.Trim.Length > 0 Then newLUInfoDic.Add("order number", txRQOrder.Text.Trim)

                ' Merge rule: a key missing from the file is added and an empty stored value is
                ' filled, but a non-empty stored value is kept, so saving again does not replace
                ' earlier data.
                If sFNameLU.Length > 0 Then
                    If File.Exists(sFNameLU) Then
                        Dim oldLUInfoDic As Dictionary(Of String, String) = ReadSettingBINFile(sFNameLU, "="c)
                        For Each kvp In newLUInfoDic
                            If Not oldLUInfoDic.ContainsKey(kvp.Key) Then
                                oldLUInfoDic.Add(kvp.Key, kvp.Value)
                            ElseIf oldLUInfoDic(kvp.Key).Length = 0 Then
                                oldLUInfoDic(kvp.Key) = kvp.Value
                            End If
                        Next

                        WriteSettingBINFile(sFNameLU, oldLUInfoDic, "="c)
                    Else
                        WriteSettingBINFile(sFNameLU, newLUInfoDic, "="c)
                    End If

                End If

                ' The same entries are merged into the shared file in the parent folder, again
                ' keeping its non-empty values.
                If sFNameUIS32.Length > 0 Then

                    If File.Exists(sFNameUIS32) Then
                        Dim oldCIUInfoDic As Dictionary(Of String, String) = ReadSettingBINFile(sFNameUIS32, "="c)
                        For Each kvp In newLUInfoDic
                            If Not oldCIUInfoDic.ContainsKey(kvp.Key) Then
                                oldCIUInfoDic.Add(kvp.Key, kvp.Value)
                            ElseIf oldCIUInfoDic(kvp.Key).Length = 0 Then
                                oldCIUInfoDic(kvp.Key) = kvp.Value
                            End If
                        Next

                        WriteSettingBINFile(sFNameUIS32, oldCIUInfoDic, "="c)
                    Else
                        WriteSettingBINFile(sFNameUIS32, newLUInfoDic, "="c)
                    End If

                End If

            Catch ex As Exception
            End Try

            ' A new license object is built from the same registry and application paths; the body
            ' below takes serial, company, user and address from it, while phone, web, order and
            ' comments come from the text boxes.
            oCurLicense = New clsVelbeVel(oCurLicense.RegPath, oCurLicense.AppPath, "", "")
            Dim sEMailAddress As String = "Register@licensing.example"
            ' Now.ToString adds the current date and time in the current culture's format, so each
            ' request gets its own subject.
            Dim sSubject As String = sAppName & " - License request " & Now.ToString


            Dim sBody As New System.Text.StringBuilder("Software registration request (")
            ' Each character of the machine name becomes one byte through Asc; an empty name gives
            ' an empty array. The encoded bytes follow the license's workstation ID inside the
            ' parentheses.
            Dim sWSID As String = My.Computer.Name
            Dim Arr(sWSID.Length - 1) As Byte
            For i As Integer = 0 To sWSID.Length - 1
                Arr(i) = CType(Asc(sWSID.Chars(i)), Byte)
            Next
            Dim sEnc64 As String = fnBytesToString(Arr)
            sBody.Append(oCurLicense.LicenseInfo.WStationID & sEnc64)
            sBody.Append(")")


            ' %0A marks each line break while the body is built; the encoding step below turns
            ' them into real line feeds.
            sBody.Append("%0A") : sBody.Append("%0A")
            sBody.Append("License Type: ")
            ' Tag holds TRIAL or PRO, set by whichever button opened the panel.
            If Not IsNothing(grpRequestInfo.Tag) Then sBody.Append(grpRequestInfo.Tag.ToString)

            sBody.Append("%0A")
            sBody.Append("Application Name: ")
            sBody.Append(sAppName)
            sBody.Append("%0A")
            sBody.Append("Version: ")
            sBody.Append(My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString)
            sBody.Append("%0A")
            sBody.Append("Serial Number: ")
            sBody.Append(oCurLicense.LicenseInfo.SerialNO)
            sBody.Append("%0A")
            sBody.Append("Order Number: ")
            sBody.Append(txRQOrder.Text.Trim)
            sBody.Append("%0A")
            sBody.Append("Company Name: ")
            sBody.Append(oCurLicense.LicenseInfo.CompanyName)
            sBody.Append("%0A")
            sBody.Append("User Name: ")
            sBody.Append(oCurLicense.LicenseInfo.User)
            sBody.Append("%0A")
            sBody.Append("User EMail: ")
            sBody.Append(oCurLicense.LicenseInfo.EMail)
            sBody.Append("%0A")
            sBody.Append("Address: ")
            sBody.Append(oCurLicense.LicenseInfo.Address01)
            sBody.Append("%0A")
            sBody.Append("City: ")
            sBody.Append(oCurLicense.LicenseInfo.City)
            sBody.Append("%0A")
            sBody.Append("State: ")
            sBody.Append(oCurLicense.LicenseInfo.State)
            sBody.Append("%0A")
            sBody.Append("Zip: ")
            sBody.Append(oCurLicense.LicenseInfo.Zip)
            sBody.Append("%0A")
            sBody.Append("Phone: ")
            sBody.Append(txRQPhone.Text)
            sBody.Append("%0A")
            sBody.Append("Website: ")
            sBody.Append(txRQWeb.Text)
            sBody.Append("%0A")
            sBody.Append("%0A")
            sBody.Append("Comments: ")
            sBody.Append(txRQComments.Text)
            sBody.Append("%0A")
            sBody.Append("LMatrix: ")
            sBody.Append("%0A")
            sBody.Append(oCurLicense.LicenseInfo.LMatrix)
            sBody.Append("%0A")

            ' Subject and body are percent-encoded last, after the whole body is built, the "%0A"
            ' line breaks as line feeds.
            sEMailAddress = sEMailAddress.Replace(" ", "%20")
            sSubject = Uri.EscapeDataString(sSubject)
            Dim sNewBody As String = Uri.EscapeDataString(sBody.ToString.Replace("%0A", vbLf))
            Me.OpenEmail(sEMailAddress, sSubject, sNewBody)
        Catch ex As Exception
            ' Validation failures and the user's cancel arrive here and are shown in a message box
            ' and in the status bar.
            MsgBox(ex.Message)
            sbarExMsg.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Opens the request panel for a PRO license; unlike the trial path it does not change the
    ''' trial button's visibility and ignores errors.
    ''' </summary>
    Private Sub cmdCPRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCPRO.Click
        Try
            Call FadeOut()
            Call FillRequestInfo()

            With Me
                .grpCurrentInfo.Left = -20000
                .grpRequestInfo.Left = 12
                .grpRequestInfo.Top = 10
                .grpRequestInfo.Tag = "PRO"
            End With

            Call FadeIn()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " ** WINDOW TOOLBAR ** "
#End Region

#Region " ** WINDOWS & CONTROLS ** "

    ''' <summary>
    ''' Step by which FadeOut and FadeIn move the dialog's Opacity on each pass; License.Register
    ''' sets it.
    ''' </summary>
    Friend sngFadeInStep As Single = 0.0004

    ''' <summary>
    ''' Fades the dialog out before a panel switch. The form repaints between steps, and after 400
    ''' ms the opacity is set to 0 at once, so a tiny step cannot hold the dialog up.
    ''' </summary>
    Private Sub FadeOut()
        Dim tmStart As DateTime = Now
        Try
            ' Form.Opacity clamps to the range 0 to 1, so the loop ends once a step reaches 0; at
            ' the default step of 0.0004 a full fade would take 2500 passes.
            While Me.Opacity > 0
                Me.Opacity -= sngFadeInStep
                ' DoEvents lets the form repaint and handle input between steps, so clicks can
                ' arrive during a fade.
                Application.DoEvents()
                If Now.Subtract(tmStart).TotalMilliseconds > 400 Then Me.Opacity = 0
            End While
        Catch ex As Exception
            Me.Opacity = 0
        End Try
    End Sub

    ''' <summary>
    ''' Fades the dialog back in after a panel switch, capped at 400 ms like FadeOut.
    ''' </summary>
    Private Sub FadeIn()
        Dim tmStart As DateTime = Now
        Try
            ' The same clamping ends this loop once Opacity reaches 1.
            While Me.Opacity < 1
                Me.Opacity += sngFadeInStep
                Application.DoEvents()
                If Now.Subtract(tmStart).TotalMilliseconds > 400 Then Me.Opacity = 1
            End While
        Catch ex As Exception
            Me.Opacity = 1
        End Try
    End Sub

#End Region

End Class
