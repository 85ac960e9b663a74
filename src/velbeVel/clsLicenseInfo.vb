' Holds the registration details of one installed application and fills them from one of two
' sources, chosen by the constructor. Given a registry path and application path, it reads key,
' serial and workstation values from the registry, derives the license type from the key text,
' takes the version from the running assembly, and takes contact fields from two settings files.
' Given a source string and access code, it checks the code against a stored hash and then sets
' workstation, serial, code, version and time-limited serial from name=value lines. LMatrix is the
' only settable property, and ApplicationCode can cache a value derived from the key.
Imports CommonLibrary
Imports CommonLibrary.modCommon
Imports System.Text
Imports RegHelper

Public Class clsLicenseInfo
    ''' <summary>
    ''' Every string field starts empty, so a value no source supplies reads back as an empty
    ''' string, and the Length checks below stay valid.
    ''' </summary>
    Private sRLKey As String = ""
    Private iRegLType As Integer = 0
    Private sRCompanyName As String = ""
    Private sRAddress01 As String = ""
    Private sRAddress02 As String = ""
    Private sRCity As String = ""
    Private sRState As String = ""
    Private sRZip As String = ""
    Private sRFirst As String = ""
    Private sRLast As String = ""
    Private sREMail As String = ""
    Private sRPhone As String = ""
    Private sRHomePage As String = ""
    Private sRSerialNo As String = ""
    Private sRTLSerialNoHex As String = ""
    Private sAppCode As String = ""
    Private sAppVer As String = ""
    Private sRWinID As String = ""
    Private sRWStationID As String = ""
    Private sPCName As String = ""
    Private sRLMatrix As String = ""
