' Runs the main menu page: it loops background music, flickers a static overlay from a timer, and
' shows saved progress from My.Settings (continue label with night number, earned stars, hidden
' minigame button). Each button then leads to navigation, a dialog or a process launch.
' Page_Loaded reads the settings and starts the timer, and Unloaded stops both the music and the
' timer. Actions that change settings (options, reset) navigate to a fresh pgeMenu so that
' Page_Loaded reads the new values again.
Imports System.Media
Imports System.Windows
Imports System.Windows.Media
Imports System.Windows.Threading

Public Class pgeMenu
    ''' <summary>
    ''' With a zero interval the tick is queued again on each dispatcher pass, so the static image
    ''' changes as fast as the UI thread allows.
    ''' </summary>
    Private tmrStatic As New DispatcherTimer With {.Interval = TimeSpan.Zero}

    ' ReSharper disable once InconsistentNaming
    Private Sub MdiaMusic_Loaded(sender As Object, e As RoutedEventArgs) Handles mdiaMusic.Loaded
        mdiaMusic.Play()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub MdiaMusic_MediaEnded(sender As Object, e As RoutedEventArgs) Handles mdiaMusic.MediaEnded
        ' Stop rewinds the media to its start, so the following Play repeats the track from the
        ' beginning.
        mdiaMusic.Stop()
        mdiaMusic.Play()
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub Page_Loaded(sender As Object, e As RoutedEventArgs)
        ' When GameStarted is set, the new game button becomes a continue button; the underscore
        ' marks C as its access key.
        If My.Settings.GameStarted Then btnNewGame.Content = "_Continue (Night " & My.Settings.Night & ")"

        txtVersion.Text = "Ver " & System.Windows.Forms.Application.ProductVersion

        If My.Settings.ShowHiddenMinigame Then btnMinigame.Visibility = Visibility.Visible

        ' Stars show cumulatively: with Stars = 2 the first two conditions hold, since 2 is not
        ' below 1 or 2, and Star3 stays hidden.
        If Not My.Settings.Stars < 1 Then Star1.Visibility = Visibility.Visible
        If Not My.Settings.Stars < 2 Then Star2.Visibility = Visibility.Visible
        If Not My.Settings.Stars < 3 Then Star3.Visibility = Visibility.Visible

        btnNewGame.Focus()

        AddHandler tmrStatic.Tick, AddressOf tmrStatic_tick
        tmrStatic.Start()
    End Sub

    Private Sub tmrStatic_tick()
        ' Random.Next(1, 6) excludes the upper bound, so the image is one of Static_1 to Static_5
        ' in the Assets folder beside the executable.
        imgStatic.Source = New ImageSourceConverter().ConvertFromString(System.Windows.Forms.Application.StartupPath & "\Assets\Static_" & New Random().Next(1, 6) & ".png")
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub BtnNewGame_Click(sender As Object, e As RoutedEventArgs) Handles btnNewGame.Click
        NavigationService.Navigate(New pgeGame)
    End Sub

    ' ReSharper disable once InconsistentNaming
    Private Sub BtnGameBar_Click(sender As Object, e As RoutedEventArgs) Handles btnGameBar.Click
        Try
            ' Presses Windows, then G, and releases them in reverse order to simulate the
            ' shortcut; any exception from the native calls is swallowed.
            keybd_event(VK_STARTKEY, 0, KEYEVENTF_KEYDOWN, 0)
            keybd_event(VK_GKEY, 0, KEYEVENTF_KEYDOWN, 0)
            keybd_event(VK_GKEY, 0, KEYEVENTF_KEYUP, 0)
            keybd_event(VK_STARTKEY, 0, KEYEVENTF_KEYUP, 0)
        Catch
        End Try
    End Sub

    Const VK_STARTKEY = 91 'WINDOWS KEY
    Const VK_GKEY = 71 'GBAR SHORTCUT KEY
    Const KEYEVENTF_KEYUP = &H2 'KEY RELEASE
    Const KEYEVENTF_KEYDOWN = &H0 'KEY PRESS

    Private Declare Sub keybd_event Lib "user32.dll" (ByVal bVk As IntPtr, ByVal bScan As IntPtr, ByVal dwFlags As IntPtr, ByVal dwExtraInfo As IntPtr)

    ' ReSharper disable once InconsistentNaming
    Private Sub pgeMenu_Unloaded(sender As Object, e As RoutedEventArgs) Handles Me.Unloaded
        mdiaMusic.Stop()
        ' Page_Loaded starts the static again if the page is shown again.
        tmrStatic.Stop()
    End Sub

    Private Sub BtnFullscreen_Click(sender As Object, e As RoutedEventArgs) Handles btnFullscreen.Click
        MainWindow.CurrentMainWindow.Fullscreen()
    End Sub

    Private Sub BtnAbout_Click(sender As Object, e As RoutedEventArgs) Handles btnAbout.Click
        Dim about As New AboutBox
        about.ShowDialog()
    End Sub

    Private Sub BtnQuit_Click(sender As Object, e As RoutedEventArgs) Handles btnQuit.Click
        System.Windows.Application.Current.Shutdown()
    End Sub

    Private Sub BtnOptions_Click(sender As Object, e As RoutedEventArgs) Handles btnOptions.Click
        Try
            ' Settings are persisted before the form opens, and a failed save is ignored so the
            ' form still appears.
            My.Settings.Save()
        Catch
        End Try

        Dim frm As New frmSettings
        If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            MainWindow.CurrentMainWindow.LoadSettings()
            ' Navigating to a new menu page makes Page_Loaded show the changed settings.
            NavigationService.Navigate(New pgeMenu)
        End If
    End Sub

    Private Sub BtnReset_Click(sender As Object, e As RoutedEventArgs) Handles btnReset.Click
        If MsgBox("Reset all game data? (Does not include settings)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Only the progress values are cleared here; the other settings are left as they are.
            My.Settings.Night = 0
            My.Settings.GameStarted = False
            My.Settings.Stars = 0
            NavigationService.Navigate(New pgeMenu)
        End If
    End Sub

    Private Sub BtnWebsite_Click(sender As Object, e As RoutedEventArgs) Handles btnWebsite.Click
        Try
            Process.Start("https://game-studio.example")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Storyboard_Completed(sender As Object, e As EventArgs)
        ' Starts the page resource strybrdLighting again whenever the storyboard wired to this
        ' handler completes.
        Resources("strybrdLighting").Begin()
    End Sub

    Private Sub BtnAssets_Click(sender As Object, e As RoutedEventArgs) Handles btnAssets.Click
        Try
            ' Opens the application's startup folder, which holds the Assets directory that the
            ' static timer reads; any error is shown in a message box.
            Process.Start(System.Windows.Forms.Application.StartupPath)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As RoutedEventArgs) Handles btnHelp.Click
        MsgBox("Use your mouse or touch screen to look around, close doors, turn on lights and check the cameras." & vbCrLf & "A full control page will be added later.", vbInformation, System.Windows.Forms.Application.ProductName & " Controls")
    End Sub

    Private Sub BtnMinigame_Click(sender As Object, e As RoutedEventArgs) Handles btnMinigame.Click
        NavigationService.Navigate(New pgeMinigame)
    End Sub
End Class
