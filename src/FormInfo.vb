Public Class FormInfo

    Private Sub FormInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lbVersion.Text = "バージョン " + My.Settings.Version
    End Sub

    ' Closing only hides the form, so the next お知らせ click shows it again.
    Private Sub FormInfo_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
