' Drives a license registration form that shows the current license, takes a four-segment
' registration key and checks the registration request fields. The key boxes pass focus along as
' each reaches its fixed length, and the fourth box's handler reads a code from the second segment
' to preview the new level and show the fields that level needs. Panels are swapped by moving
' group boxes far off-screen rather than hiding them. Initialize must store the license object
' before FillCurrentInfo can read it, and the field check reports problems by throwing
' ApplicationException.
Imports CommonLibrary
Partial Public Class fRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Segment lengths are 6, 7, 4 and 8 characters; each handler cuts pasted or overlong text to
    ''' its length, uppercases it and moves focus to the next box.
    ''' </summary>
    Private Sub fnKey01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRKey01.TextChanged
        If txtRKey01.Text.Length >= 6 Then
            txtRKey01.Text = txtRKey01.Text.Substring(0, 6).ToUpper()
            txtRKey02.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uppercasing happens only once all seven characters are present, so the level codes compared
    ''' in fnKey04 match only after this segment is complete.
    ''' </summary>
    Private Sub fnKey02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRKey02.TextChanged
        If txtRKey02.Text.Length >= 7 Then
            txtRKey02.Text = txtRKey02.Text.Substring(0, 7).ToUpper()
            txtRKey03.Focus()
        End If
    End Sub

    Private Sub fnKey03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRKey03.TextChanged
        If txtRKey03.Text.Length >= 4 Then
            txtRKey03.Text = txtRKey03.Text.Substring(0, 4).ToUpper()
            txtRKey04.Focus()
        End If
    End Sub

    Private Sub fnKey04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRKey04.TextChanged
        Try
            ' The level is worked out only when the fourth segment changes. The second segment
            ' must therefore already be complete before the fourth is typed, or the status shows
            ' N/A. Focus moves on to APPLY only once the segment holds its eight characters.
            If (txtRKey04.Text.Length >= 8) Then
                txtRKey04.Text = txtRKey04.Text.Substring(0, 8).ToUpper()
            End If
            ' The level code is the part after the first three characters, e.g. "ABC30DW" gives
            ' "30DW"; a five- or six-character segment yields a shorter code and falls to Case
            ' Else.
            If txtRKey02.Text.Length > 4 Then
                Select Case txtRKey02.Text.Substring(3)
                    Case "00DW"                         ' DEMO
                        txtRTLSerial.Visible = False
                        lblTLSerial.Visible = False
                        txtRDaysLeft.Visible = False
                        lblRDaysLeft.Visible = False
                        If txtRKey04.Text.Length >= 8 Then cmdRApply.Focus()
                        sbarStatus.Text = "The new license level is: DEMO"
                    ' Trial shows the days-left field but not the time-limited serial.
                    Case "30DW"                         ' TRIAL (30 DAYS)
                        txtRTLSerial.Visible = False
                        lblTLSerial.Visible = False
                        txtRDaysLeft.Visible = True
                        lblRDaysLeft.Visible = True
                        If txtRKey04.Text.Length >= 8 Then cmdRApply.Focus()
                        sbarStatus.Text = "The new license level is: TRIAL (30 DAYS)"
                    Case "01DW"                         ' PRO
                        txtRTLSerial.Visible = False
                        lblTLSerial.Visible = False
                        txtRDaysLeft.Visible = False
                        lblRDaysLeft.Visible = False
                        If txtRKey04.Text.Length >= 8 Then cmdRApply.Focus()
                        sbarStatus.Text = "The new license level is: PRO"
                    Case "PPDW"
                        txtRTLSerial.Visible = False
                        lblTLSerial.Visible = False
                        txtRDaysLeft.Visible = False
                        lblRDaysLeft.Visible = False
                        If txtRKey04.Text.Length >= 8 Then cmdRApply.Focus()
                        sbarStatus.Text = "The new license level is: PRO+"
                    ' Only this level shows both the serial and days-left fields and recalculates
                    ' the days left before the status is set.
                    Case "TLDW"                         ' TIME LIMITED
                        txtRTLSerial.Visible = True
                        lblTLSerial.Visible = True
                        txtRDaysLeft.Visible = True
                        lblRDaysLeft.Visible = True
                        Call CalculateDaysLeft()
                        If txtRKey04.Text.Length >= 8 Then cmdRApply.Focus()
                        sbarStatus.Text = "The new license level is: TIME LIMITED"
                    ' Focus is not moved to APPLY for an unknown code, and all optional fields are
                    ' hidden again.
                    Case Else
                        sbarStatus.Text = "The new license level is: N/A"
                        txtRTLSerial.Visible = False
                        lblTLSerial.Visible = False
                        txtRDaysLeft.Visible = False
                        lblRDaysLeft.Visible = False
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub fRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Moving these groups to -20000 keeps them out of view while leaving them visible, so
            ' only the current-info group is seen at 5,5.
            grpRequestInfo.Left = -20000
            grpHaveKey.Left = -20000
            grpCurrentInfo.Top = 5
            grpCurrentInfo.Left = 5
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the passed license object for FillCurrentInfo and the rest of the form; any failure
    ''' sets DialogResult to Abort, which closes the form if it was shown as a dialog.
    ''' </summary>
    Friend Sub Initialize(ByRef oLicense As clsVelbeVel)
        Try
            oCurLicense = oLicense
            FillCurrentInfo()
        Catch ex As Exception
            Me.DialogResult = Windows.Forms.DialogResult.Abort
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless building the URL or starting the mail handler throws. An address shorter
    ''' than seven characters makes Substring throw, which the outer Catch turns into False.
    ''' </summary>
    Public Function OpenEmail(ByVal EmailAddress As String, ByVal Subject As String, ByVal Body As String) As Boolean
        Try
            OpenEmail = True
            Dim mailToURL As String = EmailAddress
            'Make sure that there is at least mailto  in front of the email address 
            If mailToURL.Substring(0, 7).ToLower <> "mailto:" Then mailToURL = "mailto:" & mailToURL
            'If there is a suject add it to the string 
            If Subject <> "" Then
                mailToURL &= "?subject=" & Subject
            End If
            If Body <> "" Then
                mailToURL &= IIf(Subject = "", "?", "&") & "body=" & Body
            End If
            'Now open the mail app
            Try
                Process.Start(mailToURL)
                ' This notice appears after every successful Process.Start, whether or not a mail
                ' program actually opens.
                MsgBox("If your default email application will not start, please use the 'REGISTER BY PHONE' option.")
            Catch
                OpenEmail = False
            End Try
        Catch ex As Exception
            OpenEmail = False
        End Try
    End Function

    Private Sub FillCurrentInfo()
        Try
            ' All optional labels are hidden first so that only the current license level decides
            ' which ones appear.
            sbarExMsg.Text = ""
            lblTL01.Visible = False
            lblTL02.Visible = False
            lblVMWare01.Visible = False
            lblVMWare02.Visible = False
            lblExpire01.Visible = False
            lblExpire02.Visible = False

            ' Empty values show "N/A"; only the user name and e-mail are trimmed first, so a blank
            ' of spaces counts as empty just for those two.
            lblCompany.Text = IIf(oCurLicense.LicenseInfo.CompanyName.Length > 0, oCurLicense.LicenseInfo.CompanyName, "N/A").ToString
            lblUserName.Text = IIf(oCurLicense.LicenseInfo.User.Trim.Length > 0, oCurLicense.LicenseInfo.User, "N/A").ToString
            lblUserEMail.Text = IIf(oCurLicense.LicenseInfo.EMail.Trim.Length > 0, oCurLicense.LicenseInfo.EMail, "N/A").ToString
            lblWorkstation.Text = IIf(oCurLicense.LicenseInfo.WStationID.Length > 0, oCurLicense.LicenseInfo.WStationID, "N/A").ToString
            lblSerialNo.Text = IIf(oCurLicense.LicenseInfo.SerialNO.Length > 0, oCurLicense.LicenseInfo.SerialNO, "N/A").ToString
            lblLicenseKey.Text = IIf(oCurLicense.LicenseInfo.LKey.Length > 0, oCurLicense.LicenseInfo.LKey, "N/A").ToString
            lblAppName.Text = oCurLicense.AppName
            ' Trial and time-limited levels show the days left, and only time-limited shows its
            ' serial; an unlisted type leaves the level label unchanged.
            Select Case oCurLicense.LicenseType
                Case clsVelbeVel.ELicenseType.DEMO
                    lblLicenseLevel.Text = "DEMO"
                Case clsVelbeVel.ELicenseType.TRIAL
                    lblLicenseLevel.Text = "TRIAL"
                    lblExpire01.Visible = True
                    lblExpire02.Text = oCurLicense.DaysLeft.ToString
                    lblExpire02.Visible = True
                Case clsVelbeVel.ELicenseType.TimeLimited
                    lblLicenseLevel.Text = "Time Limited"
                    lblTL01.Visible = True
                    lblTL02.Visible = True
                    lblTL02.Text = oCurLicense.LicenseInfo.TLSerialNO
                    lblExpire01.Visible = True
                    lblExpire02.Text = oCurLicense.DaysLeft.ToString
                    lblExpire02.Visible = True
                Case clsVelbeVel.ELicenseType.PRO
                    lblLicenseLevel.Text = "PRO"
                Case clsVelbeVel.ELicenseType.PROPLUS
                    lblLicenseLevel.Text = "PRO+"
                Case Else
            End Select
        Catch ex As Exception
            ' An exception on any field stops the fill there and shows its message in the status
            ' bar, leaving later labels as they were.
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Both close buttons end the form with Cancel.
    ''' </summary>
    Private Sub fnClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose01.Click, cmdTClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns True only when all checks pass; any problem, including the user declining to
    ''' continue, comes back to the caller as a thrown exception.
    ''' </summary>
    Private Function ValidateFieldInput() As Boolean
        Try
            Dim List As New List(Of String)
            With Me
                ' With first and last names given, a blank company is filled as "First Last", so
                ' the company is then not reported missing.
                If txRQCompany.Text.Length = 0 And (.txRQFirstName.Text.Length > 0 And .txRQLastName.Text.Length > 0) Then
                    .txRQCompany.Text = .txRQFirstName.Text.Trim & " " & .txRQLastName.Text.Trim
                End If

                If txRQOrder.Text.Trim.Length = 0 Then
                    Dim Msg As New System.Text.StringBuilder("Order# Missing" & vbCrLf & vbCrLf)
                    Msg.Append("You left the Order# field empty." & vbCrLf)
                    Msg.Append("This could delay a processing of your registration." & vbCrLf)
                    Msg.Append("If you already paid for your license please click 'CANCEL' " & vbCrLf)
                    Msg.Append("and provide the Order#." & vbCrLf)
                    Msg.Append("Otherwise continue with your registration and you will be " & vbCrLf)
                    Msg.Append("contacted by our sales department." & vbCrLf & vbCrLf)
                    Msg.Append("Do you want to continue with your registration?")
                    ' OkCancel plus AbortRetryIgnore adds up to the YesNoCancel button set, so
                    ' only Yes continues and No or Cancel throws.
                    If MsgBox(Msg.ToString(), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Information, "  *****  ORDER NUMBER MISSING  *****  ") <> MsgBoxResult.Yes Then
                        Throw New ApplicationException("Operation Canceled By User (212)")
                    End If
                End If

                ' Missing fields are collected first so that one message lists them all, each in
                ' uppercase on its own line.
                If .txRQCompany.Text.Length = 0 Then List.Add("Company Name")
                If .txRQFirstName.Text.Length = 0 Then List.Add("First Name")
                If .txRQLastName.Text.Length = 0 Then List.Add("Last Name")
                If .txRQEMail.Text.Length = 0 Then List.Add("EMail")
            End With
            Dim ErrorStr As New System.Text.StringBuilder("")
            If List.Count > 0 Then
                ErrorStr.Append("Please enter required fields:")
                For Each item As String In List
                    ErrorStr.Append(vbCrLf)
                    ErrorStr.Append(item.ToUpper)
                Next
                Throw New ApplicationException(ErrorStr.ToString)
            End If
            ValidateFieldInput = True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sends the request group back off-screen and returns the current-info group to 5,5, undoing
    ''' the panel swap.
    ''' </summary>
    Private Sub cmdTPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTPrevious.Click
        Try
            With Me
                .grpRequestInfo.Left = -20000
                .grpCurrentInfo.Left = 5
                .grpCurrentInfo.Top = 5
            End With
        Catch ex As Exception
        End Try
    End Sub


End Class
