''' <summary>
''' Options form where picking a language display name in the combo box saves that language through
''' set_language.
''' </summary>
Public Class Opzioni
    

    Private Sub Opzioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmb_Language.SelectedIndex = 0
    End Sub

    Private Sub cmb_Language_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Language.SelectedIndexChanged
        set_language(cmb_Language.Text)
    End Sub


End Class
