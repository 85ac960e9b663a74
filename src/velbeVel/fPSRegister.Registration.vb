' Handles the registration side of a licensing form: it builds a registration request for the user
' to send, lets the user enter or paste an unlock key, and activates a trial. Panels are switched
' by moving group boxes far off screen and back, between FadeOut and FadeIn calls.
' FillRegistration parses the clipboard into the four key parts kept in the sK and sTLClip fields,
' and cmdRPaste_Click copies them into the key boxes. cmdRApply_Click and ApplyTrial pass keys to
' oCurLicense and store accepted ones under the license registry path. Most handlers swallow
' exceptions, and errors that are reported go to sbarExMsg.
Imports Microsoft.Win32
Imports System.IO
Imports System.Text
Imports System.Windows.Forms.DialogResult
Imports CommonLibrary.modCommon


Partial Public Class fPSRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four key parts parsed from the clipboard by FillRegistration, with lengths 6, 7, 4 and
    ''' 8. They are reset to empty on each parse and are read only by cmdRPaste_Click.
    ''' </summary>
    Private sK01 As String
    Private sK02 As String
    Private sK03 As String
    Private sK04 As String
    ''' <summary>
    ''' Time limited serial found on the clipboard after the label text. It stays empty when the
    ''' label is absent.
    ''' </summary>
    Private sTLClip As String

    ''' <summary>
    ''' Controls of the "have key" panel, filled by FillRegistration and read by cmdRApply_Click.
    ''' </summary>
    Friend WithEvents grpHaveKey As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRPaste As System.Windows.Forms.Button
    Friend WithEvents txtRDaysLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtRKey01 As System.Windows.Forms.TextBox
    Friend WithEvents txtRKey02 As System.Windows.Forms.TextBox
    Friend WithEvents txtRKey03 As System.Windows.Forms.TextBox
    Friend WithEvents txtRTLSerial As System.Windows.Forms.TextBox
    Friend WithEvents txtRKey04 As System.Windows.Forms.TextBox
    Friend WithEvents lblRDaysLeft As System.Windows.Forms.Label
    Friend WithEvents txtRCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtRLevel As System.Windows.Forms.TextBox
    Friend WithEvents txtRUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtREMail As System.Windows.Forms.TextBox
    Friend WithEvents txtRSerialNo As System.Windows.Forms.TextBox

#Region " Registration "

    ''' <summary>
    ''' Runs only when ValidateFieldInput passes. It saves the contact fields to two settings files,
    ''' then shows a formatted request in a modal fTxtMsg that can be copied or saved.
    ''' </summary>
    Private Sub fnPhoneRegistration(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTPhone.Click
        Dim frm As New fTxtMsg
        Try
            ' Clearing the status text also hides the status bar, through sbarExMsg_TextChanged.
            sbarExMsg.Text = ""

            Dim dRWidth As Integer
            Dim iRowStart As Integer
            Dim txtMessage As StringBuilder

            If Me.ValidateFieldInput = True Then
                Try
                    Dim sUILPath As String = sAppPath & "\LUInfo.bin"
                    Dim sCDWUIPath As String = IO.Directory.GetParent(sAppPath).FullName & "\pelroriaUInfo.bin"
                    ' Only non-empty trimmed fields are added, so a blank box never overwrites
                    ' data in the files.
                    Dim dCLUInfo As New Dictionary(Of String, String)
                    If txRQCompany.Text.Trim.Length > 0 Then dCLUInfo.Add("company name", txRQCompany.Text.Trim)
                    If txRQFirstName.Text.Trim.Length > 0 Then dCLUInfo.Add("first name", txRQFirstName.Text.Trim)
                    If txRQLastName.Text.Trim.Length > 0 Then dCLUInfo.Add("last name", txRQLastName.Text.Trim)
                    If txRQEMail.Text.Trim.Length > 0 Then dCLUInfo.Add("email", txRQEMail.Text.Trim)
                    If txRQAddress.Text.Trim.Length > 0 Then dCLUInfo.Add("address01", txRQAddress.Text.Trim)
                    If txRQCity.Text.Trim.Length > 0 Then dCLUInfo.Add("city", txRQCity.Text.Trim)
                    If txRQState.Text.Trim.Length > 0 Then dCLUInfo.Add("state", txRQState.Text.Trim)
                    If txRQZip.Text.Trim.Length > 0 Then dCLUInfo.Add("zip", txRQZip.Text.Trim)
                    If txRQPhone.Text.Trim.Length > 0 Then dCLUInfo.Add("phone", txRQPhone.Text.Trim)
                    If txRQWeb.Text.Trim.Length > 0 Then dCLUInfo.Add("web page", txRQWeb.Text.Trim)
                    If txRQOrder.Text.Trim.Length > 0 Then dCLUInfo.Add("order number", txRQOrder.Text.Trim)

                    ' Merge rule: a key missing from the file is added, and a key whose stored
                    ' value is empty is filled in. A non-empty stored value is kept even if the
                    ' form holds a different one. For example, a stored "city=" takes the form's
                    ' city, but a stored "city=X" stays X.
                    If sUILPath.Length > 0 Then
                        If System.IO.File.Exists(sUILPath) Then
                            Dim dCLUFInfo As Dictionary(Of String, String) = CommonLibrary.modCommon.ReadSettingBINFile(sUILPath, "="c)

                            For Each oKVP As KeyValuePair(Of String, String) In dCLUInfo
                                If Not dCLUFInfo.ContainsKey(oKVP.Key) Then
                                    dCLUFInfo.Add(oKVP.Key, oKVP.Value)
                                Else
                                    If dCLUFInfo.Item(oKVP.Key).Length = 0 Then dCLUFInfo.Item(oKVP.Key) = oKVP.Value
                                End If
                            Next
                            CommonLibrary.modCommon.WriteSettingBINFile(sUILPath, dCLUFInfo, "="c)
                        Else
                            CommonLibrary.modCommon.WriteSettingBINFile(sUILPath, dCLUInfo, "="c)
                        End If
                    End If

                    ' Same merge into a second file kept in the parent folder of the application
                    ' path.
                    If sCDWUIPath.Length > 0 Then
                        If System.IO.File.Exists(sCDWUIPath) Then
                            Dim dCLCUFInfo As Dictionary(Of String, String) = CommonLibrary.modCommon.ReadSettingBINFile(sCDWUIPath, "="c)

                            For Each oKVP As KeyValuePair(Of String, String) In dCLUInfo
                                If Not dCLCUFInfo.ContainsKey(oKVP.Key) Then
                                    dCLCUFInfo.Add(oKVP.Key, oKVP.Value)
                                Else
                                    If dCLCUFInfo.Item(oKVP.Key).Length = 0 Then dCLCUFInfo.Item(oKVP.Key) = oKVP.Value
                                End If
                            Next
                            CommonLibrary.modCommon.WriteSettingBINFile(sCDWUIPath, dCLCUFInfo, "="c)
                        Else
                            CommonLibrary.modCommon.WriteSettingBINFile(sCDWUIPath, dCLUInfo, "="c)
                        End If
                    End If

                Catch ex As Exception

                End Try

                ' Rebuilds the license object with the same registry and application paths and two
                ' empty strings. The request text below reads its license fields from this new
                ' object.
                oCurLicense = New clsVelbeVel(oCurLicense.RegPath, oCurLicense.AppPath, "", "")

                txtMessage = New StringBuilder(Chr(13) & Chr(10))
                txtMessage.Append("To request a registration key call: (555) 555-0100")
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append(Chr(13) & Chr(10))

                frm.cmdSave.Visible = True
                frm.Text = "Sample Software - SOFTWARE REGISTRATION"

                ' Each styled block follows the same steps: record the start offset, append the
                ' text, select from the start for the block's length, set the font and colour,
                ' then move the start to the new end of the text.
                frm.txtMessage.Text = txtMessage.ToString
                iRowStart = 0
                dRWidth = txtMessage.Length
                frm.txtMessage.Select(iRowStart, dRWidth)
                frm.txtMessage.SelectionFont = New Font("Verdana", 12, FontStyle.Bold)
                frm.txtMessage.SelectionColor = Color.DarkRed
                iRowStart = frm.txtMessage.Text.Length

                txtMessage = New StringBuilder("Please keep this form open to provide us with the necessary information.")
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Alternatively you can copy the text bellow (or save as text file), paste it in an email and send it to ")

                dRWidth = txtMessage.Length
                frm.txtMessage.AppendText(txtMessage.ToString)
                frm.txtMessage.Select(iRowStart, dRWidth)
                frm.txtMessage.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                frm.txtMessage.SelectionColor = Color.Black
                iRowStart = frm.txtMessage.Text.Length

                txtMessage = New StringBuilder("Register@vendor.example")
                txtMessage.Append(Chr(13) & Chr(10))

                dRWidth = txtMessage.Length
                frm.txtMessage.AppendText(txtMessage.ToString)
                frm.txtMessage.Select(iRowStart, dRWidth)
                frm.txtMessage.SelectionFont = New Font("Verdana", 10, FontStyle.Underline)
                frm.txtMessage.SelectionColor = Color.Blue
                iRowStart = frm.txtMessage.Text.Length

                txtMessage = New StringBuilder(Chr(13) & Chr(10))
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append(sAppName)
                txtMessage.Append(" - Software registration request (")

                ' The computer name is turned byte by byte into hex and appended after the
                ' workstation ID. For example, a name "AB" gives bytes 65 and 66 and the text
                ' "4142". An empty name gives a zero-length array and an empty string.
                Dim sStationName As String = My.Computer.Name
                Dim bytArr(sStationName.Length - 1) As Byte
                For X As Integer = 0 To sStationName.Length - 1
                    bytArr(X) = Asc(sStationName.Chars(X))
                Next
                Dim sStation01 As String = fnBytesToString(bytArr)

                txtMessage.Append(oCurLicense.LicenseInfo.WStationID & sStation01)
                txtMessage.Append(")")
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("License Type: ")
                ' The tag is set by cmdCTL_Click. When no tag is set, the license type line is
                ' left blank.
                If Not IsNothing(grpRequestInfo.Tag) Then txtMessage.Append(grpRequestInfo.Tag.ToString)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Application Name: ")
                txtMessage.Append(sAppName)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Version: ")
                ' All four version parts are joined with dots, so a build is reported as
                ' major.minor.build.revision.
                txtMessage.Append(My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString &
                                    "." & My.Application.Info.Version.Build.ToString & "." & My.Application.Info.Version.Revision.ToString)

                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Serial Number: ")
                txtMessage.Append(oCurLicense.LicenseInfo.SerialNO)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Order Number: ")
                txtMessage.Append(txRQOrder.Text.Trim)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Company Name: ")
                txtMessage.Append(oCurLicense.LicenseInfo.CompanyName)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("User Name: ")
                txtMessage.Append(oCurLicense.LicenseInfo.User)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("User EMail: ")
                txtMessage.Append(oCurLicense.LicenseInfo.EMail)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Address: ")
                txtMessage.Append(oCurLicense.LicenseInfo.Address01)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("City: ")
                txtMessage.Append(oCurLicense.LicenseInfo.City)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("State: ")
                txtMessage.Append(oCurLicense.LicenseInfo.State)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Zip: ")
                txtMessage.Append(oCurLicense.LicenseInfo.Zip)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Phone: ")
                txtMessage.Append(oCurLicense.LicenseInfo.Phone)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Website: ")
                txtMessage.Append(oCurLicense.LicenseInfo.WebPage)
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("Comments: ")
                txtMessage.Append(Chr(9))
                ' The first comment line follows a tab. Each later line is given two tabs after
                ' its line break, so it is indented in the sent text.
                txtMessage.Append(txRQComments.Text.Replace(Chr(13) & Chr(10), Chr(13) & Chr(10) & Chr(9) & Chr(9)))
                txtMessage.Append(Chr(13) & Chr(10))
                txtMessage.Append("LMatrix: ")
                txtMessage.Append(oCurLicense.LicenseInfo.LMatrix)
                txtMessage.Append(Chr(13) & Chr(10))

                dRWidth = txtMessage.Length
                frm.txtMessage.AppendText(txtMessage.ToString)
                frm.txtMessage.Select(iRowStart, dRWidth)
                frm.txtMessage.SelectionFont = New Font("Verdana", 10, FontStyle.Regular)
                frm.txtMessage.SelectionColor = Color.Black
                iRowStart = frm.txtMessage.Text.Length

                ' The save name adds a local timestamp in yyyyMMddHHmmss form, so each request
                ' saved gets its own file name.
                frm.sSaveFileName = sAppName & "_License request_" & Now.ToString("yyyyMMddHHmmss") & ".txt"
                frm.ShowDialog()
            End If
            ' The dialog is disposed on both the normal path and the error path, including when
            ' validation fails and nothing is shown.
            frm.Dispose()
        Catch ex As Exception
            frm.Dispose()
            MsgBox(ex.Message, )
            Me.sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Switches to the request panel for a time limited license. The tag set here becomes the
    ''' "License Type" line of the request.
    ''' </summary>
    Private Sub cmdCTL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCTL.Click
        Try
            FadeOut()
            FillRequestInfo()
            ' Moving the group to -20000 hides it off screen without changing Visible.
            ' cmdRCancel_Click reverses this.
            grpCurrentInfo.Left = -20000
            grpRequestInfo.Left = 12
            grpRequestInfo.Top = 10
            grpRequestInfo.Tag = "TIME LIMITED"
            FadeIn()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three option buttons, so only the request button that matches the checked
    ''' license type is visible.
    ''' </summary>
    Private Sub fnSelectLicenseType(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPro.CheckedChanged, optTrial.CheckedChanged, optTL.CheckedChanged
        Try
            cmdCTL.Visible = optTL.Checked
            cmdCTrial.Visible = optTrial.Checked
            cmdCPRO.Visible = optPro.Checked
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Registration Code "

    ''' <summary>
    ''' Both "have key" buttons open the key entry panel. FillRegistration runs first, so the panel
    ''' shows current data and the paste state when it appears.
    ''' </summary>
    Private Sub cmdHaveKey(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTHaveKey.Click, cmdCHaveKey.Click

        Try
            FadeOut()
            With Me
                .FillRegistration()
                .grpCurrentInfo.Left = -20000
                .grpHaveKey.Left = 12
                .grpHaveKey.Top = 10
            End With
            FadeIn()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the key panel from the current license, clears the entry boxes, and tries to read a
    ''' key from the clipboard. It shows the paste button only if a full key is found.
    ''' </summary>
    Private Sub FillRegistration()
        Try

            txtRCompany.Text = oCurLicense.LicenseInfo.CompanyName
            txtRUserName.Text = oCurLicense.LicenseInfo.User
            txtREMail.Text = oCurLicense.LicenseInfo.EMail
            txtRSerialNo.Text = oCurLicense.LicenseInfo.SerialNO

            Dim sLK As String
            ' The level is read only from a 28-character key, which fits four parts of 6, 7, 4 and
            ' 8 characters with three dashes. Characters 10 to 13 are the last four of the second
            ' part, the same characters cmdRPaste_Click tests.
            If oCurLicense.LicenseInfo.LKey.Length = 28 Then
                sLK = oCurLicense.LicenseInfo.LKey.Substring(10, 4)
                Select Case sLK
                    Case "00DW"
                        txtRLevel.Text = "DEMO"
                    Case "01DW"
                        txtRLevel.Text = "PRO"
                    Case "PPDW"
                        txtRLevel.Text = "PRO+"
                    Case "TLDW"
                        txtRLevel.Text = "TIME LIMITED"
                    Case "30DW"
                        txtRLevel.Text = "TRIAL"
                    Case Else
                        txtRLevel.Text = "N/A"
                End Select
            Else
                txtRLevel.Text = "N/A"
            End If

            txtRKey01.Clear()
            txtRKey02.Clear()
            txtRKey03.Clear()
            txtRKey04.Clear()
            txtRTLSerial.Clear()
            txtRDaysLeft.Clear()

            ' A separate Try lets a clipboard that does not match the format simply leave the
            ' paste button hidden, without reporting an error.
            Try
                ' Paste clipboard to temp
                Dim sClipTemp As String = Clipboard.GetText
                sTLClip = ""
                ' Parse sClipTemp for the serial number
                sK01 = "" : sK02 = "" : sK03 = "" : sK04 = ""
                Me.cmdRPaste.Visible = False

                ' The clipboard text must be longer than 27 characters, and its first dash must
                ' have at least six characters before it.
                If sClipTemp.Length > 27 AndAlso sClipTemp.IndexOf("-") > 5 Then

                    ' Starts the text six characters before the first dash. Line breaks become
                    ' spaces only after trimming, so the serial search below can stop at a line
                    ' end.
                    sClipTemp = sClipTemp.Substring(sClipTemp.IndexOf("-") - 6)
                    sClipTemp = sClipTemp.Trim.Replace(Chr(10), " ").Replace(Chr(13), " ")
                    sK01 = sClipTemp.Substring(0, 6)
                    ' Each step skips the part just taken plus its dash, then requires the next
                    ' dash at the exact offset: 7 after the first part and 4 after the second. Any
                    ' other offset raises the exception, which the inner Catch swallows.
                    sClipTemp = sClipTemp.Substring(7)
                    If sClipTemp.IndexOf("-") <> 7 Then
                        Throw New ApplicationException("Invalid data on clipboard")
                    End If
                    sK02 = sClipTemp.Substring(0, 7)
                    sClipTemp = sClipTemp.Substring(8)
                    If sClipTemp.IndexOf("-") <> 4 Then
                        Throw New ApplicationException("Invalid data on clipboard")
                    End If
                    sK03 = sClipTemp.Substring(0, 4)
                    sClipTemp = sClipTemp.Substring(5)
                    If sClipTemp.Length < 8 Then
                        Throw New ApplicationException("Invalid data on clipboard")
                    End If
                    ' At this point sClipTemp still starts with the fourth part, so the time
                    ' limited label is searched for in the text from there onward.
                    sK04 = sClipTemp.Substring(0, 8)
                    ' if we get this far the data in the clipboard is right
                    Me.cmdRPaste.Visible = True
                    ' Now double check for TL
                    If sClipTemp.IndexOf("Time Limited Serial#: ") > -1 Then
                        ' The serial runs from the end of the label, leading spaces skipped, up to
                        ' the next space or the end of the text.
                        sClipTemp = sClipTemp.Substring(sClipTemp.IndexOf("Time Limited Serial#: ") + "Time Limited Serial#: ".Length).TrimStart
                        Dim iEndNo As Integer = IIf(sClipTemp.IndexOf(" ") > -1, sClipTemp.IndexOf(" "), sClipTemp.Length)
                        sTLClip = sClipTemp.Substring(0, iEndNo)
                    End If
                End If

            Catch ex As Exception
                ' no need to do anything
            End Try


        Catch ex As Exception
            Me.sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Returns from the key panel to the current information panel, discarding nothing typed.
    ''' </summary>
    Private Sub cmdRCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRCancel.Click
        Try
            FadeOut()
            With Me
                .grpHaveKey.Left = -20000
                .grpCurrentInfo.Left = 12
                .grpCurrentInfo.Top = 10
            End With
            FadeIn()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The paste button is visible only after a full parse, so sK02 then has seven characters and
    ''' the Substring is valid. The serial is filled in only for a key of that type that also came
    ''' with a serial.
    ''' </summary>
    Private Sub cmdRPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRPaste.Click
        Try
            With Me
                .txtRKey01.Text = .sK01
                .txtRKey02.Text = .sK02
                .txtRKey03.Text = .sK03
                .txtRKey04.Text = .sK04
                If .sK02.Substring(3, 4) = "TLDW" AndAlso Me.sTLClip.Length > 0 Then
                    .txtRTLSerial.Text = .sTLClip
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Typing in the serial box shows the days left fields. The count is recomputed once at least
    ''' seven characters are present.
    ''' </summary>
    Private Sub txtRTLSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRTLSerial.TextChanged
        Try
            Me.txtRTLSerial.Visible = True
            Me.lblRDaysLeft.Visible = True
            Me.txtRDaysLeft.Visible = True
            If Me.txtRTLSerial.Text.Length >= 7 Then CalculateDaysLeft()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtRTLSerial_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRTLSerial.Validated
        ' Recomputes on leaving the box whatever the length, so a short or cleared serial empties
        ' the days left box.
        CalculateDaysLeft()
    End Sub

    ''' <summary>
    ''' Days left of the time-limited serial typed, by the rule of clsVelbeVel.ExpirationDate; empty
    ''' for a serial that is not hexadecimal.
    ''' </summary>
    Private Sub CalculateDaysLeft()
        Try
            ' TotalDays is fractional and is rounded to an Integer on assignment. For example, 2.6
            ' days shows as 3, and a date already past gives a negative number.
            Dim iDays As Integer = oCurLicense.ExpirationDate(Me.txtRTLSerial.Text.Trim).Subtract(Now).TotalDays
            Me.txtRDaysLeft.Text = iDays.ToString
        Catch ex As Exception
            Me.txtRDaysLeft.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Writes each byte as two uppercase hex digits in order. For example, bytes 10 and 255 give
    ''' "0AFF", and an empty array gives an empty string.
    ''' </summary>
    Private Function fnBytesToString(ByVal arrSource() As Byte) As String

        Try
            Dim sTemp As New StringBuilder("")
            For X As Integer = 0 To arrSource.Length - 1
                sTemp.Append(arrSource(X).ToString("X2"))
            Next
            fnBytesToString = sTemp.ToString
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Upper-cases the city, state and address when focus leaves the box.
    ''' </summary>
    Private Sub AllCapitals(ByVal sender As Object, ByVal e As System.EventArgs) Handles txRQCity.Leave, txRQState.Leave, txRQAddress.Leave
        Try
            Dim oTemp As TextBox = DirectCast(sender, TextBox)
            oTemp.Text = oTemp.Text.ToUpper
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Capitalises only the first letter and leaves the rest as typed, so "smith" becomes "Smith".
    ''' Text of one character is left unchanged.
    ''' </summary>
    Private Sub FirstCapital(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txRQLastName.Leave, txRQFirstName.Leave
        Try
            Dim oTemp As TextBox = DirectCast(sender, TextBox)
            If oTemp.Text.Length > 1 Then
                oTemp.Text = oTemp.Text.Substring(0, 1).ToUpper & oTemp.Text.Substring(1)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next tab stop, wrapping to the first, so the contact fields can be
    ''' filled without the mouse.
    ''' </summary>
    Private Sub NextTextBox(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txRQWeb.KeyDown, txRQZip.KeyDown, txRQPhone.KeyDown, txRQCity.KeyDown, txRQState.KeyDown, txRQAddress.KeyDown, txRQLastName.KeyDown, txRQCompany.KeyDown, txRQFirstName.KeyDown, txRQEMail.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then SelectNextControl(ActiveControl, True, True, True, True)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The status bar is shown only while it holds a message.
    ''' </summary>
    Private Sub sbarExMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbarExMsg.TextChanged
        Me.sbarExMsg.Visible = (Me.sbarExMsg.Text.Length > 0)
    End Sub

    ''' <summary>
    ''' The key is joined with dashes into the same 28-character shape that FillRegistration reads.
    ''' It and any serial are written to the local machine registry only when ValidateNewKEY returns
    ''' True.
    ''' </summary>
    Private Sub cmdRApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRApply.Click

        Try
            With Me

                Dim sUnlockKey As String = .txtRKey01.Text & "-" & .txtRKey02.Text & "-" & .txtRKey03.Text & "-" & .txtRKey04.Text
                Dim sTLSerial As String = .txtRTLSerial.Text.Trim

                If oCurLicense.ValidateNewKEY(sUnlockKey, Me.sUIAppCode, sTLSerial) Then
                    ' The 64-bit flag is passed on so that the write helper can pick the registry
                    ' view.
                    Dim bCheck64 As Boolean = Environment.Is64BitOperatingSystem
                    CommonLibrary.modCommon.RegValueWrite(RegHive.LocalMachine, oCurLicense.RegPath, "License Key", sUnlockKey, bCheck64)
                    ' The time limited serial is stored only when one was entered.
                    If sTLSerial.Length > 0 Then CommonLibrary.modCommon.RegValueWrite(RegHive.LocalMachine, oCurLicense.RegPath, "Time Limited Serial Number", sTLSerial, bCheck64)
                End If
                ' Reached whenever validation returns without throwing. Setting DialogResult
                ' closes the form when it was shown modally. An exception skips this line and
                ' leaves the form open.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
            Me.sbarExMsg.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Asks the license object for a trial key and accepts it only if it has the 28-character key
    ''' length. It then stores the key and passes the serial to the two OEM setters before closing
    ''' the form.
    ''' </summary>
    Private Sub ApplyTrial()

        Try
            Dim sTrialKey As String = oCurLicense.ActivateTrial(Me.sUIAppCode)
            If sTrialKey.Length = 28 Then
                Dim bCheck64 As Boolean = Environment.Is64BitOperatingSystem

                CommonLibrary.modCommon.RegValueWrite(RegHive.LocalMachine, oCurLicense.RegPath, "License Key", sTrialKey, bCheck64)
                SetS32OEM(oCurLicense.LicenseInfo.SerialNO)
                SetAppDataOEM(oCurLicense.LicenseInfo.SerialNO)
                Me.Close()
            Else
                ' Any other length is reported through the status bar by the Catch below, and the
                ' form stays open.
                Throw New ApplicationException("Trial License Activation Failed (882).")
            End If
        Catch ex As Exception
            Me.sbarExMsg.Text = ex.Message
        End Try

    End Sub

    Private Sub cmdActivateTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivateTrial.Click
        ApplyTrial()
    End Sub

    Private Sub grpRequestInfo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpRequestInfo.Enter

    End Sub

#End Region

    ''' <summary>
    ''' Hover feedback: every listed button turns flat while the pointer is over it.
    ''' </summary>
    Private Sub ButtonMouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdActivateTrial.MouseEnter, cmdTHaveKey.MouseEnter, cmdTClose.MouseEnter,
                cmdTEMail.MouseEnter, cmdTPhone.MouseEnter, cmdTPrevious.MouseEnter,
                cmdCPRO.MouseEnter, cmdCTL.MouseEnter, cmdCTrial.MouseEnter, cmdCHaveKey.MouseEnter, cmdClose01.MouseEnter

        Try
            Dim oB As Button
            oB = DirectCast(sender, Button)
            oB.FlatStyle = FlatStyle.Flat

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Restores the popup style when the pointer leaves, undoing ButtonMouseEnter.
    ''' </summary>
    Private Sub ButtonMouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdActivateTrial.MouseLeave, cmdTHaveKey.MouseLeave, cmdTClose.MouseLeave,
                cmdTEMail.MouseLeave, cmdTPhone.MouseLeave, cmdTPrevious.MouseLeave,
                cmdCPRO.MouseLeave, cmdCTL.MouseLeave, cmdCTrial.MouseLeave, cmdCHaveKey.MouseLeave, cmdClose01.MouseLeave
        Try
            Dim oB As Button
            oB = DirectCast(sender, Button)
            oB.FlatStyle = FlatStyle.Popup
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the vendor's web page with the system's default handler. Any failure to start it is
    ''' ignored.
    ''' </summary>
    Private Sub picLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch ex As Exception

        End Try
    End Sub

End Class
