' Stand-in for the maker's shared library CommonLibrary, which is not in the repo and which no
' registry serves: the members of modCommon that the parts call, written from their callers.
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Public Module modCommon

    ''' <summary>
    ''' The registry hives the callers name by number; 1548 is the local machine.
    ''' </summary>
    Public Enum RegHive
        LocalMachine = 1548
    End Enum

    Public Function TempFolder() As String
        Return Path.GetTempPath()
    End Function

    ''' <summary>
    ''' Full path of a file named sPrefix plus a number in sFolder that does not exist yet, or ""
    ''' when the folder is missing or every number is taken.
    ''' </summary>
    Public Function fnGetNextFreeFileName(ByVal sPrefix As String, ByVal sFolder As String, ByVal sExtension As String) As String
        If Not Directory.Exists(sFolder) Then Return ""
        For i As Integer = 0 To 9999
            Dim sFile As String = Path.Combine(sFolder, sPrefix & i.ToString("0000") & "." & sExtension.TrimStart("."c))
            If Not File.Exists(sFile) Then Return sFile
        Next
        Return ""
    End Function

    Public Function Degrees2Radians(ByVal dDegrees As Double) As Double
        Return dDegrees * Math.PI / 180.0
    End Function

    ''' <summary>
    ''' Upper-case hexadecimal MD5 of the text's UTF-8 bytes: 32 digits.
    ''' </summary>
    Public Function HashString(ByVal sText As String) As String
        Using oMD5 As New System.Security.Cryptography.MD5CryptoServiceProvider()
            Dim sb As New StringBuilder()
            For Each b As Byte In oMD5.ComputeHash(Encoding.UTF8.GetBytes(sText))
                sb.Append(b.ToString("X2"))
            Next
            Return sb.ToString
        End Using
    End Function

    ''' <summary>
    ''' Reads name/value lines split at the first separator. A missing file gives an empty
    ''' dictionary; a later line with the same name wins.
    ''' </summary>
    Public Function ReadSettingBINFile(ByVal sPath As String, ByVal cSeparator As Char) As Dictionary(Of String, String)
        Dim dSettings As New Dictionary(Of String, String)
        If Not File.Exists(sPath) Then Return dSettings
        For Each sLine As String In File.ReadAllLines(sPath, Encoding.UTF8)
            Dim oSetting As New clsSetting(sLine, cSeparator)
            If oSetting.Name.Length > 0 Then dSettings(oSetting.Name) = oSetting.Value
        Next
        Return dSettings
    End Function

    Public Function WriteSettingBINFile(ByVal sPath As String, ByVal dSettings As Dictionary(Of String, String), ByVal cSeparator As Char) As Boolean
        Dim sb As New StringBuilder()
        For Each oP As KeyValuePair(Of String, String) In dSettings
            sb.Append(oP.Key & cSeparator & oP.Value & vbCrLf)
        Next
        File.WriteAllText(sPath, sb.ToString, Encoding.UTF8)
        Return True
    End Function

    ''' <summary>
    ''' The file's lines keyed by line number, counted from iFirstLine. bSkipBlank leaves out
    ''' lines that are empty or white space.
    ''' </summary>
    Public Function ReadFileLines(ByVal sPath As String, ByVal bSkipBlank As Boolean, ByVal iFirstLine As Integer) As SortedDictionary(Of Integer, String)
        Dim oLines As New SortedDictionary(Of Integer, String)
        Dim iLine As Integer = iFirstLine
        For Each sLine As String In File.ReadAllLines(sPath)
            If Not (bSkipBlank AndAlso sLine.Trim.Length = 0) Then oLines.Add(iLine, sLine)
            iLine += 1
        Next
        Return oLines
    End Function

    ''' <summary>
    ''' Writes the text, replacing the file when bReplace is set and appending otherwise; iEncoding
    ''' 1 is UTF-8, anything else ASCII. Returns the message to show the user.
    ''' </summary>
    Public Function WriteTextFile(ByVal sPath As String, ByVal sText As String, ByVal bReplace As Boolean, ByVal iEncoding As Integer) As String
        Try
            Dim oEncoding As Encoding = If(iEncoding = 1, Encoding.UTF8, Encoding.ASCII)
            If bReplace Then
                File.WriteAllText(sPath, sText, oEncoding)
            Else
                File.AppendAllText(sPath, sText, oEncoding)
            End If
            Return "File saved: " & sPath
        Catch ex As Exception
            Return "File not saved: " & ex.Message
        End Try
    End Function

    Private Function OpenHive(ByVal eHive As RegHive, ByVal bIs64 As Boolean) As RegistryKey
        Select Case eHive
            Case RegHive.LocalMachine
                Return RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, If(bIs64, RegistryView.Registry64, RegistryView.Registry32))
            Case Else
                Throw New ArgumentException("Unknown registry hive " & CInt(eHive).ToString)
        End Select
    End Function

    ''' <summary>
    ''' The value as text, or "" when the key or the value does not exist.
    ''' </summary>
    Public Function RegValueRead(ByVal eHive As RegHive, ByVal sKeyPath As String, ByVal sName As String, ByVal bIs64 As Boolean) As String
        Using oHive As RegistryKey = OpenHive(eHive, bIs64)
            Using oKey As RegistryKey = oHive.OpenSubKey(sKeyPath)
                If oKey Is Nothing Then Return ""
                Dim oValue As Object = oKey.GetValue(sName)
                If oValue Is Nothing Then Return ""
                Return oValue.ToString
            End Using
        End Using
    End Function

    Public Function RegValueWrite(ByVal eHive As RegHive, ByVal sKeyPath As String, ByVal sName As String, ByVal sValue As String, ByVal bIs64 As Boolean) As Boolean
        Using oHive As RegistryKey = OpenHive(eHive, bIs64)
            Using oKey As RegistryKey = oHive.CreateSubKey(sKeyPath)
                oKey.SetValue(sName, sValue)
                Return True
            End Using
        End Using
    End Function

    Public Function RegVelueExists(ByVal eHive As RegHive, ByVal sKeyPath As String, ByVal sName As String, ByVal bIs64 As Boolean) As Boolean
        Using oHive As RegistryKey = OpenHive(eHive, bIs64)
            Using oKey As RegistryKey = oHive.OpenSubKey(sKeyPath)
                Return oKey IsNot Nothing AndAlso oKey.GetValue(sName) IsNot Nothing
            End Using
        End Using
    End Function

End Module
