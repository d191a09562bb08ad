Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Animation

Public Class usrCtrlCamera2
    Private Sub BtnR1_Click(sender As Object, e As RoutedEventArgs) Handles btnR1.Click
        ' Path is relative to the executable's folder, not the working directory.
        Background = New ImageBrush(New ImageSourceConverter().ConvertFromString(System.Windows.Forms.Application.StartupPath & "\Assets\Rooms\Room1.png"))
    End Sub
End Class
