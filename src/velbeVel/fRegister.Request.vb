' Switches the registration form between its current-info panel and the request and have-key
' panels, and turns the user's entries into a license request sent by e-mail or shown for a phone
' call. The three license-type buttons fill the request fields from oCurLicense and record the
' chosen type in grpRequestInfo.Tag, which both request builders later print as "License Type".
' Both builders validate the input, merge the non-blank fields into two settings files and
' recreate oCurLicense before reading from it. The OEM helpers read and write a marker file, in
' System32\OEM and in the common application data OEM folder, that decides whether the trial
' activation button appears.
Imports CommonLibrary.modCommon

Partial Public Class fRegister
    Inherits System.Windows.Forms.Form

#Region " Control Fill "

    ''' <summary>
    ''' Opens the request panel for a trial; the current-info panel is moved to Left = -20000 so it
    ''' sits off screen rather than being hidden.
    ''' </summary>
    Private Sub cmdCTrial_Click(sender As Object, e As System.EventArgs) Handles cmdCTrial.Click
        Try
            FillRequestInfo()
            grpCurrentInfo.Left = -20000
            grpRequestInfo.Left = 5
            grpRequestInfo.Top = 5
            grpRequestInfo.Tag = "TRIAL"
            ' The button appears only when trials are allowed and neither OEM marker file has a
            ' line starting with sUIAppCode; because both checks return True on any exception, a
            ' read error also hides it.
            cmdActivateTrial.Visible = (bAllowTrial AndAlso Not GetS32OEM() AndAlso Not GetAppDataOEM())
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Serial Number OEM "

    ''' <summary>
    ''' Returns True when the marker file under the Windows System32\OEM folder holds a line
    ''' starting with sUIAppCode, and False when the folder or file is missing or no line matches.
    ''' </summary>
    Private Function GetS32OEM() As Boolean
        Try
            ' SystemRoot comes from the environment, so the path follows wherever Windows is
            ' installed.
            Dim sPath As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\System32\OEM"
            If Not System.IO.Directory.Exists(sPath) Then Return False

            ' The file name is the hash of a fixed string plus ".log", so this reader and
            ' SetS32OEM always agree on the same file.
            Dim sFileName As String = HashString("Example Vendor Corp") & ".log"
            Dim sPFile As String = sPath & "\" & sFileName
            If Not System.IO.File.Exists(sPFile) Then Return False

            ' Only the line values are used; any line that starts with the code counts, whatever
            ' serial follows it.
            Dim oContent As SortedDictionary(Of Integer, String) = ReadFileLines(sPFile, False, 0)

            For Each sLine As String In oContent.Values
                ' The line is upper-cased before the prefix test, while sUIAppCode is used as it
                ' stands.
                If sLine.ToUpper.StartsWith(sUIAppCode) Then Return True
            Next

            Return False
        Catch ex As Exception
            ' Any failure while reading is reported as a match, which the caller treats as "marker
            ' present".
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Same check as GetS32OEM, but under the common application data folder; the caller needs both
    ''' to be False before offering a trial.
    ''' </summary>
    Private Function GetAppDataOEM() As Boolean
        Try
            Dim sPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\OEM"
            If Not System.IO.Directory.Exists(sPath) Then Return False

            Dim sFileName As String = HashString("Example Vendor Corp") & ".log"
            Dim sPFile As String = sPath & "\" & sFileName
            If Not System.IO.File.Exists(sPFile) Then Return False

            Dim oContent As SortedDictionary(Of Integer, String) = ReadFileLines(sPFile, False, 0)

            For Each sLine As String In oContent.Values
                If sLine.ToUpper.StartsWith(sUIAppCode) Then Return True
            Next

            Return False
        Catch ex As Exception
            ' As in GetS32OEM, an exception counts as a found marker.
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Adds or refreshes this application's entry in the System32 marker file, creating the folder
    ''' if needed; all errors are swallowed.
    ''' </summary>
    Private Sub SetS32OEM(sSerial As String)
        Try
            Dim sPath As String = System.Environment.GetEnvironmentVariable("SystemRoot") & "\System32\OEM"
            If Not System.IO.Directory.Exists(sPath) Then System.IO.Directory.CreateDirectory(sPath)

            Dim sFileName As String = HashString("Example Vendor Corp") & ".log"
            Dim sPFile As String = sPath & "\" & sFileName

            ' The entry is sUIAppCode followed by the serial with "0" after every character, which
            ' is why the readers only test the prefix.
            Dim sNewEntry As New System.Text.StringBuilder(sUIAppCode)

            ' Example: serial "AB12" gives sUIAppCode & "A0B01020"; an empty serial leaves the
            ' entry as sUIAppCode alone.
            For i As Integer = 0 To sSerial.Length - 1
                sNewEntry.Append(sSerial(i) & "0")
            Next

            Dim oContent As New SortedDictionary(Of Integer, String)
            ' With no existing file the dictionary stays empty, so the new file holds just the
            ' entry.
            If System.IO.File.Exists(sPFile) Then oContent = ReadFileLines(sPFile, False, 0)

            Dim sCurLine As String

            Dim oNewFile As New System.Text.StringBuilder("")
            For Each sCurLine In oContent.Values
                ' Lines equal to the new entry, ignoring case, are dropped before the entry is
                ' appended last, so repeated calls never duplicate it.
                If sCurLine.ToUpper <> sNewEntry.ToString.ToUpper Then oNewFile.Append(sCurLine & ControlChars.CrLf)
            Next

            oNewFile.Append(sNewEntry)

            ' The whole file is rewritten from the kept lines plus the new entry.
            WriteTextFile(sPFile, oNewFile.ToString, True, 1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same write as SetS32OEM, aimed at the OEM folder under the common application data folder.
    ''' </summary>
    Private Sub SetAppDataOEM(sSerial As String)
        Try
            Dim sPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\OEM"
            If Not System.IO.Directory.Exists(sPath) Then System.IO.Directory.CreateDirectory(sPath)

            Dim sFileName As String = HashString("Example Vendor Corp") & ".log"
            Dim sPFile As String = sPath & "\" & sFileName

            Dim sNewEntry As New System.Text.StringBuilder(sUIAppCode)

            For i As Integer = 0 To sSerial.Length - 1
                sNewEntry.Append(sSerial(i) & "0")
            Next

            Dim oContent As New SortedDictionary(Of Integer, String)
            If System.IO.File.Exists(sPFile) Then oContent = ReadFileLines(sPFile, False, 0)

            Dim sCurLine As String

            Dim oNewFile As New System.Text.StringBuilder("")
            For Each sCurLine In oContent.Values
                If sCurLine.ToUpper <> sNewEntry.ToString.ToUpper Then oNewFile.Append(sCurLine & ControlChars.CrLf)
            Next

            oNewFile.Append(sNewEntry)

            WriteTextFile(sPFile, oNewFile.ToString, True, 1)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " License Info "
    ''' <summary>
    ''' Copies the contact details of the current license into the request text boxes, clearing each
    ''' box first; an error is shown on the status bar.
    ''' </summary>
    Private Sub FillRequestInfo()
        Try
            sbarExMsg.Text = ""

            txRQCompany.Clear()
            txRQCompany.Text = oCurLicense.LicenseInfo.CompanyName

            txRQFirstName.Clear()
            txRQFirstName.Text = oCurLicense.LicenseInfo.FirstName

            ' The order number has no source in the license, so it is only cleared and the user
            ' must type it.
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
    ''' Builds a license request from the form and opens it as a mailto message; it runs only after
    ''' validation passes.
    ''' </summary>
    Private Sub fnCreateEMail(sender As Object, e As System.EventArgs) Handles cmdTEMail.Click
        Dim sTo As String
        Dim sSubject As String
        Dim sBody As String
        Dim sb As System.Text.StringBuilder

        Dim btnThis As Windows.Forms.Button
        Dim bInputOK As Boolean

        Try
            ' The cast result is not used further; a sender that is not a Button ends in the Catch
            ' below.
            btnThis = CType(sender, Windows.Forms.Button)

            bInputOK = ValidateFieldInput()

            ' A failed validation ends up in the Catch below: it is shown and written to the status
            ' bar.
            If Not bInputOK Then Throw New ApplicationException("Data entry validation failed (471)")

            Try
                ' LUInfo.bin sits in the application folder and the second file in its parent
                ' folder; if sAppPath is a drive root, GetParent returns Nothing and the inner
                ' Catch skips both writes.
                Dim sLUFile As String = sAppPath & "\" & "LUInfo.bin"
                Dim sUFile As String = System.IO.Directory.GetParent(sAppPath).FullName & "\" & "pelroriaUInfo.bin"

                ' Only fields that are non-blank after trimming become keys, so blank boxes never
                ' overwrite stored values.
                Dim oData As New Dictionary(Of String, String)
                If txRQCompany.Text.Trim.Length > 0 Then oData.Add("company name", txRQCompany.Text.Trim)
                If txRQFirstName.Text.Trim.Length > 0 Then oData.Add("first name", txRQFirstName.Text.Trim)
                If txRQLastName.Text.Trim.Length > 0 Then oData.Add("last name", txRQLastName.Text.Trim)
                If txRQEMail.Text.Trim.Length > 0 Then oData.Add("email", txRQEMail.Text.Trim)
                If txRQAddress.Text.Trim.Length > 0 Then oData.Add("address01", txRQAddress.Text.Trim)
                If txRQCity.Text.Trim.Length > 0 Then oData.Add("city", txRQCity.Text.Trim)
                If txRQState.Text.Trim.Length > 0 Then oData.Add("state", txRQState.Text.Trim)
                If txRQZip.Text.Trim.Length > 0 Then oData.Add("zip", txRQZip.Text.Trim)
                If txRQPhone.Text.Trim.Length > 0 Then oData.Add("phone", txRQPhone.Text.Trim)
                If txRQWeb.Text.Trim.Length > 0 Then oData.Add("web page", txRQWeb.Text.Trim)
                If txRQOrder.Text.Trim.Length > 0 Then oData.Add("order number", txRQOrder.Text.Trim)

                If sLUFile.Length > 0 Then
                    If IO.File.Exists(sLUFile) Then
                        ' Merge rule: a stored non-empty value wins, a missing or empty key is
                        ' filled from the form; e.g. stored "city=" with form city "Springfield"
                        ' becomes "city=Springfield", while a stored e-mail stays as it was.
                        Dim oContent As Dictionary(Of String, String) = CommonLibrary.modCommon.ReadSettingBINFile(sLUFile, "="c)
                        For Each de As KeyValuePair(Of String, String) In oData
                            If Not oContent.ContainsKey(de.Key) Then
                                oContent.Add(de.Key, de.Value)
                            ElseIf oContent.Item(de.Key).Length = 0 Then
                                oContent.Item(de.Key) = de.Value
                            End If
                        Next
                        CommonLibrary.modCommon.WriteSettingBINFile(sLUFile, oContent, "="c)
                    Else
                        ' With no existing file the form data is written as is.
                        CommonLibrary.modCommon.WriteSettingBINFile(sLUFile, oData, "="c)
                    End If
                End If

                If sUFile.Length > 0 Then
                    If IO.File.Exists(sUFile) Then
                        Dim oContent As Dictionary(Of String, String) = CommonLibrary.modCommon.ReadSettingBINFile(sUFile, "="c)
                        For Each de As KeyValuePair(Of String, String) In oData
                            If Not oContent.ContainsKey(de.Key) Then
                                oContent.Add(de.Key, de.Value)
                            ElseIf oContent.Item(de.Key).Length = 0 Then
                                oContent.Item(de.Key) = de.Value
                            End If
                        Next
                        CommonLibrary.modCommon.WriteSettingBINFile(sUFile, oContent, "="c)
                    Else
                        CommonLibrary.modCommon.WriteSettingBINFile(sUFile, oData, "="c)
                    End If
                End If

            Catch ex As Exception
            End Try

            ' The license object is recreated from its own registry and application paths after
            ' the files are written; every LicenseInfo value read below comes from this new
            ' instance.
            oCurLicense = New clsVelbeVel(oCurLicense.RegPath, oCurLicense.AppPath, "", "")

            sTo = "Register@vendor.example"

            ' Now.ToString uses the current culture, so the subject text varies with regional
            ' settings.
            sSubject = sAppName & " - License request " & Now.ToString

            sb = New System.Text.StringBuilder("Software registration request (")
            ' Each character of the computer name becomes one byte through Asc, and the bytes are
            ' passed to fnBytesToString; an empty name gives an empty array.
            Dim sCompName As String = My.Computer.Name
            Dim bCompName(sCompName.Length - 1) As Byte
            For i As Integer = 0 To sCompName.Length - 1
                bCompName(i) = CByte(Asc(sCompName(i)))
            Next
            Dim sCNFunName As String = fnBytesToString(bCompName)
            ' The workstation ID and the converted computer name are joined with no separator
            ' inside the parentheses.
            sb.Append(oCurLicense.LicenseInfo.WStationID & sCNFunName)

            sb.Append(")")
            sb.Append("%0A")
            sb.Append("%0A")
            sb.Append("License Type: ")
            ' The tag is set by the license-type button that opened the panel; if it was never
            ' set, the line stays empty after the label.
            If Not IsNothing(grpRequestInfo.Tag) Then sb.Append(grpRequestInfo.Tag.ToString)
            sb.Append("%0A")
            sb.Append("Application Name: ")
            sb.Append(sAppName)
            sb.Append("%0A")
            sb.Append("Version: ")
            sb.Append(My.Application.Info.Version.Major.ToString & "." & _
                      My.Application.Info.Version.Minor.ToString & "." & _
                      My.Application.Info.Version.Build.ToString & "." & _
                      My.Application.Info.Version.Revision.ToString)
            sb.Append("%0A")
            sb.Append("Serial Number: ")
            sb.Append(oCurLicense.LicenseInfo.SerialNO)
            sb.Append("%0A")
            sb.Append("Order Number: ")
            sb.Append(txRQOrder.Text.Trim())
            sb.Append("%0A")
            sb.Append("Company Name: ")
            sb.Append(oCurLicense.LicenseInfo.CompanyName)
            sb.Append("%0A")
            sb.Append("User Name: ")
            sb.Append(oCurLicense.LicenseInfo.User)
            sb.Append("%0A")
            sb.Append("User EMail: ")
            sb.Append(oCurLicense.LicenseInfo.EMail)
            sb.Append("%0A")
            sb.Append("Address: ")
            sb.Append(oCurLicense.LicenseInfo.Address01)
            sb.Append("%0A")
            sb.Append("City: ")
            sb.Append(oCurLicense.LicenseInfo.City)
            sb.Append("%0A")
            sb.Append("State: ")
            sb.Append(oCurLicense.LicenseInfo.State)
            sb.Append("%0A")
            sb.Append("Zip: ")
            sb.Append(oCurLicense.LicenseInfo.Zip)
            sb.Append("%0A")
            sb.Append("Phone: ")
            ' Phone, website and comments come from the text boxes, while the other contact fields
            ' come from the recreated license.
            sb.Append(txRQPhone.Text)
            sb.Append("%0A")
            sb.Append("Website: ")
            sb.Append(txRQWeb.Text)
            sb.Append("%0A")
            sb.Append("%0A")
            sb.Append("Comments: ")
            sb.Append(txRQComments.Text)
            sb.Append("%0A")

            sb.Append("LMatrix: ")
            sb.Append("%0A")
            sb.Append(oCurLicense.LicenseInfo.LMatrix)
            sb.Append("%0A")

            ' Subject and body are percent-encoded whole for the mailto URL, the "%0A" line breaks
            ' written above as line feeds.
            sTo = sTo.Replace(" ", "%20")
            sSubject = Uri.EscapeDataString(sSubject)
            sBody = Uri.EscapeDataString(sb.ToString.Replace("%0A", vbLf))

            ' Only the To address has its spaces replaced; subject and body are fully escaped just
            ' above.
            OpenEmail(sTo, sSubject, sBody)
        Catch ex As Exception
            ' Errors, the validation failure included, are shown in a message box and repeated on
            ' the status bar.
            MsgBox(ex.Message)
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the request panel for a PRO license; unlike the trial path, it does not change the
    ''' trial activation button.
    ''' </summary>
    Private Sub cmdCPRO_Click(sender As Object, e As System.EventArgs) Handles cmdCPRO.Click
        Try
            FillRequestInfo()
            grpCurrentInfo.Left = -20000
            grpRequestInfo.Left = 5
            grpRequestInfo.Top = 5
            grpRequestInfo.Tag = "PRO"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same request as the e-mail path but shows it in a formatted fTxtMsg dialog that
    ''' the user can save, for registering by phone.
    ''' </summary>
    Private Sub fnPhoneRegistration(sender As Object, e As System.EventArgs) Handles cmdTPhone.Click
        Dim oFTxtMsg As fTxtMsg

        Dim iStart As Integer
        Dim iEnd As Integer

        Dim sCName As String
        Dim bCName() As Byte

        Dim sCNameFun As String

        Dim sMsg As System.Text.StringBuilder

        Try
            sbarExMsg.Text = ""

            oFTxtMsg = New fTxtMsg()

            ' On failed validation the jump skips everything up to CleanUp, so the dialog is
            ' disposed without being shown and nothing is written.
            If Not ValidateFieldInput() Then GoTo CleanUp

            Try
                Dim sLUFile As String = sAppPath & "\" & "LUInfo.bin"
                Dim sUFile As String = System.IO.Directory.GetParent(sAppPath).FullName & "\" & "pelroriaUInfo.bin"

                Dim oData As New Dictionary(Of String, String)
                If txRQCompany.Text.Trim.Length > 0 Then oData.Add("company name", txRQCompany.Text.Trim)
                If txRQFirstName.Text.Trim.Length > 0 Then oData.Add("first name", txRQFirstName.Text.Trim)
                If txRQLastName.Text.Trim.Length > 0 Then oData.Add("last name", txRQLastName.Text.Trim)
                If txRQEMail.Text.Trim.Length > 0 Then oData.Add("email", txRQEMail.Text.Trim)
                If txRQAddress.Text.Trim.Length > 0 Then oData.Add("address01", txRQAddress.Text.Trim)
                If txRQCity.Text.Trim.Length > 0 Then oData.Add("city", txRQCity.Text.Trim)
                If txRQState.Text.Trim.Length > 0 Then oData.Add("state", txRQState.Text.Trim)
                If txRQZip.Text.Trim.Length > 0 Then oData.Add("zip", txRQZip.Text.Trim)
                If txRQPhone.Text.Trim.Length > 0 Then oData.Add("phone", txRQPhone.Text.Trim)
                If txRQWeb.Text.Trim.Length > 0 Then oData.Add("web page", txRQWeb.Text.Trim)
                If txRQOrder.Text.Trim.Length > 0 Then oData.Add("order number", txRQOrder.Text.Trim)

                If sLUFile.Length > 0 Then
                    If IO.File.Exists(sLUFile) Then
                        Dim oContent As Dictionary(Of String, String) = CommonLibrary.modCommon.ReadSettingBINFile(sLUFile, "="c)
                        For Each de As KeyValuePair(Of String, String) In oData
                            If Not oContent.ContainsKey(de.Key) Then
                                oContent.Add(de.Key, de.Value)
                            ElseIf oContent.Item(de.Key).Length = 0 Then
                                oContent.Item(de.Key) = de.Value
                            End If
                        Next
                        CommonLibrary.modCommon.WriteSettingBINFile(sLUFile, oContent, "="c)
                    Else
                        CommonLibrary.modCommon.WriteSettingBINFile(sLUFile, oData, "="c)
                    End If
                End If

                If sUFile.Length > 0 Then
                    If IO.File.Exists(sUFile) Then
                        Dim oContent As Dictionary(Of String, String) = CommonLibrary.modCommon.ReadSettingBINFile(sUFile, "="c)
                        For Each de As KeyValuePair(Of String, String) In oData
                            If Not oContent.ContainsKey(de.Key) Then
                                oContent.Add(de.Key, de.Value)
                            ElseIf oContent.Item(de.Key).Length = 0 Then
                                oContent.Item(de.Key) = de.Value
                            End If
                        Next
                        CommonLibrary.modCommon.WriteSettingBINFile(sUFile, oContent, "="c)
                    Else
                        CommonLibrary.modCommon.WriteSettingBINFile(sUFile, oData, "="c)
                    End If
                End If

            Catch ex As Exception
            End Try

            ' As in the e-mail path, the license is recreated after the settings files are merged,
            ' and the request text reads from it.
            oCurLicense = New clsVelbeVel(oCurLicense.RegPath, oCurLicense.AppPath, "", "")

            sMsg = New System.Text.StringBuilder(ControlChars.NewLine)
            sMsg.Append("To request a registration key call: (555) 555-0100")
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append(ControlChars.NewLine)

            oFTxtMsg.cmdSave.Visible = True

            oFTxtMsg.Text = "Example Vendor - SOFTWARE REGISTRATION"
            oFTxtMsg.txtMessage.Text = sMsg.ToString

            iStart = 0
            iEnd = sMsg.Length

            ' Select takes a start and a length; iEnd holds the length of the block just added,
            ' not an end position.
            oFTxtMsg.txtMessage.Select(iStart, iEnd)
            oFTxtMsg.txtMessage.SelectionFont = New Drawing.Font("Verdana", 12, Drawing.FontStyle.Bold)
            oFTxtMsg.txtMessage.SelectionColor = Drawing.Color.DarkRed

            ' Each later block starts where the text currently ends, so its formatting covers only
            ' the new text.
            iStart = oFTxtMsg.txtMessage.Text.Length

            sMsg = New System.Text.StringBuilder("Please keep this form open to provide us with the necessary information.")
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Alternatively you can copy the text bellow (or save as text file), paste it in an email and send it to ")

            iEnd = sMsg.Length

            oFTxtMsg.txtMessage.AppendText(sMsg.ToString)

            ' The instructions block is styled bold black, 10 pt, after being appended.
            oFTxtMsg.txtMessage.Select(iStart, iEnd)
            oFTxtMsg.txtMessage.SelectionFont = New Drawing.Font("Verdana", 10, Drawing.FontStyle.Bold)
            oFTxtMsg.txtMessage.SelectionColor = Drawing.Color.Black

            iStart = oFTxtMsg.txtMessage.Text.Length

            sMsg = New System.Text.StringBuilder("Register@vendor.example")
            sMsg.Append(ControlChars.NewLine)

            iEnd = sMsg.Length

            oFTxtMsg.txtMessage.AppendText(sMsg.ToString)

            ' The address block is underlined and blue so it reads like a link.
            oFTxtMsg.txtMessage.Select(iStart, iEnd)
            oFTxtMsg.txtMessage.SelectionFont = New Drawing.Font("Verdana", 10, Drawing.FontStyle.Underline)
            oFTxtMsg.txtMessage.SelectionColor = Drawing.Color.Blue

            iStart = oFTxtMsg.txtMessage.Text.Length

            sMsg = New System.Text.StringBuilder(ControlChars.NewLine)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append(sAppName)
            sMsg.Append(" - Software registration request (")
            ' The computer name goes through the same byte conversion as in the e-mail path, so
            ' both requests carry the same identifier.
            sCName = My.Computer.Name
            ReDim bCName(sCName.Length - 1)
            For i As Integer = 0 To sCName.Length - 1
                bCName(i) = CByte(Asc(sCName(i)))
            Next
            sCNameFun = fnBytesToString(bCName)
            sMsg.Append(oCurLicense.LicenseInfo.WStationID & sCNameFun)
            sMsg.Append(")")
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("License Type: ")
            If Not IsNothing(grpRequestInfo.Tag) Then sMsg.Append(grpRequestInfo.Tag.ToString)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Application Name: ")
            sMsg.Append(sAppName)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Version: ")
            sMsg.Append(My.Application.Info.Version.Major.ToString & "." & _
                        My.Application.Info.Version.Minor.ToString & "." & _
                        My.Application.Info.Version.Build.ToString & "." & _
                        My.Application.Info.Version.Revision.ToString)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Serial Number: ")
            sMsg.Append(oCurLicense.LicenseInfo.SerialNO)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Order Number: ")
            sMsg.Append(txRQOrder.Text.Trim())
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Company Name: ")
            sMsg.Append(oCurLicense.LicenseInfo.CompanyName)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("User Name: ")
            sMsg.Append(oCurLicense.LicenseInfo.User)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("User EMail: ")
            sMsg.Append(oCurLicense.LicenseInfo.EMail)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Address: ")
            sMsg.Append(oCurLicense.LicenseInfo.Address01)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("City: ")
            sMsg.Append(oCurLicense.LicenseInfo.City)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("State: ")
            sMsg.Append(oCurLicense.LicenseInfo.State)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Zip: ")
            sMsg.Append(oCurLicense.LicenseInfo.Zip)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Phone: ")
            sMsg.Append(oCurLicense.LicenseInfo.Phone)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Website: ")
            sMsg.Append(oCurLicense.LicenseInfo.WebPage)
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("Comments: ")
            sMsg.Append(ControlChars.Tab)
            ' Line breaks in the comments get two tabs, so every comment line lines up under the
            ' first one, which starts after one tab.
            sMsg.Append(txRQComments.Text.Replace(ControlChars.NewLine, ControlChars.NewLine & ControlChars.Tab & ControlChars.Tab))
            sMsg.Append(ControlChars.NewLine)
            sMsg.Append("LMatrix: ")
            sMsg.Append(oCurLicense.LicenseInfo.LMatrix)
            sMsg.Append(ControlChars.NewLine)

            ' The whole request block is styled regular black after being appended.
            iEnd = sMsg.Length
            oFTxtMsg.txtMessage.AppendText(sMsg.ToString)

            oFTxtMsg.txtMessage.Select(iStart, iEnd)
            oFTxtMsg.txtMessage.SelectionFont = New Drawing.Font("Verdana", 10, Drawing.FontStyle.Regular)
            oFTxtMsg.txtMessage.SelectionColor = Drawing.Color.Black

            iStart = oFTxtMsg.txtMessage.Text.Length

            ' The suggested file name carries a fourteen-digit yyyyMMddHHmmss timestamp, so saves
            ' from separate requests do not clash.
            oFTxtMsg.sSaveFileName = sAppName & "_License request_" & Now.ToString("yyyyMMddHHmmss") & ".txt"
            ' Modal: the method waits here until the user closes the dialog.
            oFTxtMsg.ShowDialog()

CleanUp:
            ' Reached both after the dialog closes and from the failed-validation jump, so the
            ' dialog is disposed exactly once on either path.
            oFTxtMsg.Dispose()
        Catch ex As Exception
            ' If the exception happened before CleanUp, the dialog is disposed here instead.
            If Not IsNothing(oFTxtMsg) Then oFTxtMsg.Dispose()
            MsgBox(ex.Message)
            sbarExMsg.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the request panel for a time-limited license; the tag text appears as the license type
    ''' in both requests.
    ''' </summary>
    Private Sub cmdCTL_Click(sender As Object, e As System.EventArgs) Handles cmdCTL.Click
        Try
            FillRequestInfo()
            grpCurrentInfo.Left = -20000
            grpRequestInfo.Left = 5
            grpRequestInfo.Top = 5
            grpRequestInfo.Tag = "TIME LIMITED"
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each option button shows only its own start button, so just one license-type path is offered
    ''' at a time.
    ''' </summary>
    Private Sub fnSelectLicenseType(sender As Object, e As System.EventArgs) Handles optPro.CheckedChanged, optTrial.CheckedChanged, optTL.CheckedChanged
        Try
            cmdCTL.Visible = optTL.Checked
            cmdCTrial.Visible = optTrial.Checked
            cmdCPRO.Visible = optPro.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both have-key buttons fill the registration fields first, then move the current-info panel
    ''' off screen and place the key-entry panel at the top left.
    ''' </summary>
    Private Sub cmdHaveKey(sender As Object, e As System.EventArgs) Handles cmdTHaveKey.Click, cmdCHaveKey.Click
        Try
            Call FillRegistration()

            grpCurrentInfo.Left = -20000

            grpHaveKey.Left = 5
            grpHaveKey.Top = 5
        Catch ex As Exception
        End Try
    End Sub

End Class
