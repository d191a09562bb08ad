' Navigates its frame to a new pgeGame with StartOnLoad set False when the control loads.
Imports System.Windows
Imports System.Windows.Media.Animation

Public Class usrCtrlGamePreviewHost

    Private Sub UserControl_Loaded(sender As Object, e As RoutedEventArgs)
        frmMain.Navigate(New pgeGame With {.StartOnLoad = False})
    End Sub
End Class
