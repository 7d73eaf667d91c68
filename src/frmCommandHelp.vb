Public Class frmCommandHelp

    Private Sub btnHelpClose_Click(sender As Object, e As EventArgs) Handles btnHelpClose.Click

        ' Ends the dialog, which hides it as Hide does on Windows (under Mono, Hide leaves the main
        ' window disabled); the form instance can be shown again.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
