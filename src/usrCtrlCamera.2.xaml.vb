''' <summary>
''' Camera panel. Exactly one of the eight camera images is visible at a time. Each map button shows
''' its own image and hides the other seven. imgCAM8 is hidden by every handler and shown by none of
''' them.
''' </summary>
Public Class usrCtrlCamera

    Public CurrentPgeGame As pgeGame

    Private Sub BtnR1_Click(sender As Object, e As RoutedEventArgs) Handles btnR1.Click
        ' Animates imgStatic's opacity from 1 down to its resting 0.3 over 0.4 s, so each switch
        ' flashes heavy static. Clicking again mid-fade restarts the flash from 1.
        Resources("strybrdCameraSwitch").Begin()
        ' All eight images are set on every switch, so the result never depends on the previous
        ' camera. Adding an image means adding a line to each handler.
        imgCAM1.Visibility = Visibility.Visible
        imgCAM2.Visibility = Visibility.Hidden
        imgCAM3.Visibility = Visibility.Hidden
        imgCAM4.Visibility = Visibility.Hidden
        imgCAM5.Visibility = Visibility.Hidden
        imgCAM6.Visibility = Visibility.Hidden
        imgCAM7.Visibility = Visibility.Hidden
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub usrCtrlCamera_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        btnR1.Focus()
        ' The handler never reads sender or e, so passing Nothing is enough to start on camera 1
        ' with the transition.
        BtnR1_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnR2_Click(sender As Object, e As RoutedEventArgs) Handles btnR2.Click
        Resources("strybrdCameraSwitch").Begin()
        imgCAM1.Visibility = Visibility.Hidden
        imgCAM2.Visibility = Visibility.Visible
        imgCAM3.Visibility = Visibility.Hidden
        imgCAM4.Visibility = Visibility.Hidden
        imgCAM5.Visibility = Visibility.Hidden
        imgCAM6.Visibility = Visibility.Hidden
        imgCAM7.Visibility = Visibility.Hidden
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub BtnR3_Click(sender As Object, e As RoutedEventArgs) Handles btnR3.Click
        Resources("strybrdCameraSwitch").Begin()
        imgCAM1.Visibility = Visibility.Hidden
        imgCAM2.Visibility = Visibility.Hidden
        imgCAM3.Visibility = Visibility.Visible
        imgCAM4.Visibility = Visibility.Hidden
        imgCAM5.Visibility = Visibility.Hidden
        imgCAM6.Visibility = Visibility.Hidden
        imgCAM7.Visibility = Visibility.Hidden
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub BtnR4_Click(sender As Object, e As RoutedEventArgs) Handles btnR4.Click
        Resources("strybrdCameraSwitch").Begin()
        imgCAM1.Visibility = Visibility.Hidden
        imgCAM2.Visibility = Visibility.Hidden
        imgCAM3.Visibility = Visibility.Hidden
        imgCAM4.Visibility = Visibility.Visible
        imgCAM5.Visibility = Visibility.Hidden
        imgCAM6.Visibility = Visibility.Hidden
        imgCAM7.Visibility = Visibility.Hidden
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub BtnR5_Click(sender As Object, e As RoutedEventArgs) Handles btnR5.Click
        Resources("strybrdCameraSwitch").Begin()
        imgCAM1.Visibility = Visibility.Hidden
        imgCAM2.Visibility = Visibility.Hidden
        imgCAM3.Visibility = Visibility.Hidden
        imgCAM4.Visibility = Visibility.Hidden
        imgCAM5.Visibility = Visibility.Visible
        imgCAM6.Visibility = Visibility.Hidden
        imgCAM7.Visibility = Visibility.Hidden
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub BtnR6_Click(sender As Object, e As RoutedEventArgs) Handles btnR6.Click
        Resources("strybrdCameraSwitch").Begin()
        imgCAM1.Visibility = Visibility.Hidden
        imgCAM2.Visibility = Visibility.Hidden
        imgCAM3.Visibility = Visibility.Hidden
        imgCAM4.Visibility = Visibility.Hidden
        imgCAM5.Visibility = Visibility.Hidden
        imgCAM6.Visibility = Visibility.Visible
        imgCAM7.Visibility = Visibility.Hidden
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub BtnR7_Click(sender As Object, e As RoutedEventArgs) Handles btnR7.Click
        Resources("strybrdCameraSwitch").Begin()
        imgCAM1.Visibility = Visibility.Hidden
        imgCAM2.Visibility = Visibility.Hidden
        imgCAM3.Visibility = Visibility.Hidden
        imgCAM4.Visibility = Visibility.Hidden
        imgCAM5.Visibility = Visibility.Hidden
        imgCAM6.Visibility = Visibility.Hidden
        imgCAM7.Visibility = Visibility.Visible
        imgCAM8.Visibility = Visibility.Hidden
    End Sub

    Private Sub ImgStatic_Loaded(sender As Object, e As RoutedEventArgs) Handles imgStatic.Loaded
        ' Both videos use LoadedBehavior Manual and stay stopped until Play is called, so this one
        ' event starts both.
        imgStatic.Play()
        imgCasualStatic.Play()
    End Sub

    Private Sub imgStatic_MediaEnded(sender As Object, e As RoutedEventArgs) Handles imgStatic.MediaEnded
        ' Looping restarts at 1 s rather than 0, skipping each video's first second. With Manual
        ' behavior, Play must be called again after MediaEnded.
        imgStatic.Position = New TimeSpan(0, 0, 1)
        imgStatic.Play()
    End Sub

    Private Sub ImgCasualStatic_MediaEnded(sender As Object, e As RoutedEventArgs) Handles imgCasualStatic.MediaEnded
        imgCasualStatic.Position = New TimeSpan(0, 0, 1)
        imgCasualStatic.Play()
    End Sub

End Class
