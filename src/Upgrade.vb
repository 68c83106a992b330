Public Class Upgrade
    ' The licence entry control checks and stores a key itself; closing goes on with the evaluation.

    Private Sub btn_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Continue.Click
        Me.Close()
    End Sub
End Class
