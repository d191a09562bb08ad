' Hides this window when the storyboard that raises Storyboard_Completed finishes.
Imports System.Windows.Media.Animation

Public Class wndFullscreenAnimation
    Private Sub Storyboard_Completed(sender As Object, e As EventArgs)
        hide()
    End Sub
End Class