#Region "Property Declarations"

    Public ReadOnly Property LKey As String
        Get
            Return sRLKey
        End Get
    End Property

    Friend ReadOnly Property RegLKType As Integer
        Get
            Return iRegLType
        End Get
    End Property

    Public ReadOnly Property CompanyName As String
        Get
            Return sRCompanyName
        End Get
    End Property

    Public ReadOnly Property Address01 As String
        Get
            Return sRAddress01
        End Get
    End Property

    Public ReadOnly Property Address02 As String
        Get
            Return sRAddress02
        End Get
    End Property

    Public ReadOnly Property City As String
        Get
            Return sRCity
        End Get
    End Property

    Public ReadOnly Property State As String
        Get
            Return sRState
        End Get
    End Property

    Public ReadOnly Property Zip As String
        Get
            Return sRZip
        End Get
    End Property

    ''' <summary>
    ''' Lines are joined with CRLF and empty company or address parts are skipped, but the city,
    ''' state and zip line is always appended; with all parts empty the result is ", " followed by a
    ''' space.
    ''' </summary>
    Public ReadOnly Property Company As String
        Get
            Dim oSB As New StringBuilder("")
            If CompanyName.Length > 0 Then oSB.Append(CompanyName & vbCrLf)
            If Address01.Length > 0 Then oSB.Append(Address01 & vbCrLf)
            If Address02.Length > 0 Then oSB.Append(Address02 & vbCrLf)
            oSB.Append(City & ", " & State & " " & Zip)
            Return oSB.ToString
        End Get
    End Property

    Public ReadOnly Property FirstName As String
        Get
            Return sRFirst
        End Get
    End Property

    Public ReadOnly Property LastName As String
        Get
            Return sRLast
        End Get
    End Property

    Public ReadOnly Property User As String
        Get
            Return FirstName & " " & LastName
        End Get
    End Property

    Public ReadOnly Property EMail As String
        Get
            Return sREMail
        End Get
    End Property

    Public ReadOnly Property Phone As String
        Get
            Return sRPhone
        End Get
    End Property

    Public ReadOnly Property WebPage As String
        Get
            Return sRHomePage
        End Get
    End Property

    Public ReadOnly Property SerialNO As String
        Get
            Return sRSerialNo
        End Get
    End Property

    Public ReadOnly Property TLSerialNO As String
        Get
            Return sRTLSerialNoHex
        End Get
    End Property

    Public ReadOnly Property ApplicationCode As String
        Get
            ' On first read, fills sAppCode from characters 7 to 9 (zero-based) of a 28-character
            ' key and keeps it; a key of any other length leaves it empty. Once set here or by
            ' LoadFromString, the stored value is returned as is.
            If sAppCode.Length = 0 AndAlso LKey.Length = 28 Then
                sAppCode = LKey.Substring(7, 3)
            End If
            Return sAppCode
        End Get
    End Property

    Public ReadOnly Property AppVersion As String
        Get
            Return sAppVer
        End Get
    End Property

    Public ReadOnly Property AppMajorVer As String
        Get
            ' Keeps the text before the first dot, so "12.3" gives "12"; a version without a dot
            ' is returned whole.
            If sAppVer.IndexOf("."c) > -1 Then
                Return sAppVer.Substring(0, sAppVer.IndexOf("."c))
            End If
            Return sAppVer
        End Get
    End Property

    Public ReadOnly Property WinID As String
        Get
            Return sRWinID
        End Get
    End Property

    Public ReadOnly Property WStationID As String
        Get
            Return sRWStationID
        End Get
    End Property

    Public ReadOnly Property RPCName As String
        Get
            Return sPCName
        End Get
    End Property

    Public Property LMatrix As String
        Get
            Return sRLMatrix
        End Get
        Set(value As String)
            sRLMatrix = value
        End Set
    End Property

#End Region
#Region "Private Methods"

    ''' <summary>
    ''' Each registry value is read in its own Try that swallows failures and leaves that field
    ''' empty, so one missing value does not stop the load, whereas an empty path or a failure in
    ''' the product ID lookup is rethrown to the caller.
    ''' </summary>
    Private Sub LoadFromRegistry(RegistryPath As String, sAppPath As String)
        Dim bx64Machine As Boolean
        Dim exReg As Exception, exType As Exception, exSNo As Exception, exLMatrix As Exception, exWSID As Exception
        Dim iWinVerNo As Integer
        Try
            bx64Machine = System.Environment.Is64BitOperatingSystem
            If RegistryPath.Length = 0 Then Throw New ApplicationException("Invalid Registry Path (813)")
            sRLKey = ""
            Try
                sRLKey = RegValueRead(1548, RegistryPath, "License Key", bx64Machine)
            Catch exReg
            End Try
            Dim sType As String
            ' The type segment is characters 10 to 13, so a 28-character key whose segment is
            ' "TLDW" gives type 5. A key of another length or an unlisted segment leaves iRegLType
            ' at its current value.
            If sRLKey.Length = 28 Then
                sType = sRLKey.Substring(10, 4)
                If "TLDW" = sType Then
                    iRegLType = 5
                ElseIf "01DW" = sType Then
                    iRegLType = 1
                ElseIf "00DW" = sType Then
                    iRegLType = 0
                ElseIf "30DW" = sType Then
                    iRegLType = 3
                ElseIf "PPDW" = sType Then
                    iRegLType = 7
                ElseIf "LGDW" = sType Then
                    iRegLType = 9
                End If

            End If

            sRSerialNo = ""
            Try
                sRSerialNo = RegValueRead(1548, RegistryPath, "Serial Number", bx64Machine)
            Catch exSNo
            End Try

            sRTLSerialNoHex = ""
            ' The time-limited serial is read only for type 5 and stays empty for every other
            ' type.
            If RegLKType = 5 Then
                Try
                    sRTLSerialNoHex = RegValueRead(1548, RegistryPath, "Time Limited Serial Number", bx64Machine)
                Catch exType
                End Try
            End If

            sRLMatrix = ""
            Try
                If LMatrix.Length > 0 Then _
                sRLMatrix = RegValueRead(1548, RegistryPath, "LicenseMatrix", bx64Machine)
            Catch exLMatrix
            End Try


            ' Major and minor versions come from the running assembly, not the registry: version
            ' 4.2.x.x gives "4.2".
            sAppVer = My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
            sRWStationID = ""
            Try
                sRWStationID = RegValueRead(1548, RegistryPath, "WStation ID", bx64Machine)
            Catch exWSID
            End Try

            ' Order matters here. ReadBINFile only fills fields that are still empty, so values
            ' from LUInfo.bin in the application folder win, and the parent folder's file only
            ' fills the gaps.
            ReadBINFile(sAppPath, False)
            ReadBINFile(sAppPath, True)

            Try
                If bx64Machine Then
                    iWinVerNo = 256
                Else
                    iWinVerNo = 512
                End If
                ' If the lookup returns an empty string, the same key is read again through
                ' RegValueRead; an exception from either read is rethrown.
                sRWinID = RegReader.GetWindowsProuctID(iWinVerNo, "ProductId", "SOFTWARE\\Microsoft\\Windows NT\\CurrentVersion")
                If sRWinID.Length = 0 Then sRWinID = RegValueRead(1548, "SOFTWARE\\Microsoft\\Windows NT\\CurrentVersion", "Productid", bx64Machine)

            Catch ex As Exception
                Throw ex
            End Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' When bParent is false, this reads LUInfo.bin inside sAppPath; when true, it reads
    ''' pelroriaUInfo.bin in the folder above sAppPath.
    ''' </summary>
    Private Sub ReadBINFile(sAppPath As String, bParent As Boolean)
        Dim sBINFile As String, dInfo As Dictionary(Of String, String), sDir As String

        Try
            If bParent Then
                sDir = IO.Directory.GetParent(sAppPath).FullName
                sBINFile = sDir & "\pelroriaUInfo.bin"
            Else
                sBINFile = sAppPath & "\LUInfo.bin"
            End If
            ' Any exception from locating or reading the file is swallowed and leaves the fields
            ' as they were.
            dInfo = ReadSettingBINFile(sBINFile, "="c)

            For Each oP As KeyValuePair(Of String, String) In dInfo
                ' Keys are lowercased before matching, values are trimmed, and unknown keys are
                ' ignored; a field is set only while it is still empty, so a repeated key does not
                ' overwrite it.
                Select Case oP.Key.ToLower
                    Case "company name"
                        If sRCompanyName.Length = 0 Then sRCompanyName = oP.Value.Trim()
                    Case "address01"
                        If sRAddress01.Length = 0 Then sRAddress01 = oP.Value.Trim()
                    Case "address02"
                        If sRAddress02.Length = 0 Then sRAddress02 = oP.Value.Trim()
                    Case "city"
                        If sRCity.Length = 0 Then sRCity = oP.Value.Trim()
                    Case "state"
                        If sRState.Length = 0 Then sRState = oP.Value.Trim()
                    Case "zip"
                        If sRZip.Length = 0 Then sRZip = oP.Value.Trim()
                    Case "first name"
                        If sRFirst.Length = 0 Then sRFirst = oP.Value.Trim()
                    Case "last name"
                        If sRLast.Length = 0 Then sRLast = oP.Value.Trim()
                    Case "email"
                        If sREMail.Length = 0 Then sREMail = oP.Value.Trim()
                    Case "phone"
                        If sRPhone.Length = 0 Then sRPhone = oP.Value.Trim()
                    Case "web page"
                        If sRHomePage.Length = 0 Then sRHomePage = oP.Value.Trim()
                End Select
            Next

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Errors, including a rejected access code, are swallowed here, so the constructor returns an
    ''' object with empty fields rather than throwing.
    ''' </summary>
    Private Sub LoadFromString(ByVal sSource As String, sPwrd As String)
        Dim slSource As List(Of String), oSetting As clsSetting
        Try
            ' Nothing is parsed unless HashString of the access code equals the stored value.
            If HashString(sPwrd) <> "E53E8134ED71D70FE6E625BACDFC9096" Then Throw New ApplicationException("Invalid Access Code (907)")

            slSource = New List(Of String)(sSource.Split(vbLf))
            For Each s As String In slSource
                oSetting = New clsSetting(s, "="c)

                ' Names are compared exactly as clsSetting returns them, with no lowercasing as in
                ' ReadBINFile; unmatched lines are ignored, and a later line with the same name
                ' overwrites an earlier one.
                Select Case oSetting.Name
                    Case "workstation id" : sRWStationID = oSetting.Value
                    Case "serial number" : sRSerialNo = oSetting.Value
                    Case "application code" : sAppCode = oSetting.Value
                    Case "version" : sAppVer = oSetting.Value
                    Case "tl serial" : sRTLSerialNoHex = oSetting.Value
                End Select
            Next
        Catch
        End Try
    End Sub
#End Region
#Region "Constructors"

    ''' <summary>
    ''' The registry source is used when both the registry path and the application path are
    ''' non-empty. Otherwise both the source string and the access code must be non-empty, or an
    ''' ApplicationException is thrown.
    ''' </summary>
    Public Sub New(sNRegPath As String, sNAppPath As String, sNSource As String, sNPwrd As String)

        Try
            If sNRegPath.Length > 0 AndAlso sNAppPath.Length > 0 Then
                LoadFromRegistry(sNRegPath, sNAppPath)
            ElseIf sNSource.Length > 0 AndAlso sNPwrd.Length > 0 Then
                LoadFromString(sNSource, sNPwrd)
            Else
                Throw New ApplicationException("Invalid Creation Arguments (591)")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads nothing and leaves every field at its empty default.
    ''' </summary>
    Public Sub New()

    End Sub
#End Region

End Class
