''' <summary>
''' Answers the modal dialogs a test's code opens: each step waits for an open form that it
''' recognises and acts on it (a click, a close), from a Windows Forms timer that ticks inside the
''' dialog's own message loop. Forms still open after the time limit are closed, and a loop of
''' Application.Run is ended, so a test fails instead of hanging.
''' </summary>
Friend Class DialogDriver
    Implements IDisposable

    Private ReadOnly oTimer As New Timer With {.Interval = 50}
    Private ReadOnly oSteps As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly tmStart As Date = Now
    Public ReadOnly Seen As New List(Of String)

    Public Sub New()
        AddHandler oTimer.Tick, AddressOf Tick
        oTimer.Start()
    End Sub

    Public Function Answer(Of T As Form)(ByVal oAct As Action(Of T)) As DialogDriver
        Return Answer(Function(f) f.GetType Is GetType(T), Sub(f) oAct(CType(f, T)))
    End Function

    Public Function Answer(ByVal fIs As Func(Of Form, Boolean), ByVal oAct As Action(Of Form)) As DialogDriver
        oSteps.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(fIs, oAct))
        Return Me
    End Function

    ''' <summary>Clicks the button of a MsgBox whose text, without its mnemonic, is sButton.</summary>
    Public Function AnswerMessageBox(ByVal sButton As String) As DialogDriver
        Return Answer(Function(f) f.GetType.Name = "MessageBoxForm",
                      Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = sButton).PerformClick())
    End Function

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
            If oSteps.Count > 0 AndAlso oForm.Visible AndAlso oSteps(0).Key(oForm) Then
                Dim oAct As Action(Of Form) = oSteps(0).Value
                oSteps.RemoveAt(0)
                Seen.Add(oForm.GetType.Name)
                ' Run from the message loop, not inside Tick, so that the timer goes on ticking in
                ' any dialog the action opens.
                oForm.BeginInvoke(oAct, oForm)
                Return
            End If
        Next
        If Now.Subtract(tmStart).TotalSeconds > 30 Then
            For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList
                Seen.Add("timed out: " & oForm.GetType.Name)
                oForm.Close()
            Next
            Application.ExitThread()
        End If
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return oSteps.Count
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        oTimer.Stop()
        oTimer.Dispose()
    End Sub
End Class
