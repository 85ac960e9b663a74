Imports System.Text
Imports RegHelper

Public Class clsVelbeVel
    ''' <summary>
    ''' Numeric licence levels that GenerateKey dispatches on and LicenseType returns; inside a key
    ''' each level is identified by a separate tag (00DW, 01DW, 30DW, TLDW, PPDW, LGDW) rather than
    ''' by these numbers.
    ''' </summary>
    Public Const licDEMO As Integer = 0
    Public Const licPRO As Integer = 1
    Public Const licTEMP As Integer = 3
    Public Const licTLIMITED As Integer = 5
    Public Const licPROPLUS As Integer = 7
    Public Const licLIGHT As Integer = 9

    Public Const DemoDays As Integer = 35

    ''' <summary>
    ''' The licence levels LicenseType returns, named; each has the value of its lic* constant.
    ''' </summary>
    Public Enum ELicenseType
        DEMO = licDEMO
        PRO = licPRO
        TRIAL = licTEMP
        TimeLimited = licTLIMITED
        PROPLUS = licPROPLUS
        LIGHT = licLIGHT
    End Enum

    Private iType As Integer = 0

    ''' <summary>
    ''' Supplies the stored key, serial number, workstation ID, time-limited serial, app code and
    ''' major version that every check and generator reads; it stays Nothing after the parameterless
    ''' constructor until LicenseInfo is read.
    ''' </summary>
    Private oLInfo As clsLicenseInfo
    Private sRegPath As String = ""
    Private sAppPath As String = ""

    Public ReadOnly Property AppName() As String
        Get
            ' Resolves the display name for the app code held in the loaded licence info.
            Return Me.AppName(oLInfo.ApplicationCode)
        End Get
    End Property

    Public ReadOnly Property AppName(ByVal sAppCode As String) As String
        Get
            ' An app code not listed here yields an empty string rather than an error.
            Select Case sAppCode
                Case "IAP"
                    Return "imgAppeal Print"
                Case "PMG"
                    Return "picManager"
                Case "FHG"
                    Return "hashDigest"
                Case "PSM"
                    Return "picShow With Tunes"
            End Select
            Return ""
        End Get
    End Property

    Public ReadOnly Property LicenseType() As Integer
        Get
            Try
                ' With a three-character app code a key is 6 hash chars, a dash, the code, the
                ' 4-char tag, a dash, 4 hash chars, a dash and 8 hash chars: 6+1+3+4+1+4+1+8 = 28,
                ' so any other length cannot be a generated key.
                If oLInfo.LKey.Length <> 28 Then Return clsVelbeVel.licDEMO
                ' ValidateKEY throws when the workstation ID no longer matches this machine; the
                ' Catch below turns that into DEMO, as it does for a key that fails to regenerate
                ' identically.
                If Not ValidateKEY() Then Return clsVelbeVel.licDEMO
                ' Characters 10 to 13 hold the type tag, following the six hash characters, the
                ' dash and the three-character app code.
                Select Case oLInfo.LKey.Substring(10, 4)
                    Case "00DW"
                        Return clsVelbeVel.licDEMO
                    Case "30DW"
                        Return clsVelbeVel.licTEMP
                    Case "TLDW"
                        Return clsVelbeVel.licTLIMITED
                    Case "01DW"
                        Return clsVelbeVel.licPRO
                    Case "PPDW"
                        Return clsVelbeVel.licPROPLUS
                    Case Else
                        Return clsVelbeVel.licDEMO
                End Select
            Catch ex As Exception
                Return clsVelbeVel.licDEMO
            End Try
        End Get
    End Property

    Public ReadOnly Property LicenseLevelLabel() As String
        Get
            Try
                ' Repeats the decision logic of LicenseType with display text, so a new tag added
                ' there needs the same case here.
                If oLInfo.LKey.Length <> 28 Then Return "DEMO"
                If Not ValidateKEY() Then Return "DEMO"
                Select Case oLInfo.LKey.Substring(10, 4)
                    Case "00DW"
                        Return "DEMO"
                    Case "30DW"
                        Return "TRIAL"
                    Case "TLDW"
                        Return "TIME LIMITED"
                    Case "01DW"
                        Return "PRO"
                    Case "PPDW"
                        Return "PRO+"
                    Case Else
                        Return "DEMO"
                End Select
            Catch ex As Exception
                Return "DEMO"
            End Try
        End Get
    End Property

    Public ReadOnly Property ExpirationDate() As Date
        Get
            Dim tmExpires As DateTime
            Dim tmInstallDate As DateTime
            Try
                tmExpires = New Date
                ' Only time-limited and trial licences expire; both measure from the install date
                ' encoded in the serial number.
                Select Case LicenseType
                    Case clsVelbeVel.licTLIMITED
                        tmInstallDate = InstallDateFromSerial()
                        ' The time-limited serial is a hexadecimal count of seconds; for example
                        ' "15180" is 86400 seconds, so the licence lasts one day from install.
                        tmExpires = tmInstallDate.AddSeconds(Convert.ToInt64(oLInfo.TLSerialNO, 16))
                    Case clsVelbeVel.licTEMP
                        tmInstallDate = InstallDateFromSerial()
                        ' 43200 minutes is 30 days, so a trial expires 30 days after the install
                        ' time recorded in the serial.
                        tmExpires = tmInstallDate.AddMinutes(43200)
                    Case Else
                        ' Non-expiring levels return the default Date value, not a real expiry.
                        Return New Date
                End Select
                Return tmExpires
            Catch ex As Exception
                Throw ex
            End Try
        End Get
    End Property

    ''' <summary>
    ''' When a time-limited serial would expire on this install: the install date from the serial
    ''' number plus the time-limited serial read as hexadecimal seconds.
    ''' </summary>
    Friend ReadOnly Property ExpirationDate(ByVal sTLSerial As String) As Date
        Get
            Return InstallDateFromSerial().AddSeconds(Convert.ToInt64(sTLSerial, 16))
        End Get
    End Property

    Public ReadOnly Property DaysLeft() As Integer
        Get
            Try
                Select Case LicenseType
                    Case clsVelbeVel.licTLIMITED, clsVelbeVel.licTEMP
                        ' TotalDays is a Double narrowed to Integer by rounding to the nearest
                        ' whole number, and turns negative once the expiry has passed.
                        Return ExpirationDate.Subtract(Now).TotalDays
                    Case Else
                        Return 0
                End Select
            Catch ex As Exception
                Throw ex
            End Try
        End Get
    End Property

    Friend ReadOnly Property LicenseInfo() As clsLicenseInfo
        Get
            ' Created on demand so the property never hands back Nothing, though a licence info
            ' built this way holds none of the constructor's registry or password data.
            If IsNothing(oLInfo) Then oLInfo = New clsLicenseInfo
            Return oLInfo
        End Get
    End Property

    Public ReadOnly Property RegPath() As String
        Get
            Return sRegPath
        End Get
    End Property

    Public ReadOnly Property AppPath() As String
        Get
            Return sAppPath
        End Get
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Loads licence data from the given registry path, app path, source and password; RegPath must
    ''' be kept because NewInstall and SaveNewInstall read and write registry values under it.
    ''' </summary>
    Public Sub New(ByVal sNRegPath As String, ByVal sNAppPath As String, ByVal sNSource As String, ByVal sNPwrd As String)
        Try
            oLInfo = New clsLicenseInfo(sNRegPath, sNAppPath, sNSource, sNPwrd)
            sRegPath = sNRegPath
            sAppPath = sNAppPath
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public ReadOnly Property NewInstall() As Boolean
        Get
            Try
                ' Registry calls here choose their view by operating system bitness, matching the
                ' other registry calls in this class.
                Dim bIs64Bit As Boolean = Environment.Is64BitOperatingSystem
                Dim s As String
                Dim sID As String
                ' A missing registry path is reported as an error rather than being treated as a
                ' new install.
                If sRegPath.Length = 0 Then Throw New ApplicationException("Invalid App RegPath (168)")
                If CommonLibrary.modCommon.RegVelueExists(1548, sRegPath, "WStation ID", bIs64Bit) = True AndAlso _
                    CommonLibrary.modCommon.RegVelueExists(1548, sRegPath, "Serial Number", bIs64Bit) = True Then
                    s = CommonLibrary.modCommon.RegValueRead(1548, sRegPath, "Serial Number", bIs64Bit)
                    sID = CommonLibrary.modCommon.RegValueRead(1548, sRegPath, "WStation ID", bIs64Bit)
                    ' Or is bitwise on the two lengths, so this is True only when both the serial
                    ' and the workstation ID read back as empty strings.
                    Return (s.Length Or sID.Length) = 0
                End If
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        End Get
    End Property

    Private Function CreateSerialNo(ByVal tmInstallDate As DateTime) As String
        Try
            ' The same reference date is used by both InstallDateFromSerial methods; changing it
            ' here makes every existing serial decode to a different install date.
            Dim tmStartDate As New Date(1966, 2, 14, 23, 40, 51)
            Dim sb As New StringBuilder
            Dim tsElapsed As TimeSpan = tmInstallDate.Subtract(tmStartDate)
            ' Elapsed time is written as 6-digit days then 2-digit hours, minutes and seconds,
            ' e.g. 20000 days 3 h 5 m 9 s gives "020000030509", 12 characters.
            sb.Append(tsElapsed.Days.ToString("000000"))
            sb.Append(tsElapsed.Hours.ToString("00"))
            sb.Append(tsElapsed.Minutes.ToString("00"))
            sb.Append(tsElapsed.Seconds.ToString("00"))
            Return sb.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function CreateWStationID(ByVal sSerial As String) As String
        Dim sRet As String = ""
        Dim sSource As String = sSerial
        Dim sb As StringBuilder
        Dim sPID As String
        Dim sWStation As String
        Dim iCnt As Integer
        Dim bIs64Bit As Boolean = Environment.Is64BitOperatingSystem
        Dim iBufSize As Integer = 256
        If (bIs64Bit) Then iBufSize = 256 Else iBufSize = 512

        ' The Windows product ID ties the workstation ID to this Windows installation as well as
        ' to the machine name.
        sPID = RegHelper.RegReader.GetWindowsProuctID(iBufSize, "ProductId", "SOFTWARE\\Microsoft\\Windows NT\\CurrentVersion")
        sWStation = My.Computer.Name

        ' Any empty input would give a workstation ID that no longer identifies this install, so
        ' creation fails with an error instead.
        If sSerial.Length = 0 OrElse _
            sPID.Length = 0 OrElse _
            sWStation.Length = 0 Then Throw New ApplicationException("Workstation ID creation failure (99)")

        ' Hash input order is serial, product ID, computer name; ValidateKEY recomputes it the
        ' same way, so the order must stay fixed.
        sSource += sPID
        sSource += sWStation

        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim utf8 As New UTF8Encoding()
        Dim bytesToHash() As Byte
        sb = New StringBuilder
        Try
            bytesToHash = md5Obj.ComputeHash(utf8.GetBytes(sSource))
            sb = New StringBuilder(bytesToHash.Length)
            For iCnt = 0 To bytesToHash.Length - 1
                sb.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            ' The 16 MD5 bytes become 32 lowercase hex characters, the form compared against the
            ' stored workstation ID.
            sRet = sb.ToString.ToLower

            Return sRet
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Friend Function SaveNewInstall() As Boolean
        Try
            Dim bIs64Bit As Boolean = Environment.Is64BitOperatingSystem
            ' Existing key, serial and workstation values are blanked first so a failure part-way
            ' cannot leave an old key paired with a new serial.
            If CommonLibrary.modCommon.RegVelueExists(1548, sRegPath, "License Key", bIs64Bit) = True Then _
                CommonLibrary.modCommon.RegValueWrite(1548, sRegPath, "License Key", "", bIs64Bit)
            If CommonLibrary.modCommon.RegVelueExists(1548, sRegPath, "Serial Number", bIs64Bit) = True Then _
                CommonLibrary.modCommon.RegValueWrite(1548, sRegPath, "Serial Number", "", bIs64Bit)
            If CommonLibrary.modCommon.RegVelueExists(1548, sRegPath, "WStation ID", bIs64Bit) = True Then _
                CommonLibrary.modCommon.RegValueWrite(1548, sRegPath, "WStation ID", "", bIs64Bit)
            ' The serial is the current time encoded by CreateSerialNo, which later parsing turns
            ' back into the install date.
            Dim sSerial As String = CreateSerialNo(Now)
            If sSerial.Length = 0 Then Throw New ApplicationException("Serial Number Creation Failed (134)")
            ' The serial has to be written before the workstation ID is derived from it; if that
            ' write fails, nothing further is written and False is returned.
            If CommonLibrary.modCommon.RegValueWrite(1548, sRegPath, "Serial Number", sSerial, bIs64Bit) Then
                Dim sWID As String = CreateWStationID(sSerial)
                If sWID.Length = 0 Then Throw New ApplicationException("Workstation Creation Failed (138)")
                Return CommonLibrary.modCommon.RegValueWrite(1548, sRegPath, "WStation ID", sWID, bIs64Bit)
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function InstallDateFromSerial() As Date
        Try
            Dim iMilliseconds As Integer = 0
            Dim iDays As Integer = 0
            Dim iHours As Integer = 0
            Dim iMinutes As Integer = 0
            Dim iSeconds As Integer = 0
            Dim tmPrevDate As New Date(1966, 2, 14, 23, 40, 51)
            ' Reads the stored serial, which must have at least 12 digits laid out as
            ' CreateSerialNo writes them; a shorter or non-numeric serial throws here.
            Dim sSerial As String = oLInfo.SerialNO
            ' Reverses CreateSerialNo, e.g. "020000030509" gives the reference date plus 20000
            ' days, 3 hours, 5 minutes and 9 seconds.
            iDays = CInt(New String(sSerial.ToCharArray(0, 6)))
            iHours = CInt(New String(sSerial.ToCharArray(6, 2)))
            iMinutes = CInt(New String(sSerial.ToCharArray(8, 2)))
            iSeconds = CInt(New String(sSerial.ToCharArray(10, 2)))
            tmPrevDate = tmPrevDate.AddDays(iDays)
            tmPrevDate = tmPrevDate.AddHours(iHours)
            tmPrevDate = tmPrevDate.AddMinutes(iMinutes)
            tmPrevDate = tmPrevDate.AddSeconds(iSeconds)
            Return tmPrevDate
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function InstallDateFromSerial(ByVal sSerial As String, ByVal sPwrd As String) As Date
        Try
            ' Callers must pass an access code whose hash equals this fixed value; otherwise an
            ' exception is thrown before the serial is parsed.
            If CommonLibrary.modCommon.HashString(sPwrd) <> "E53E8134ED71D70FE6E625BACDFC9096" Then _
                Throw New ApplicationException("Invalid Access Code (262)")

            Dim iMilliseconds As Integer = 0
            Dim iDays As Integer = 0
            Dim iHours As Integer = 0
            Dim iMinutes As Integer = 0
            Dim iSeconds As Integer = 0
            Dim tmPrevDate As New Date(1966, 2, 14, 23, 40, 51)
            iDays = CInt(New String(sSerial.ToCharArray(0, 6)))
            iHours = CInt(New String(sSerial.ToCharArray(6, 2)))
            iMinutes = CInt(New String(sSerial.ToCharArray(8, 2)))
            iSeconds = CInt(New String(sSerial.ToCharArray(10, 2)))
            tmPrevDate = tmPrevDate.AddDays(iDays)
            tmPrevDate = tmPrevDate.AddHours(iHours)
            tmPrevDate = tmPrevDate.AddMinutes(iMinutes)
            tmPrevDate = tmPrevDate.AddSeconds(iSeconds)
            Return tmPrevDate
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function GenerateDEMO(Optional ByVal sNAppCode As String = "") As String
        Dim tmStartDate As New Date(2000, 11, 8, 10, 20, 42)
        Dim sb As New Text.StringBuilder
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte
        Dim utf8 As New UTF8Encoding()
        Dim oName As New StringBuilder
        Dim iCnt As Integer = 0

        Try
            ' A demo key hashes only the time from its own reference date to the install time, so
            ' it depends on the install and the app code but not on the workstation or version.
            Dim tsElapsed As TimeSpan = InstallDateFromSerial().Subtract(tmStartDate)
            sb.Append(tsElapsed.Days.ToString("000000"))
            sb.Append(tsElapsed.Hours.ToString("00"))
            sb.Append(tsElapsed.Minutes.ToString("00"))
            sb.Append(tsElapsed.Seconds.ToString("00"))
            bytesToHash = md5Obj.ComputeHash(utf8.GetBytes(sb.ToString))

            oName = New StringBuilder
            ' Hash bytes 0 to 2 form the first 6 hex characters; bytes 3 to 4 and 5 to 8 fill the
            ' later groups, so 9 of the 16 MD5 bytes appear in a key.
            For iCnt = 0 To 2
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            ' An empty app code argument falls back to the code in the loaded licence info, which
            ' is what ValidateKEY relies on.
            If sNAppCode.Length = 0 Then
                oName.Append(oLInfo.ApplicationCode)
            Else
                oName.Append(sNAppCode)
            End If

            ' The tag carries the trailing dash, giving the layout that LicenseType reads at index
            ' 10.
            oName.Append("00DW-")
            For iCnt = 3 To 4
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            For iCnt = 5 To 8
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            ' Uppercasing also uppercases the app code, so keys compare equal only in upper case.
            Return oName.ToString.ToUpper
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GeneratePRO(Optional ByVal sNAppCode As String = "") As String
        ' Each key type measures from a different reference date, so the same install produces
        ' unrelated hashes for different types.
        Dim tmStartDate As New Date(1963, 7, 2, 14, 58, 21)
        Dim sb As New Text.StringBuilder
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte
        Dim utf8 As New UTF8Encoding()
        Dim oName As New StringBuilder
        Dim iCnt As Integer = 0

        Try
            Dim tsElapsed As TimeSpan = InstallDateFromSerial().Subtract(tmStartDate)
            sb.Append(tsElapsed.Days.ToString("000000"))
            sb.Append(tsElapsed.Hours.ToString("00"))
            sb.Append(tsElapsed.Minutes.ToString("00"))
            sb.Append(tsElapsed.Seconds.ToString("00"))
            ' Appending the major version and workstation ID makes a PRO key valid only for this
            ' machine and this major version.
            sb.Append(oLInfo.AppMajorVer)
            sb.Append(oLInfo.WStationID)
            bytesToHash = md5Obj.ComputeHash(utf8.GetBytes(sb.ToString))

            oName = New StringBuilder
            For iCnt = 0 To 2
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            If sNAppCode.Length = 0 Then
                oName.Append(oLInfo.ApplicationCode)
            Else
                oName.Append(sNAppCode)
            End If
            oName.Append("01DW-")
            For iCnt = 3 To 4
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            For iCnt = 5 To 8
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            Return oName.ToString.ToUpper
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GeneratePROplus(Optional ByVal sNAppCode As String = "") As String
        ' Built exactly like a PRO key apart from this reference date and the PPDW tag.
        Dim tmStartDate As New Date(1939, 2, 26, 19, 32, 15)
        Dim sb As New Text.StringBuilder
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte
        Dim utf8 As New UTF8Encoding()
        Dim oName As New StringBuilder
        Dim iCnt As Integer = 0

        Try
            Dim tsElapsed As TimeSpan = InstallDateFromSerial().Subtract(tmStartDate)
            sb.Append(tsElapsed.Days.ToString("000000"))
            sb.Append(tsElapsed.Hours.ToString("00"))
            sb.Append(tsElapsed.Minutes.ToString("00"))
            sb.Append(tsElapsed.Seconds.ToString("00"))
            sb.Append(oLInfo.AppMajorVer)
            sb.Append(oLInfo.WStationID)
            bytesToHash = md5Obj.ComputeHash(utf8.GetBytes(sb.ToString))

            oName = New StringBuilder
            For iCnt = 0 To 2
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            If sNAppCode.Length = 0 Then
                oName.Append(oLInfo.ApplicationCode)
            Else
                oName.Append(sNAppCode)
            End If
            oName.Append("PPDW-")
            For iCnt = 3 To 4
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            For iCnt = 5 To 8
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            Return oName.ToString.ToUpper
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Produces the trial key for the given app code, returning an empty string on any failure.
    ''' </summary>
    Friend Function ActivateTrial(ByVal sAppCode As String) As String
        Try
            Return GenerateTEMP(sAppCode)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function GenerateTEMP(Optional ByVal sNAppCode As String = "") As String
        Try
            Dim tmStartDate As New Date(2011, 3, 17, 18, 15, 25)
            Dim sb As New StringBuilder("")
            Dim bytesToHash() As Byte
            Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim utf8 As New UTF8Encoding()
            Dim oName As New StringBuilder
            Dim iCnt As Integer = 0

            ' The elapsed time uses the trial's own reference date, while the serial itself is
            ' also hashed below.
            Dim tsElapsed As TimeSpan = InstallDateFromSerial().Subtract(tmStartDate)
            ' No trial key is produced when the install date recorded in the serial lies more than
            ' 40 days after the current time.
            If InstallDateFromSerial.Subtract(Now).TotalDays > 40 Then _
                Return ""
            ' Trial keys hash the raw serial, the elapsed time, the version and the workstation
            ' ID, in that order.
            sb.Append(oLInfo.SerialNO)
            sb.Append(tsElapsed.Days.ToString("000000"))
            sb.Append(tsElapsed.Hours.ToString("00"))
            sb.Append(tsElapsed.Minutes.ToString("00"))
            sb.Append(tsElapsed.Seconds.ToString("00"))
            sb.Append(oLInfo.AppMajorVer)
            sb.Append(oLInfo.WStationID)

            bytesToHash = md5Obj.ComputeHash(utf8.GetBytes(sb.ToString))

            oName = New StringBuilder
            For iCnt = 0 To 2
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            If sNAppCode.Length = 0 Then
                oName.Append(oLInfo.ApplicationCode)
            Else
                oName.Append(sNAppCode)
            End If
            oName.Append("30DW-")
            For iCnt = 3 To 4
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            For iCnt = 5 To 8
                oName.Append(bytesToHash(iCnt).ToString("X2"))
            Next
            Return oName.ToString.ToUpper
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Time-limited keys hash no elapsed time; the time-limited serial carries the duration
    ''' instead, so changing that serial changes the key.
    ''' </summary>
    Private Function GenerateTIMELIMIT(ByVal sNewTLSerial As String, Optional ByVal sNAppCode As String = "") As String
        Try
            Dim sb As New Text.StringBuilder
            Dim byteHash() As Byte = {}
            Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim utf8 As New UTF8Encoding()
            Dim oName As New StringBuilder
            Dim iCnt As Integer = 0

            sb.Append(oLInfo.SerialNO)
            ' An empty argument means the time-limited serial already stored in the licence info
            ' is used.
            If sNewTLSerial.Length = 0 Then
                sb.Append(oLInfo.TLSerialNO)
            Else
                sb.Append(sNewTLSerial)
            End If
            sb.Append(oLInfo.AppMajorVer)
            sb.Append(oLInfo.WStationID)
            byteHash = md5Obj.ComputeHash(utf8.GetBytes(sb.ToString))

            oName = New StringBuilder
            For iCnt = 0 To 2
                oName.Append(byteHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            If sNAppCode.Length = 0 Then
                oName.Append(oLInfo.ApplicationCode)
            Else
                oName.Append(sNAppCode)
            End If
            oName.Append("TLDW-")
            For iCnt = 3 To 4
                oName.Append(byteHash(iCnt).ToString("X2"))
            Next
            oName.Append("-")
            For iCnt = 5 To 8
                oName.Append(byteHash(iCnt).ToString("X2"))
            Next
            Return oName.ToString.ToUpper
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Dispatches on the numeric level; LIGHT and unknown levels produce an empty string, which
    ''' cannot match a 28-character key.
    ''' </summary>
    Private Function GenerateKey(ByVal iType As Integer, ByVal sNTLSerial As String, Optional ByVal sNAppCode As String = "") As String
        Try
            Select Case iType
                Case clsVelbeVel.licLIGHT
                    Return ""
                Case clsVelbeVel.licDEMO
                    Return GenerateDEMO(sNAppCode)
                Case clsVelbeVel.licTEMP
                    Return GenerateTEMP(sNAppCode)
                Case clsVelbeVel.licPRO
                    Return GeneratePRO(sNAppCode)
                Case clsVelbeVel.licPROPLUS
                    Return GeneratePROplus(sNAppCode)
                Case clsVelbeVel.licTLIMITED
                    Return GenerateTIMELIMIT(sNTLSerial, sNAppCode)
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function CreateNewKey(ByVal iType As Integer, ByVal sPWrd As String) As String
        Try
            ' Only a caller with the matching access code gets a key; a failed check returns an
            ' empty string rather than throwing.
            If CommonLibrary.modCommon.HashString(sPWrd) <> "E53E8134ED71D70FE6E625BACDFC9096" Then _
                Throw New ApplicationException("Access Validation Failed (484)")
            ' Uses the stored app code and, for time-limited keys, the stored time-limited serial.
            Return GenerateKey(iType, "")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function ValidateKEY() As Boolean
        Try
            Dim bRet As Boolean = False
            ' The stored workstation ID must still match one rebuilt from this machine's product
            ' ID and name, so a key copied to another computer fails here.
            If oLInfo.WStationID <> CreateWStationID(oLInfo.SerialNO) Then _
                Throw New ApplicationException("License Validation FAILED (368)")
            ' The stored key must equal the key regenerated for the stored licence type, character
            ' for character.
            bRet = (oLInfo.LKey = GenerateKey(oLInfo.RegLKType, ""))
            Return bRet
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function ValidateNewKEY(ByVal sNewKey As String, ByVal sNAppCode As String, Optional ByVal sTLSerial As String = "") As Boolean
        Dim bRet As Boolean = False
        Try
            ' Checks the workstation binding before looking at the candidate key.
            If oLInfo.WStationID <> CreateWStationID(oLInfo.SerialNO) Then _
                Throw New ApplicationException("License Validation FAILED (368)")
            Dim iType As Integer = 0
            ' Any length other than 28 fails at once, before a key is generated.
            If sNewKey.Length <> 28 Then Return False
            ' A tag not listed leaves the level at 0, so the candidate is compared against a DEMO
            ' key.
            Select Case sNewKey.Substring(10, 4)
                Case "TLDW"
                    iType = licTLIMITED
                Case "01DW"
                    iType = licPRO
                Case "00DW"
                    iType = licDEMO
                Case "30DW"
                    iType = licTEMP
                Case "PPDW"
                    iType = licPROPLUS
                Case "LGDW"
                    iType = licLIGHT
            End Select

            ' The candidate is accepted only if it equals the key regenerated from this install's
            ' data for the given app code and time-limited serial.
            bRet = (sNewKey = GenerateKey(iType, sTLSerial, sNAppCode))
            Return bRet
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
