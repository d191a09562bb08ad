' Sets the control's background to Room1.png from the Assets\Rooms folder under the startup path
' when btnR1 is clicked.
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Media.Animation

Public Class usrCtrlCamera2
    Private Sub BtnR1_Click(sender As Object, e As RoutedEventArgs) Handles btnR1.Click
        Background = New ImageBrush(New ImageSourceConverter().ConvertFromString(System.Windows.Forms.Application.StartupPath + "\Assets\Rooms\Room1.png"))
    End Sub
End Class
