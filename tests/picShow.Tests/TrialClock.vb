Imports velbeVel

''' <summary>
''' Run as "faketime -f -31d mono picShow.Tests.exe install regPath appPath": records a new install
''' as License.Register does, at the time the clock gives it, so that a test can activate a trial
''' whose 30 days are over by now.
''' </summary>
Module TrialClock
    Sub Main(ByVal args() As String)
        If args.Length = 3 AndAlso args(0) = "install" Then Call New clsVelbeVel(args(1), args(2), "", "").SaveNewInstall()
    End Sub
End Module
