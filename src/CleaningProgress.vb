''' <summary>
''' Lets the user drag the window with the left mouse button: press records the grab point, move
''' repositions the form while held, release ends the drag.
''' </summary>
Public Class CleaningProgress

    Dim isMouseDown As Boolean = False
    Dim mouseOffset As Point

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub CleaningProgress_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The click point is stored negated, so adding it to the screen cursor position gives
            ' the new location; a click at (10, 5) with the cursor at (300, 200) moves the form to
            ' (290, 195).
            mouseOffset = New Point(-e.X, -e.Y)
            isMouseDown = True
        End If
    End Sub

    Private Sub CleaningProgress_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove

        If isMouseDown Then
            Dim mousePos As Point = Control.MousePosition

            mousePos.Offset(mouseOffset.X, mouseOffset.Y)
            Me.Location = mousePos

        End If
    End Sub
    Private Sub CleaningProgress_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            isMouseDown = False
        End If
    End Sub
End Class
