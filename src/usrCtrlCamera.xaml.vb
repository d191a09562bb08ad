' Implements a camera-feed panel: each numbered button selects a camera by calling CameraChange,
' replaying the switch storyboard and showing that camera's image while hiding the rest.
' CameraChange updates the caption, resets every grid child's colours, highlights the matching
' button and records the choice in SelectedCamera. On load the control acts as if button 1 was
' pressed, and two static videos loop continuously on top.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Animation

Public Class usrCtrlCamera
    Public CurrentPgeGame As pgeGame
    ''' <summary>
    ''' Holds the number last passed to CameraChange; it is written only after the button highlight
    ''' is done.
    ''' </summary>
    Public SelectedCamera As Integer

    ''' <summary>
    ''' Each button handler follows the same order: record the camera, replay the switch animation,
    ''' then make exactly one imgCAM image visible.
    ''' </summary>
    Private Sub BtnR1_Click(sender As Object, e As RoutedEventArgs) Handles btnR1.Click
        CameraChange(1)
        ' The storyboard is looked up by key in this control's own resources and restarted on
        ' every switch.
        Resources("strybrdCameraSwitch").Begin()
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
        ' The handler ignores its arguments, so passing Nothing reproduces a real click and
        ' selects camera 1 on startup.
        BtnR1_Click(Nothing, Nothing)
    End Sub

    Private Sub BtnR2_Click(sender As Object, e As RoutedEventArgs) Handles btnR2.Click
        CameraChange(2)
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
        CameraChange(3)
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
        CameraChange(4)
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
        CameraChange(5)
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
        CameraChange(6)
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
        CameraChange(7)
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

    ''' <summary>
    ''' Builds the button name from the number, so CAM 3 gives caption "CAM 3" and highlights the
    ''' child named "btnR3"; any number is accepted, and one with no matching button only updates
    ''' the caption and SelectedCamera.
    ''' </summary>
    Public Sub CameraChange(CAM As Integer)
        txtCAM.Text = "CAM " & CAM

        ' Children are typed as Object, so these calls bind late; clearing all local colours first
        ' leaves only one button highlighted after a switch.
        For Each child As Object In grid.Children
            Try
                ' Children that lack these properties throw, and the empty Catch skips them so the
                ' loop continues.
                child.ClearValue(Control.BackgroundProperty)
                child.ClearValue(Control.ForegroundProperty)
            Catch ex As Exception
            End Try
        Next

        ' A second pass is needed because the clearing pass has to finish before the new highlight
        ' is set.
        For Each child As Object In grid.Children
            Try
                If child.Name = "btnR" & CAM Then
                    child.Background = Brushes.Red
                    child.Foreground = Brushes.White
                End If
            Catch ex As Exception
            End Try
        Next

        SelectedCamera = CAM
    End Sub

    Private Sub ImgStatic_Loaded(sender As Object, e As RoutedEventArgs) Handles imgStatic.Loaded
        imgStatic.Play()
        imgCasualStatic.Play()
    End Sub

    Private Sub imgStatic_MediaEnded(sender As Object, e As RoutedEventArgs) Handles imgStatic.MediaEnded
        ' Seeking to one second before replaying makes each loop skip the clip's first second.
        imgStatic.Position = New TimeSpan(0, 0, 1)
        imgStatic.Play()
    End Sub

    Private Sub ImgCasualStatic_MediaEnded(sender As Object, e As RoutedEventArgs) Handles imgCasualStatic.MediaEnded
        imgCasualStatic.Position = New TimeSpan(0, 0, 1)
        imgCasualStatic.Play()
    End Sub
End Class
