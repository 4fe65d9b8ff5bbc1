Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_changelogs.Text = My.Resources.changelog
        ' Puts the caret at the start with no characters selected.
        txt_copyright.Select(0, 0)
    End Sub

End Class
