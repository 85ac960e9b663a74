' Fills and drives the registration part of the license form. FillRegistration copies the current
' license details into the display fields and derives a level label from the stored key. It also
' parses any key found on the clipboard into the shared fields sK01 to sK04 and sTLClip, which
' cmdRPaste_Click later copies into the key boxes. The time-limited serial box recomputes the days
' left as it changes. cmdRApply_Click joins the four key parts with dashes and writes them to the
' registry only when oCurLicense accepts them, while ApplyTrial stores a trial key returned by
' oCurLicense.
Imports CommonLibrary.modCommon

Partial Public Class fRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This must run before cmdRPaste is used, because it resets the shared key parts and sTLClip
    ''' and hides the paste button until a clipboard key parses fully. Any parse failure is
    ''' swallowed by the inner Try, which leaves the button hidden.
    ''' </summary>
    Private Sub FillRegistration()
        Try
            txtRCompany.Text = oCurLicense.LicenseInfo.CompanyName
            txtRUserName.Text = oCurLicense.LicenseInfo.User
            txtREMail.Text = oCurLicense.LicenseInfo.EMail
            txtRSerialNo.Text = oCurLicense.LicenseInfo.SerialNO

            ' A 28-character key laid out as parts of 6, 7, 4 and 8 characters joined by dashes
            ' has the four characters at index 10 as the last four of its second part. Any other
            ' length or any unlisted code shows N/A.
            If oCurLicense.LicenseInfo.LKey.Length = 28 Then
                Select Case oCurLicense.LicenseInfo.LKey.Substring(10, 4)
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

            Try
                Dim sClip As String
                sClip = Clipboard.GetText

                sTLClip = ""
                sK01 = ""
                sK02 = ""
                sK03 = ""
                sK04 = ""

                cmdRPaste.Visible = False

                ' This needs at least 28 characters and a first dash at index 6 or later, so that
                ' six characters can precede it. Any text before those six characters is dropped.
                If sClip.Length > 27 AndAlso sClip.IndexOf("-") > 5 Then
                    sClip = sClip.Substring(sClip.IndexOf("-") - 6)
                    ' Line breaks become spaces, so the later search for the serial label and the
                    ' space-terminated serial work on a single line.
                    sClip = sClip.Trim.Replace(vbLf, " ").Replace(vbCr, " ")

                    ' After the six-character first part is taken, Substring(7) skips it and its
                    ' dash. Each following part is checked by requiring the next dash at exactly
                    ' that part's length, for example index 7 for the seven-character second part.
                    sK01 = sClip.Substring(0, 6)
                    sClip = sClip.Substring(7)

                    If sClip.IndexOf("-") <> 7 Then
                        Throw New ApplicationException("Invalid data on clipboard")
                    Else
                        sK02 = sClip.Substring(0, 7)
                        sClip = sClip.Substring(8)
                    End If

                    If sClip.IndexOf("-") <> 4 Then
                        Throw New ApplicationException("Invalid data on clipboard")
                    Else
                        sK03 = sClip.Substring(0, 4)
                        sClip = sClip.Substring(5)
                    End If


                    ' The fourth part has no trailing dash, so only a length of at least 8 is
                    ' required. Text after it stays in sClip for the serial search.
                    If sClip.Length < 8 Then
                        Throw New ApplicationException("Invalid data on clipboard")
                    Else
                        sK04 = sClip.Substring(0, 8)
                    End If

                    ' The button is reached only when all four parts parsed, because any exception
                    ' above skips this line.
                    cmdRPaste.Visible = True

                    ' The serial runs from just after the label up to the next space or the end of
                    ' the text. Earlier line breaks were turned into spaces, so a line break also
                    ' ends it.
                    If sClip.IndexOf("Time Limited Serial#: ") > -1 Then
                        sClip = sClip.Substring(sClip.IndexOf("Time Limited Serial#: ") + "Time Limited Serial#: ".Length).TrimStart()
                        Dim nTLLen As Integer = IIf(sClip.IndexOf(" ") > -1, sClip.IndexOf(" "), sClip.Length)
                        sTLClip = sClip.Substring(0, nTLLen)
                    End If
                End If

            Catch ex As Exception

            End Try

        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' The key entry group is hidden by moving it far off-screen rather than by changing its
    ''' visibility, and the current-info group is placed at the top-left corner.
    ''' </summary>
    Private Sub cmdRCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRCancel.Click
        Try
            With Me
                .grpHaveKey.Left = -20000
                .grpCurrentInfo.Left = 5
                .grpCurrentInfo.Top = 5
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' This relies on FillRegistration having filled the shared parts. The serial is copied only
    ''' when the second part ends with TLDW, the same code FillRegistration shows as TIME LIMITED.
    ''' </summary>
    Private Sub cmdRPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRPaste.Click
        Try
            With Me
                .txtRKey01.Text = sK01
                .txtRKey02.Text = sK02
                .txtRKey03.Text = sK03
                .txtRKey04.Text = sK04

                If sK02.Substring(3, 4) = "TLDW" AndAlso sTLClip.Length > 0 Then .txtRTLSerial.Text = sTLClip
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The serial and days-left controls become visible on every text change, including when
    ''' cmdRPaste_Click sets the text. Days left are recomputed only once seven or more characters
    ''' are present, while Validated recomputes at any length.
    ''' </summary>
    Private Sub txtRTLSerial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRTLSerial.TextChanged
        Try
            txtRTLSerial.Visible = True
            lblRDaysLeft.Visible = True
            txtRDaysLeft.Visible = True

            If txtRTLSerial.Text.Length >= 7 Then CalculateDaysLeft()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtRTLSerial_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRTLSerial.Validated
        CalculateDaysLeft()

    End Sub

    ''' <summary>
    ''' Days left of the time-limited serial typed: the install date from the serial number plus the
    ''' serial read as hexadecimal seconds, less now. A serial that is not hexadecimal leaves it empty.
    ''' </summary>
    Private Sub CalculateDaysLeft()
        Try
            ' The fractional day count is converted to Integer by rounding, so 2.6 days shows as
            ' 3. An expiry date in the past gives a negative number.
            Dim iDays As Integer = oCurLicense.ExpirationDate(txtRTLSerial.Text.Trim).Subtract(Now).TotalDays
            txtRDaysLeft.Text = iDays.ToString
        Catch ex As Exception
            txtRDaysLeft.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Each byte becomes two uppercase hex digits, so {10, 255} gives "0AFF". A Nothing array
    ''' throws, and the catch turns that into an empty string.
    ''' </summary>
    Private Function fnBytesToString(ByVal arrSource() As Byte) As String
        Try
            Dim sb As New Text.StringBuilder("")
            For intIndex As Integer = 0 To arrSource.Length - 1
                sb.Append(arrSource(intIndex).ToString("X2"))
            Next
            fnBytesToString = sb.ToString

        Catch ex As Exception
            fnBytesToString = ""
        End Try

    End Function

    ''' <summary>
    ''' This is a shared Leave handler that casts the sender to TextBox, so it suits only the text
    ''' boxes it is wired to.
    ''' </summary>
    Private Sub AllCapitals(ByVal sender As Object, ByVal e As System.EventArgs) Handles txRQAddress.Leave, txRQCity.Leave, txRQState.Leave
        Try
            Dim txtX As TextBox
            txtX = sender
            txtX.Text = txtX.Text.ToUpper

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FirstCapital(ByVal sender As Object, ByVal e As System.EventArgs) Handles txRQLastName.Leave, txRQFirstName.Leave
        Try
            Dim txtX As TextBox
            txtX = sender
            ' Only text longer than one character is changed, so a single lowercase letter stays
            ' as typed. The rest of the text keeps its case.
            If txtX.Text.Length > 1 Then txtX.Text = txtX.Text.Substring(0, 1).ToUpper & txtX.Text.Substring(1)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub NextTextBox(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txRQAddress.KeyDown, _
                                                                                                           txRQCity.KeyDown, _
                                                                                                           txRQCompany.KeyDown, _
                                                                                                           txRQEMail.KeyDown, _
                                                                                                           txRQFirstName.KeyDown, _
                                                                                                           txRQLastName.KeyDown, _
                                                                                                           txRQPhone.KeyDown, _
                                                                                                           txRQState.KeyDown, _
                                                                                                           txRQWeb.KeyDown, _
                                                                                                           txRQZip.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter moves focus to the next tab stop, including nested controls, and wraps
                ' from the last control to the first.
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub sbarExMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbarExMsg.TextChanged
        ' Clearing the message also hides the status bar, so every place that sets its text
        ' controls its visibility.
        sbarExMsg.Visible = sbarExMsg.Text.Length > 0

    End Sub

    Private Sub cmdRApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRApply.Click
        Try
            Dim sKEY As String
            Dim sTLS As String
            Dim bIs64 As Boolean

            With Me
                ' The four boxes are joined with dashes, giving the 28-character layout that
                ' FillRegistration reads when each box holds its full part.
                sKEY = .txtRKey01.Text & "-" & .txtRKey02.Text & "-" & .txtRKey03.Text & "-" & .txtRKey04.Text
                sTLS = .txtRTLSerial.Text.Trim
            End With

            If oCurLicense.ValidateNewKEY(sKEY, sUIAppCode, sTLS) Then
                ' The OS bitness is passed to RegValueWrite together with the license registry
                ' path. The serial value is written only when one was entered.
                bIs64 = Environment.Is64BitOperatingSystem
                RegValueWrite(1548, oCurLicense.RegPath, "License Key", sKEY, bIs64)
                If sTLS.Length > 0 Then RegValueWrite(1548, oCurLicense.RegPath, "Time Limited Serial Number", sTLS, bIs64)
            End If

            ' The result is set to OK whether or not ValidateNewKEY accepted the key. Only an
            ' exception skips this line, and then the message appears in a box and in the status
            ' bar.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MsgBox(ex.Message)
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    Private Sub ApplyTrial()
        Try
            Dim sRSA As String = oCurLicense.ActivateTrial(sUIAppCode)

            ' The trial key is accepted only when it is exactly 28 characters, the same stored
            ' length that FillRegistration reads. The license serial number is then passed to
            ' SetS32OEM and SetAppDataOEM before the form closes. Any other length raises an error
            ' that is shown in the status bar.
            If sRSA.Length = 28 Then
                Dim bIs64 As Boolean = Environment.Is64BitOperatingSystem
                RegValueWrite(1548, oCurLicense.RegPath, "License Key", sRSA, bIs64)

                SetS32OEM(oCurLicense.LicenseInfo.SerialNO)
                SetAppDataOEM(oCurLicense.LicenseInfo.SerialNO)

                Me.Close()
            Else
                Throw New ApplicationException("Trial License Activation Failed (882).")
            End If


        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    Private Sub cmdActivateTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivateTrial.Click
        ApplyTrial()

    End Sub

    Private Sub grpRequestInfo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpRequestInfo.Enter

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            ' Any failure to start the process is ignored.
            System.Diagnostics.Process.Start("http://www.vendor.example")

        Catch ex As Exception

        End Try

    End Sub

End Class
