Public Class frmCommandHelp

    Private Sub btnHelpClose_Click(sender As Object, e As EventArgs) Handles btnHelpClose.Click

        ' Hides rather than closes, so this form instance can be shown again.
        Me.Hide()

    End Sub
End Class
