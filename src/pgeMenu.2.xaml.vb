Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Threading
Imports System.Windows.Media.Animation
Public Class pgeMenu
    Private tmrStatic As New DispatcherTimer With {
            .Interval = New TimeSpan(0, 0, 0)
        }
    Private Const VK_STARTKEY = &H5B 'WINDOWS KEY
    Private Const VK_GKEY = &H47 'GBAR SHORTCUT KEY
    Private Const KEYEVENTF_KEYUP = &H2 'KEY RELEASE
    Private Const KEYEVENTF_KEYDOWN = &H0 'KEY PRESS

    Private Declare Sub keybd_event Lib "user32.dll" (bVk As IntPtr, bScan As IntPtr, dwFlags As IntPtr, dwExtraInfo As IntPtr)

    ' ReSharper disable once InconsistentNaming
    Private Sub MdiaMusic_Loaded(sender As Object, e As RoutedEventArgs) Handles mdiaMusic.Loaded
        mdiaMusic.Play()
    End Sub
    ' ReSharper disable once InconsistentNaming
    Private Sub MdiaMusic_MediaEnded(sender As Object, e As RoutedEventArgs) Handles mdiaMusic.MediaEnded
        ' Stop rewinds to the start, so Play restarts the track and the music loops.
        mdiaMusic.Stop()
        mdiaMusic.Play()
    End Sub
    ' ReSharper disable once InconsistentNaming
    Private Sub Page_Loaded(sender As Object, e As RoutedEventArgs)
        If My.Settings.GameStarted Then
            btnNewGame.Content = "_Continue (Night " & My.Settings.Night & ")"
        End If
        txtVersion.Text = "Ver " & Windows.Forms.Application.ProductVersion
        If My.Settings.ShowHiddenMinigame Then
            btnMinigame.Visibility = Visibility.Visible
        End If
        ' A Stars value of 0 shows none, 2 shows the first two, and any value of 3 or more shows
        ' all three.
        If Not My.Settings.Stars < 1 Then
            Star1.Visibility = Visibility.Visible
        End If
        If Not My.Settings.Stars < 2 Then
            Star2.Visibility = Visibility.Visible
        End If
        If Not My.Settings.Stars < 3 Then
            Star3.Visibility = Visibility.Visible
        End If

        btnNewGame.Focus()

        AddHandler tmrStatic.Tick, AddressOf tmrStatic_tick
    End Sub
    Private Sub tmrStatic_tick()
        ' The upper bound of Next is exclusive, so this picks Static_1 to Static_5.
        imgStatic.Source = New ImageSourceConverter().ConvertFromString(Windows.Forms.Application.StartupPath & "\Assets\Static_" & New Random().Next(1, 6) & ".png")
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub BtnNewGame_Click(sender As Object, e As RoutedEventArgs) Handles btnNewGame.Click
        Me.NavigationService.Navigate(New pgeGame())
    End Sub
    ' ReSharper disable once InconsistentNaming
    Private Sub BtnGameBar_Click(sender As Object, e As RoutedEventArgs) Handles btnGameBar.Click
        Try
            ' The Windows key goes down first and comes up last, so the system sees a Win+G chord.
            ' Errors from the calls are ignored.
            keybd_event(VK_STARTKEY, 0, KEYEVENTF_KEYDOWN, 0)
            keybd_event(VK_GKEY, 0, KEYEVENTF_KEYDOWN, 0)
            keybd_event(VK_GKEY, 0, KEYEVENTF_KEYUP, 0)
            keybd_event(VK_STARTKEY, 0, KEYEVENTF_KEYUP, 0)
        Catch
        End Try
    End Sub
    ' ReSharper disable once InconsistentNaming
    Private Sub pgeMenu_Unloaded(sender As Object, e As RoutedEventArgs) Handles Me.Unloaded
        ' With UnloadedBehavior set to Manual the element does not stop on its own, so leaving the
        ' page would keep the music playing.
        mdiaMusic.Stop()
    End Sub

    Private Sub BtnFullscreen_Click(sender As Object, e As RoutedEventArgs) Handles btnFullscreen.Click
        MainWindow.CurrentMainWindow.Fullscreen()
    End Sub

    Private Sub BtnAbout_Click(sender As Object, e As RoutedEventArgs) Handles btnAbout.Click
        Dim abt As New AboutBox
        abt.ShowDialog()
    End Sub

    Private Sub BtnQuit_Click(sender As Object, e As RoutedEventArgs) Handles btnQuit.Click
        Windows.Application.Current.Shutdown()
    End Sub

    Private Sub BtnOptions_Click(sender As Object, e As RoutedEventArgs) Handles btnOptions.Click
        Try
            ' Save failures are ignored so the settings form still opens.
            My.Settings.Save()
        Catch
        End Try
        Dim frmset As New frmSettings()
        If frmset.ShowDialog = Windows.Forms.DialogResult.OK Then
            MainWindow.CurrentMainWindow.LoadSettings()
            ' A fresh menu page runs Page_Loaded again, so the reloaded settings appear.
            Me.NavigationService.Navigate(New pgeMenu())
        End If
    End Sub

    Private Sub BtnReset_Click(sender As Object, e As RoutedEventArgs) Handles btnReset.Click
        If MsgBox("Reset all game data? (Does not include settings)", vbYesNo) = MsgBoxResult.Yes Then
            My.Settings.Night = 0
            ' Navigating to a new menu rebuilds the button text and stars from the changed
            ' settings.
            Me.NavigationService.Navigate(New pgeMenu())
        End If
    End Sub

    Private Sub BtnWebsite_Click(sender As Object, e As RoutedEventArgs) Handles btnWebsite.Click
        Try
            Process.Start("www.gamestudio.example")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Storyboard_Completed(sender As Object, e As EventArgs)
        ' Completed fires after the reversed half, which makes one 4-second fade cycle. Starting
        ' again keeps the shadow flickering.
        Resources("strybrdLighting").Begin() 'Begin
    End Sub

    Private Sub BtnAssets_Click(sender As Object, e As RoutedEventArgs) Handles btnAssets.Click
        Try
            Process.Start(Windows.Forms.Application.StartupPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As RoutedEventArgs) Handles btnHelp.Click
        MsgBox("Use your mouse or touch screen to look around, close doors, turn on lights and check the cameras." & vbNewLine & "A full control page will be added later.", MsgBoxStyle.Information, Windows.Forms.Application.ProductName & " Controls")
    End Sub

    Private Sub BtnMinigame_Click(sender As Object, e As RoutedEventArgs) Handles btnMinigame.Click
        Me.NavigationService.Navigate(New pgeMinigame())
    End Sub
End Class
