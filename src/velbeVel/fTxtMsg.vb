' Shows a message in a rich text box and offers copying it as rich text or as plain text, and
' saving it under a default name taken from sSaveFileName. The status bar appears only while it
' holds a message.
Imports CommonLibrary.modCommon

Public Class fTxtMsg
    Friend sSaveFileName As String = ""

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    Private Sub mnuCopyRTF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyRTF.Click
        txtMessage.SelectAll()
        txtMessage.Copy()

    End Sub

    Private Sub mnuCopyTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyTXT.Click
        ' CRLF is first turned into LF so it is not doubled, and then every LF becomes CRLF. This
        ' gives uniform CRLF line endings whether the text used CRLF or bare LF.
        Clipboard.SetText(txtMessage.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            sbarExMsg.Text = ""

            Dim fSF As New SaveFileDialog
            Dim sTXT As String

            With fSF
                .Title = "Select The Save Location"
                .FileName = sSaveFileName

                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    sTXT = txtMessage.Text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
                    ' The string that WriteTextFile returns is shown in the status bar, which also
                    ' makes the bar visible when that string is not empty.
                    sbarExMsg.Text = WriteTextFile(.FileName, sTXT, True, 1)
                End If
            End With
        Catch ex As Exception
            sbarExMsg.Text = ex.Message
        End Try

    End Sub

    Private Sub sbarExMsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbarExMsg.Click
        ' Clearing the text also hides the bar through its TextChanged handler.
        sbarExMsg.Text = ""

    End Sub

    Private Sub sbarExMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbarExMsg.TextChanged
        sbarExMsg.Visible = sbarExMsg.Text.Length > 0

    End Sub

End Class
