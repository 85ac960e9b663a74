' Stand-in for the maker's RegHelper library, which is not in the repo: reads the Windows product
' id from the local machine's registry. A machine with none (Linux) answers with its own machine
' id from /etc/machine-id, so that the workstation id can still be made.
Imports Microsoft.Win32

Public Class RegReader

    Public Shared Function GetWindowsProuctID(ByVal iBufferSize As Integer, ByVal sValueName As String, ByVal sKeyPath As String) As String
        Try
            Using oKey As RegistryKey = Registry.LocalMachine.OpenSubKey(sKeyPath)
                If oKey IsNot Nothing AndAlso oKey.GetValue(sValueName) IsNot Nothing Then Return oKey.GetValue(sValueName).ToString
            End Using
        Catch ex As Exception
        End Try
        If IO.File.Exists("/etc/machine-id") Then Return IO.File.ReadAllText("/etc/machine-id").Trim
        Return ""
    End Function

End Class
