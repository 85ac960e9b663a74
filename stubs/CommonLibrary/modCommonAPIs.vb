' Stand-in for the maker's CommonLibrary: the cursor calls that wrapped user32 on Windows, done
' with Windows Forms' Cursor.Position, since this host has no user32.
Public Module modCommonAPIs

    Public Structure IJPOINT
        Public X As Integer
        Public Y As Integer

        Public Sub New(ByVal iX As Integer, ByVal iY As Integer)
            X = iX
            Y = iY
        End Sub
    End Structure

    Public Function GetCursorPos(ByRef ptPoint As IJPOINT) As Boolean
        ptPoint.X = Cursor.Position.X
        ptPoint.Y = Cursor.Position.Y
        Return True
    End Function

    Public Function SetCursorPos(ByVal iX As Integer, ByVal iY As Integer) As Boolean
        Cursor.Position = New Point(iX, iY)
        Return True
    End Function

End Module
