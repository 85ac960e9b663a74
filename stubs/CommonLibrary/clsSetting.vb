' Stand-in for the maker's CommonLibrary: one "name<separator>value" line. The name is trimmed and
' lower-cased, as its callers match it ("serial number"); the value is kept as written.
Public Class clsSetting
    Private sName As String = ""
    Private sValue As String = ""

    Public Sub New(ByVal sLine As String, ByVal cSeparator As Char)
        Dim iAt As Integer = sLine.IndexOf(cSeparator)
        If iAt < 0 Then Return
        sName = sLine.Substring(0, iAt).Trim.ToLower
        sValue = sLine.Substring(iAt + 1).TrimEnd(ControlChars.Cr)
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return sName
        End Get
    End Property

    Public ReadOnly Property Value As String
        Get
            Return sValue
        End Get
    End Property
End Class
