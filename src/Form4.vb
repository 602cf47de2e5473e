''' <summary>
''' Sets a 600-pixel width on load, and resizes txt_debug to follow the form on every resize.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 600
    End Sub

    Private Sub Form4_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Leaves fixed margins of 40 and 65 pixels, so a 600-pixel form gives a 560-pixel-wide
        ' box.
        txt_debug.Width = Me.Width - 40
        txt_debug.Height = Me.Height - 65
    End Sub

End Class
