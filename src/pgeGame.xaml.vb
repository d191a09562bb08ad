' Runs one night of a survival game on a WPF page. The page first preloads every media file under
' the Assets folders, then Start wires the timers, and Storyboard_Completed sets Playing to begin
' the night. tmrTime moves the clock toward 6 AM. tmrGame rolls dice each second to move two
' angels from their rooms to a window and through an open door. tmrPower drains power faster for
' each light, door or camera in use, and mouse zones set FOV, the side the player faces, which
' changes how an angel inside acts. Several completion handlers begin strybrdDead, and
' Storyboard_Completed_4 stops the timers and returns to pgeMenu.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Threading
Imports Application = System.Windows.Forms.Application
Imports Timer = System.Windows.Forms.Timer

Public Class pgeGame
    ''' <summary>
    ''' True only from StartGame until a death, Esc or 6 AM. tmrTime_Tick and tmrGame_Tick do
    ''' nothing while it is False, but tmrPower_Tick does not check it.
    ''' </summary>
    Dim Playing As Boolean = False
    'Day/Night Time Timer
    Dim tmrTime As New DispatcherTimer() With {.Interval = New TimeSpan(0, 0, 38)}
    'Game General Timer
    Dim tmrGame As New DispatcherTimer() With {.Interval = New TimeSpan(0, 0, 1)}
    ''' <summary>
    ''' A WinForms timer, unlike the other three. Its Interval is the number of milliseconds per 1%
    ''' of power, and IncreasePowerUsage and DecreasePowerUsage move it in 416 ms steps.
    ''' </summary>
    Dim tmrPower As New Timer() With {.Interval = 2500}
    ''' <summary>
    ''' Only the D3 cheat starts and stops this timer; Start subscribes its handler but does not
    ''' start it.
    ''' </summary>
    Dim tmrStats As New DispatcherTimer() With {.Interval = New TimeSpan(0, 0, 1)}
    ''' <summary>
    ''' File paths waiting for PlayNextSound timers. Whichever timer fires plays and removes the
    ''' front entry, so a shorter delay must be queued first for the sounds to play in order.
    ''' </summary>
    Dim SoundsQue As New List(Of String)
    ''' <summary>
    ''' 0 stands for 12 AM; tmrTime_Tick adds one per tick up to 6.
    ''' </summary>
    Dim Hour As Integer = 0
    Dim LeftDoorLightOn As Boolean = False
    Dim RightDoorLightOn As Boolean = False
    ''' <summary>
    ''' Set once the left angel is through the door. From then on, tmrGame_Tick runs its state rolls
    ''' instead of its window rolls.
    ''' </summary>
    Dim LeftAngel As Boolean = False
    ''' <summary>
    ''' 0 means calm inside the room and 1 means angry; an angry angel's next successful roll
    ''' attacks.
    ''' </summary>
    Dim LeftAngelState As Integer = 0
    ''' <summary>
    ''' Once True, looking toward that angel no longer triggers Scare. Jumpscare and
    ''' Storyboard_Completed_5 set it as well.
    ''' </summary>
    Dim LeftAngelSeen As Boolean = False
    Dim RightAngel As Boolean = False
    Dim RightAngelState As Integer = 0
    Dim RightAngelSeen As Boolean = False
    ''' <summary>
    ''' The three look zones' MouseEnter handlers set this. tmrGame_Tick uses it to slow the angel
    ''' the player faces and speed the one behind.
    ''' </summary>
    Dim FOV As Integer = 1 '0--Left, 1--Middle, 2--Right
    ''' <summary>
    ''' Each roll in tmrGame_Tick succeeds with a chance of 1 in this value, so 20 gives 5% per roll
    ''' per second. Lower values mean a harder night.
    ''' </summary>
    Dim Randomness As Integer = 20
    ''' <summary>
    ''' Percent of power left. The power goes out on the first tick where this falls below zero.
    ''' </summary>
    Dim Power As Integer = 100
    Dim LeftDoorOpen As Boolean = True
    Dim RightDoorOpen As Boolean = True
    ''' <summary>
    ''' Once set, tmrPower_Tick stops draining and any Jumpscare call plays mdiaJumpscare instead of
    ''' the side jumpscares.
    ''' </summary>
    Dim Power_Off As Boolean = False
    Dim Rotated As Boolean = False
    ''' <summary>
    ''' Progress of each angel toward its window: 0 to 3 are rooms, 4 is in view of the window, and
    ''' 5 is at the door.
    ''' </summary>
    Dim Angel1Location As Integer = 0
    Dim Angel2Location As Integer = 0
    ''' <summary>
    ''' Debug checkboxes toggle these; when one is False, that angel's window rolls are skipped
    ''' entirely.
    ''' </summary>
    Dim Angel1 As Boolean = True
    Dim Angel2 As Boolean = True
    Dim CameraOpen As Boolean = False
    ''' <summary>
    ''' FileLoadComplete counts up to FilesToLoad, and reaching it starts the night once every file
    ''' has been queued.
    ''' </summary>
    Dim FilesLoaded As Integer = 0
    Dim FilesToLoad As Integer = 0
    ''' <summary>
    ''' Stays False while the load loops are still enumerating, so a count that catches up early
    ''' cannot start the game.
    ''' </summary>
    Dim FilesQueued As Boolean = False
    Dim CameraOpening As Boolean = False
    Dim MouseOverCameraButton As Boolean = False
    ''' <summary>
    ''' Guards Start so that only the first of its two callers runs it.
    ''' </summary>
    Dim Started As Boolean = False
    ''' <summary>
    ''' Read in pgeGame_Loaded. When False, the page loads silent with loading UI hidden and no
    ''' timers.
    ''' </summary>
    Public StartOnLoad As Boolean = True


    ''' <summary>
    ''' Each drain shortens the interval by 416 ms. With nothing on, power lasts 101 ticks of 2500
    ''' ms, or about 252 s, which is longer than the 228 s night. With one light on, the interval is
    ''' 2084 ms and the power lasts about 210 s.
    ''' </summary>
    Sub IncreasePowerUsage()
        ' A WinForms Timer rejects an interval below 1, so the Try leaves the old interval in
        ' place when the subtraction would go that low.
        Try
            tmrPower.Interval = tmrPower.Interval - 416
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Undoes one IncreasePowerUsage step; the lights, doors and camera each call it when they are
    ''' switched off.
    ''' </summary>
    Sub DecreasePowerUsage()
        Try
            tmrPower.Interval = tmrPower.Interval + 416
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The only place that starts the night, so the clock and angel rolls stay idle until this
    ''' storyboard finishes.
    ''' </summary>
    Private Sub Storyboard_Completed(sender As Object, e As EventArgs)
        StartGame()
    End Sub

    Sub StartGame()
        mdiaAmbientLights.Play() 'Start ambient lights hum.
        Playing = True
    End Sub

    ''' <summary>
    ''' LoadedBehavior is Manual, so the hum loops only because Stop rewinds it and Play starts it
    ''' again.
    ''' </summary>
    Private Sub MdiaAmbientLights_MediaEnded(sender As Object, e As RoutedEventArgs) Handles mdiaAmbientLights.MediaEnded
        'Keep the hum playing.
        mdiaAmbientLights.Stop()
        mdiaAmbientLights.Play()
        'Start random ambient lights flicker.
        Resources("strybrdLighting").Begin()
    End Sub

    ''' <summary>
    ''' Moves the left angel from the doorway into the room.
    ''' </summary>
    Sub EnterLeftAngel()
        Dim angelsound As New MediaElement With {
            .Source = New Uri(Application.StartupPath & "\Assets\Angels\VOLTAGE.wav"),
            .LoadedBehavior = MediaState.Manual,
            .Visibility = Visibility.Hidden
        }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
        ' The flicker plays unless the player faces right with power on, so the entry happens
        ' unseen behind their back.
        If FOV = 2 And Not Power_Off Then
        Else
            Resources("strybrdQuickFlicker").Begin() 'Show window then hide
        End If
        PlayTinyMoveSFX(1, -0.75)
        ' The door and light buttons disappear, so the player can no longer close the door or use
        ' the light once the angel is inside.
        btnLeftDoor.Visibility = Visibility.Hidden
        btnLeftLight.Visibility = Visibility.Hidden
        imgAngelLeft.Visibility = Visibility.Visible
        ' This also blocks the Angel1 window rolls, which require LeftAngel to be False.
        LeftAngel = True
    End Sub

    Sub EnterRightAngel()
        Dim angelsound As New MediaElement With {
            .Source = New Uri(Application.StartupPath & "\Assets\Angels\VOLTAGE.wav"),
            .LoadedBehavior = MediaState.Manual,
            .Visibility = Visibility.Hidden
        }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
        ' Mirror of the left case: the entry is hidden when the player faces left with power on.
        If FOV = 0 And Not Power_Off Then

        Else
            Resources("strybrdQuickFlicker").Begin()
        End If
        PlayTinyMoveSFX(1, 0)
        btnRightDoor.Visibility = Visibility.Hidden
        btnRightLight.Visibility = Visibility.Hidden
        imgAngelRight.Visibility = Visibility.Visible
        RightAngel = True
    End Sub

    ''' <summary>
    ''' Swallows navigation keys and runs the cheat keys, which do nothing unless My.Settings.Cheats
    ''' is set.
    ''' </summary>
    Private Sub Page_PreviewKeyDown(sender As Object, e As KeyEventArgs)
        ' Start gives btnEsc focus, so an unhandled Enter or Space would press it and end the
        ' night; the arrow keys and Tab would move focus.
        If e.Key = Key.Enter Or
            e.Key = Key.Space Or
            e.Key = Key.Tab Or
            e.Key = Key.Right Or
           e.Key = Key.Left Or
           e.Key = Key.Up Or
           e.Key = Key.Down Then
            e.Handled = True
        End If
        ' Shift separates the two D1 cheats; this one spawns the left angel only when it is not
        ' already inside and the door is open.
        If e.Key = Key.D1 And My.Settings.Cheats And Not LeftAngel And LeftDoorOpen And Not My.Computer.Keyboard.ShiftKeyDown Then
            EnterLeftAngel()
        End If
        If e.Key = Key.D1 And My.Settings.Cheats And My.Computer.Keyboard.ShiftKeyDown Then
            Camera.Opacity = 100
        End If
        If e.Key = Key.D2 And My.Settings.Cheats And Not RightAngel And RightDoorOpen Then
            EnterRightAngel()
        End If
        If e.Key = Key.D9 And My.Settings.Cheats Then
            Jumpscare(0)
        End If
        If e.Key = Key.D8 And My.Settings.Cheats Then
            ' The next tmrPower_Tick takes this to -2, below zero, which cuts the power.
            Power = -1
        End If
        If e.Key = Key.D7 And My.Settings.Cheats Then
            Resources("strybrdDisco").Begin() 'Run disco lights animation
            Dim angelsound As New MediaElement With {
           .Source = New Uri(Application.StartupPath & "\Assets\Angels\Angel Scratch.wav"),
           .LoadedBehavior = MediaState.Manual,
           .Visibility = Visibility.Hidden
        }
            grdBackdrop.Children.Add(angelsound)
            angelsound.Play()
        End If
        If e.Key = Key.D5 And My.Settings.Cheats Then
            mdiaJumpscare.Play()
        End If
        If e.Key = Key.D6 And My.Settings.Cheats Then
            ' If Playing is set, the manual tick that follows goes straight to 6 AM and the win
            ' sequence.
            Hour = 5
            tmrTime_Tick()
        End If
        If e.Key = Key.D4 And My.Settings.Cheats Then
            If grdDebugPanel.Visibility = Visibility.Visible Then
                grdDebugPanel.Visibility = Visibility.Hidden
            Else
                grdDebugPanel.Visibility = Visibility.Visible
            End If
        End If
        If e.Key = Key.D3 And My.Settings.Cheats Then
            ' An empty text box marks the stats display as off, so the same key toggles it on and
            ' off.
            If txtStats.Text = "" Then
                tmrStats.Start()
            Else
                tmrStats.Stop()
                txtStats.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes no parameters so the cheat key and the debug runner can call it directly. Once Playing
    ''' is cleared, by 6 AM, Esc or a kill, the clock stops; Hour 6 or above matches no branch.
    ''' </summary>
    Sub tmrTime_Tick()
        If Not Playing Then Exit Sub
        ' Each tick moves one hour, and at 38 s apart the six ticks from 12 AM to 6 AM take 228
        ' seconds.
        If Hour = 0 Then
            Hour += 1
            txtTime.Text = "1 AM"
        ElseIf Hour = 1 Then
            Hour += 1
            txtTime.Text = "2 AM"
        ElseIf Hour = 2 Then
            Hour += 1
            txtTime.Text = "3 AM"
        ElseIf Hour = 3 Then
            Hour += 1
            txtTime.Text = "4 AM"
        ElseIf Hour = 4 Then
            Hour += 1
            txtTime.Text = "5 AM"
        ElseIf Hour = 5 Then
            Hour += 1
            txtTime.Text = "6 AM"
            ' Clearing Playing stops the angel rolls in tmrGame_Tick and the clock; the timers
            ' themselves run until strybrdDead ends the page.
            Playing = False
            ' Next(1, 5) returns 1 to 4, picking one of strybrdComplete1 to strybrdComplete4.
            Resources("strybrdComplete" & New Random().Next(1, 5)).Begin()
            mdiaClockChime.Play()
        End If
    End Sub

    ''' <summary>
    ''' Only clears Playing; the clock and the angels freeze, but nothing else here leaves the page.
    ''' </summary>
    Private Sub BtnEsc_Click(sender As Object, e As RoutedEventArgs) Handles btnEsc.Click
        Playing = False
    End Sub

    ''' <summary>
    ''' Takes no parameters, so the language's relaxed delegate conversion lets it handle both
    ''' MediaOpened and MediaFailed. A file that fails to open still counts, and loading cannot
    ''' stall on it.
    ''' </summary>
    Sub FileLoadComplete()
        FilesLoaded += 1
        If My.Settings.ShowLoadingStatus Then
            txtLoading.Text = FilesLoaded & "/" & FilesToLoad & " assets loaded"
        End If
        ' FilesToLoad keeps growing while the loops run, so the bar's maximum is refreshed on
        ' every call.
        prgssbarLoading.Maximum = FilesToLoad
        prgssbarLoading.Value = FilesLoaded
        ' Lets the UI repaint the progress, and may also deliver further MediaOpened events before
        ' this call returns.
        Application.DoEvents()
        ' DoEvents in the load loops can open files before all are queued; until FilesQueued is
        ' set, a met count is only partial.
        If FilesQueued And Not FilesLoaded < FilesToLoad Then
            Start()
        End If
    End Sub

    ''' <summary>
    ''' Hands this page to Camera, then either skips loading or preloads every asset before
    ''' starting.
    ''' </summary>
    Private Sub pgeGame_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
        Camera.CurrentPgeGame = Me
        mdiaLoading.Play()
        ' The page is shown without starting a night: the loading music is silenced, the overlays
        ' are hidden and no timers start.
        If StartOnLoad = False Then
            mdiaLoading.Stop()
            mdiaLoading.Volume = 0
            grdLoading.Visibility = Visibility.Hidden
            textBlock.Opacity = 0
            txtNight.Opacity = 0
            btnEsc.Visibility = Visibility.Hidden
            Exit Sub
        End If
        ' Skipping the preload goes straight to Start, so media then open on first use.
        If My.Settings.SkipLoadingAssets Then
            Start()
            Exit Sub
        End If
        If My.Settings.ShowLoadingStatus Then
            txtLoading.Text = FilesLoaded & "/" & FilesToLoad & " assets loaded"
            Application.DoEvents()
        End If
        ' Each folder has its own Try, so a missing folder skips only that folder's files.
        Try
            For Each file As String In IO.Directory.EnumerateFiles(Application.StartupPath & "\Assets")
                FilesToLoad += 1
                ' A hidden, muted element per file. Calling Play opens the media, which raises
                ' MediaOpened or MediaFailed for the count.
                Dim mdia As New MediaElement With {
                    .Source = New Uri(file),
                    .LoadedBehavior = MediaState.Manual,
                    .Visibility = Visibility.Hidden,
                    .Volume = 0
                }
                AddHandler mdia.MediaOpened, AddressOf FileLoadComplete
                AddHandler mdia.MediaFailed, AddressOf FileLoadComplete
                grdBackdrop.Children.Add(mdia)
                mdia.Play()
                If My.Settings.ShowLoadingStatus Then
                    txtLoading.Text = FilesLoaded & "/" & FilesToLoad & " assets loaded"
                    Application.DoEvents()
                End If
            Next
        Catch

        End Try
        Try
            For Each file As String In IO.Directory.EnumerateFiles(Application.StartupPath & "\Assets\Angels")
                FilesToLoad += 1
                Dim mdia As New MediaElement With {
                    .Source = New Uri(file),
                    .LoadedBehavior = MediaState.Manual,
                    .Visibility = Visibility.Hidden,
                    .Volume = 0
                }
                AddHandler mdia.MediaOpened, AddressOf FileLoadComplete
                AddHandler mdia.MediaFailed, AddressOf FileLoadComplete
                grdBackdrop.Children.Add(mdia)
                mdia.Play()
                If My.Settings.ShowLoadingStatus Then
                    txtLoading.Text = FilesLoaded & "/" & FilesToLoad & " assets loaded"
                    Application.DoEvents()
                End If
            Next
        Catch

        End Try
        Try
            For Each file As String In IO.Directory.EnumerateFiles(Application.StartupPath & "\Assets\Rooms")
                FilesToLoad += 1
                Dim mdia As New MediaElement With {
                    .Source = New Uri(file),
                    .LoadedBehavior = MediaState.Manual,
                    .Visibility = Visibility.Hidden,
                    .Volume = 0
                }
                AddHandler mdia.MediaOpened, AddressOf FileLoadComplete
                AddHandler mdia.MediaFailed, AddressOf FileLoadComplete
                grdBackdrop.Children.Add(mdia)
                mdia.Play()
                If My.Settings.ShowLoadingStatus Then
                    txtLoading.Text = FilesLoaded & "/" & FilesToLoad & " assets loaded"
                    Application.DoEvents()
                End If
            Next
        Catch

        End Try
        ' All files are now counted. If every one has already opened, or there were none, no later
        ' event would call Start, so it is called here.
        FilesQueued = True
        If Not FilesLoaded < FilesToLoad Then Start()
    End Sub

    ''' <summary>
    ''' Begins the night's presentation and timers; Playing stays False until the start storyboard
    ''' completes.
    ''' </summary>
    Sub Start()
        If Started = True Then Exit Sub
        Started = True
        mdiaLoading.Stop()
        mdiaLoading.Volume = 0
        Resources("strybrdStart").Begin()
        mdiaMusic.Play()
        grdLoading.Visibility = Visibility.Hidden
        My.Settings.GameStarted = True
        txtNight.Text = "Night " & My.Settings.Night
        ' The handlers are added here, not at construction, and the Started guard keeps them from
        ' being added twice.
        AddHandler tmrTime.Tick, AddressOf tmrTime_Tick
        AddHandler tmrGame.Tick, AddressOf tmrGame_Tick
        AddHandler tmrPower.Tick, AddressOf tmrPower_Tick
        AddHandler tmrStats.Tick, AddressOf tmrStats_Tick
        tmrTime.Start()
        tmrGame.Start()
        tmrPower.Start()
        ' Taking focus off the game buttons works with Page_PreviewKeyDown, which swallows Enter
        ' and Space.
        btnEsc.Focus()
        lstStoryboards.Items.Clear()
        chkAngel1.IsChecked = Angel1
        chkAngel2.IsChecked = Angel2
        ' Fills the debug panel list with every page resource key.
        For Each sb In Resources
            lstStoryboards.Items.Add(sb.Key)
        Next
    End Sub

    ''' <summary>
    ''' Debug readout refreshed each second while the D3 cheat has it on.
    ''' </summary>
    Sub tmrStats_Tick()
        txtStats.Text = "Angel1Location: " & Angel1Location & vbNewLine &
                        "Angel2Location: " & Angel2Location & vbNewLine &
                        "AssetsLoaded: " & FilesLoaded & "/" & FilesToLoad & vbNewLine &
                        "Power drain rate: 1% every " & tmrPower.Interval & " millisecond(s)" & vbNewLine &
                         "Difficulty: " & 1 / Randomness * 100 & "%" & vbNewLine &
        "FOV: " & FOV & vbNewLine &
        "LeftAngelState: " & LeftAngelState & vbNewLine &
        "RightAngelState: " & RightAngelState & vbNewLine &
        "LeftAngelSeen: " & LeftAngelSeen & vbNewLine &
        "RightAngelSeen: " & RightAngelSeen & vbNewLine &
        "LeftAngelNotWaitingToAttack: " & imgJumpscareAngelLeft.Visibility
    End Sub

    ''' <summary>
    ''' Drains 1% each tick, whether or not Playing is set, until the power goes out.
    ''' </summary>
    Private Sub tmrPower_Tick()
        If Power_Off Then Exit Sub
        Power -= 1
        txtPower.Text = "Power: " & Power & "%"
        ' Runs once: Power_Off is set here, and the next tick exits early.
        If Power < 0 And Not Power_Off Then
            Power_Off = True
            Resources("strybrdLighting").Stop()
            ' A left angel waiting to jump out switches back to the angry image when the lights go
            ' out.
            If imgJumpscareAngelLeft.Visibility = Visibility.Visible Then
                imgJumpscareAngelLeft.Visibility = Visibility.Hidden
                imgAngryAngelLeft.Visibility = Visibility.Visible
            End If
            Resources("strybrdPowerOut").Begin()
        End If
        ' At exactly 25, neither color branch matches and the color from the previous tick stays.
        If Power >= 50 Then
            txtPower.Foreground = Brushes.Green
        End If
        If Power < 50 And Power > 25 Then
            txtPower.Foreground = Brushes.Orange
        End If
        If Power < 25 Then
            txtPower.Foreground = Brushes.Red
        End If
        ' Restarts the warning storyboard on every tick at or below 10%.
        If Power <= 10 Then
            Resources("strybrdPowerWarning").Begin()
        End If
    End Sub

    ''' <summary>
    ''' Each second, rolls for the angels inside the room, then for each angel's move toward its
    ''' window.
    ''' </summary>
    Private Sub tmrGame_Tick()
        If Not Playing Then Exit Sub
        Dim LocalRandomness As Integer = Randomness
        Dim rnd As New Random
        If LeftAngel = True Then
            ' Facing the left angel makes its rolls rarer, and facing away makes them more common.
            ' With Randomness 20 and FOV 2, the chance is 1 in 15.
            If FOV = 0 Then
                LocalRandomness += 10
            End If
            If FOV = 1 Then
                LocalRandomness += 5
            End If
            If FOV = 2 Then
                LocalRandomness -= 5
            End If
            ' Keeps the range at least 0 to 2, so a success at 1 stays possible and Next never
            ' gets an empty range.
            If LocalRandomness < 2 Then LocalRandomness = 2
            If rnd.Next(0, LocalRandomness) = 1 Then
                ' The left light holds the angel calm; it can only turn angry or attack while the
                ' light is off.
                If LeftAngelState = 0 And Not LeftDoorLightOn Then
                    LeftAngelState = 1
                    If FOV = 2 And Not Power_Off Then
                    Else
                        Dim Angelsound As New MediaElement With {
                            .Source = New Uri(Application.StartupPath & "\Assets\Angels\VOLTAGE.wav"),
                            .LoadedBehavior = MediaState.Manual,
                            .Visibility = Visibility.Hidden
                        }
                        grdBackdrop.Children.Add(Angelsound)
                        Angelsound.Play()
                        Resources("strybrdQuickFlicker").Begin() 'Show window then hide
                    End If

                    imgAngelLeft.Visibility = Visibility.Hidden
                    imgAngryAngelLeft.Visibility = Visibility.Visible
                    ' The player counts as having seen the change only when facing left or middle;
                    ' otherwise the first look left later plays Scare.
                    If FOV = 0 Or FOV = 1 Then LeftAngelSeen = True
                ElseIf LeftAngelState = 1 And Not LeftDoorLightOn Then
                    ' Facing away with the power on, the angel moves to the waiting image, and the
                    ' player's next look at the left or middle zone triggers the attack. A second
                    ' success while it waits attacks directly.
                    If FOV = 2 And imgJumpscareAngelLeft.Visibility = Visibility.Hidden And Not Power_Off Then
                        Jumpscare(3)
                    Else
                        imgJumpscareAngelLeft.Visibility = Visibility.Hidden
                        Jumpscare(0)
                    End If
                End If
            End If
        End If
        ' Resets the base so the left angel's adjustment does not carry over to the right angel.
        If RightAngel = True Then
            LocalRandomness = Randomness
            If FOV = 2 Then
                LocalRandomness += 10
            End If
            If FOV = 1 Then
                LocalRandomness += 5
            End If
            If FOV = 0 Then
                LocalRandomness -= 5
            End If
            If LocalRandomness < 2 Then LocalRandomness = 2
            If rnd.Next(0, LocalRandomness) = 1 Then
                If RightAngelState = 0 And Not RightDoorLightOn Then
                    RightAngelState = 1
                    If FOV = 0 And Not Power_Off Then
                    Else
                        Dim Angelsound As New MediaElement With {
                            .Source = New Uri(Application.StartupPath & "\Assets\Angels\VOLTAGE.wav"),
                            .LoadedBehavior = MediaState.Manual,
                            .Visibility = Visibility.Hidden
                        }
                        grdBackdrop.Children.Add(Angelsound)
                        Angelsound.Play()
                        Resources("strybrdQuickFlicker").Begin()
                    End If

                    imgAngelRight.Visibility = Visibility.Hidden
                    imgAngryAngelRight.Visibility = Visibility.Visible
                    If FOV = 2 Or FOV = 1 Then RightAngelSeen = True
                ElseIf RightAngelState = 1 And Not RightDoorLightOn Then
                    ' The right angel has no waiting stage: a second success while angry attacks
                    ' at once.
                    Jumpscare(2)
                End If
            End If
        End If
        ' Uses the LocalRandomness last computed above, which is the right angel's value if it is
        ' inside, then the left's, and otherwise Randomness.
        If rnd.Next(0, LocalRandomness) = 1 Then
            If Angel1 Then
                ' The window image is cleared on every success and shown again only by the
                ' branches below.
                imgLeftWindowAngel.Visibility = Visibility.Hidden
                If LeftAngel = False And Angel1 = True Then
                    If Angel1Location < 4 Then
                        ' Slash division gives a Double, so the volume rises 0, 0.1, 0.2, 0.3 as
                        ' the angel nears; the balance places it to the left.
                        PlayMediumMoveSFX(Angel1Location / 10, -0.5)
                        Angel1Location += 1
                    ElseIf Angel1Location = 4 Then
                        If Not LeftDoorLightOn Then
                            imgLeftWindowAngel.Visibility = Visibility.Visible
                            Angel1Location += 1
                        End If
                    Else
                        imgLeftWindowAngel.Visibility = Visibility.Visible
                        ' At the door: an open door with the light off lets it in, the light on
                        ' holds it in place, and a closed door sends it back.
                        If LeftDoorOpen And Not LeftDoorLightOn Then
                            EnterLeftAngel()
                            imgLeftWindowAngel.Visibility = Visibility.Hidden
                        ElseIf LeftDoorLightOn Then
                        Else
                            Dim angelsound As New MediaElement With {
                              .Source = New Uri(Application.StartupPath & "\Assets\Angels\Angel Scratch.wav"),
                              .LoadedBehavior = MediaState.Manual,
                              .Visibility = Visibility.Hidden,
                               .Balance = -0.75
                           }
                            grdBackdrop.Children.Add(angelsound)
                            angelsound.Play()
                            ' A blocked attempt costs 1% power and resets the angel to its first
                            ' room.
                            Power -= 1
                            Angel1Location = 0
                            Resources("strybrdQuickFlicker").Begin()
                            imgLeftWindowAngel.Visibility = Visibility.Hidden
                        End If
                    End If
                    ' Any success that reaches here flashes static on the camera; the sound plays
                    ' only while the camera is open.
                    If CameraOpen Then PlaySoundAsset("Assets/Static.mp3", 0.1)
                    Camera.Resources("strybrdStatic").Begin()
                    ' The camera view shows location 4 and location 5 with their own images, and
                    ' any other location as the empty room.
                    If Angel1Location = 4 Then
                        Camera.imgCAM1.Source = New ImageSourceConverter().ConvertFromString(Application.StartupPath & "\Assets\Rooms\Room1_Angel.png")
                    ElseIf Angel1Location = 5 Then
                        Camera.imgCAM1.Source = New ImageSourceConverter().ConvertFromString(Application.StartupPath & "\Assets\Rooms\Room1_Angel_2.png")
                    Else
                        Camera.imgCAM1.Source = New ImageSourceConverter().ConvertFromString(Application.StartupPath & "\Assets\Rooms\Room1.png")
                    End If
                End If
            End If
        End If
        If rnd.Next(0, LocalRandomness) = 1 Then
            If Angel2 Then
                imgRightWindowAngel.Visibility = Visibility.Hidden
                If RightAngel = False And Angel2 = True Then
                    If Angel2Location < 4 Then
                        PlayMediumMoveSFX(Angel2Location / 10, 0.5)
                        Angel2Location += 1
                    ElseIf Angel2Location = 4 Then
                        If Not RightDoorLightOn Then
                            imgRightWindowAngel.Visibility = Visibility.Visible
                            ' Unlike the left angel, the right one also plays a move sound as it
                            ' reaches its window, at volume 0.4.
                            PlayMediumMoveSFX(Angel2Location / 10, 0.5)
                            Angel2Location += 1
                        End If
                    Else
                        imgRightWindowAngel.Visibility = Visibility.Visible
                        If RightDoorOpen And Not RightDoorLightOn Then
                            EnterRightAngel()
                            imgRightWindowAngel.Visibility = Visibility.Hidden
                        ElseIf RightDoorLightOn Then
                        Else
                            Dim angelsound As New MediaElement With {
                              .Source = New Uri(Application.StartupPath & "\Assets\Angels\Angel Scratch.wav"),
                              .LoadedBehavior = MediaState.Manual,
                              .Visibility = Visibility.Hidden,
                               .Balance = 0.75
                           }
                            grdBackdrop.Children.Add(angelsound)
                            angelsound.Play()
                            Power -= 1
                            Angel2Location = 0
                            Resources("strybrdQuickFlicker").Begin()
                            imgRightWindowAngel.Visibility = Visibility.Hidden
                        End If
                    End If
                    If CameraOpen Then PlaySoundAsset("Assets/Static.mp3", 0.1)
                    Camera.Resources("strybrdStatic").Begin()
                    If Angel2Location = 4 Then

                        Camera.imgCAM2.Source = New ImageSourceConverter().ConvertFromString(Application.StartupPath & "\Assets\Rooms\Room2_Angel.png")
                    ElseIf Angel2Location = 5 Then
                        Camera.imgCAM2.Source = New ImageSourceConverter().ConvertFromString(Application.StartupPath & "\Assets\Rooms\Room2_Angel_2.png")
                    Else
                        Camera.imgCAM2.Source = New ImageSourceConverter().ConvertFromString(Application.StartupPath & "\Assets\Rooms\Room2.png")
                    End If
                End If

            End If
            End If
    End Sub

    ''' <summary>
    ''' Every sound added to grdBackdrop plays once; MediaEnded bubbles up here and removes it.
    ''' </summary>
    Private Sub GrdBackdrop_MediaEnded(sender As Object, e As RoutedEventArgs)
        grdBackdrop.Children.Remove(e.OriginalSource)
    End Sub

    ''' <summary>
    ''' File is relative to the startup folder; callers pass it with either slash style.
    ''' </summary>
    Sub PlaySoundAsset(File As String, Optional Volume As Double = 0.5)
        Dim angelsound As New MediaElement With {
                              .Source = New Uri(Application.StartupPath & "\" & File),
                              .LoadedBehavior = MediaState.Manual,
                              .Visibility = Visibility.Hidden,
                           .Volume = Volume
                           }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
    End Sub

    ''' <summary>
    ''' Side 0 and 2 end the night on the left or right, and Side 3 only puts the left angel in its
    ''' waiting stage. With the power out, every side plays the same media jumpscare.
    ''' </summary>
    Sub Jumpscare(Side As Integer)
        If Not Power_Off Then
            If Side = 0 Then
                Playing = False
                If CameraOpen Then
                    ' Closes the camera so the jumpscare storyboard is not hidden behind it.
                    ToggleCamera()
                End If
                ' Marking both seen keeps later mouse moves from adding a Scare on top of the
                ' jumpscare.
                LeftAngelSeen = True
                RightAngelSeen = True
                Resources("strybrdLeftJumpscare").Begin()
                ' The two queued sounds play in order because the shorter delay is queued first.
                SoundsQue.Add(Application.StartupPath & "\Assets\Angels\MoveSmall.wav")
                PlayNextSound(1)
                SoundsQue.Add(Application.StartupPath & "\Assets\Angels\Scare.m4a")
                PlayNextSound(3.5)
            ElseIf Side = 2 Then
                Playing = False
                If CameraOpen Then
                    ToggleCamera()
                End If
                LeftAngelSeen = True
                RightAngelSeen = True
                Resources("strybrdRightJumpscare").Begin()
                SoundsQue.Add(Application.StartupPath & "\Assets\Angels\MoveTiny.m4a")
                PlayNextSound(1)
                SoundsQue.Add(Application.StartupPath & "\Assets\Angels\Scare.m4a")
                PlayNextSound(3.2)
            ElseIf Side = 3 Then
                LeftAngelSeen = True
                PlayTinyMoveSFX(0.1)
                imgAngryAngelLeft.Visibility = Visibility.Hidden
                imgJumpscareAngelLeft.Visibility = Visibility.Visible
            End If
        Else
            ' Playing mdiaJumpscare opens it, and MdiaJumpscare_MediaOpened then runs the
            ' power-out jumpscare.
            If Power_Off = True Then
                Playing = False
                mdiaJumpscare.Play()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a one-shot timer that plays the front of SoundsQue after a delay.
    ''' </summary>
    Sub PlayNextSound(AfterSeconds As Double)
        Dim timer As New DispatcherTimer() With {.Interval = New TimeSpan(0, 0, 1)}
        AddHandler timer.Tick, AddressOf tmrSounds_Tick
        ' TimeSpan takes whole seconds, so VB rounds AfterSeconds to the nearest integer, ties to
        ' even: 3.5 becomes 4 s, 3.2 becomes 3 s, and 1 stays 1 s.
        timer.Interval = New TimeSpan(0, 0, AfterSeconds)
        timer.Start()
    End Sub

    Sub tmrSounds_Tick(sender As Object, e As EventArgs)
        ' Stops the timer that fired, so each PlayNextSound plays exactly one sound.
        sender.Stop()
        Dim Sound As MediaElement
        ' If the queue is empty, First throws and the Try drops the tick without a sound.
        Try
            Sound = New MediaElement With {
                    .Source = New Uri(SoundsQue.First()),
                    .LoadedBehavior = MediaState.Manual,
                    .Visibility = Visibility.Hidden
                    }
            SoundsQue.RemoveAt(0)

            grdBackdrop.Children.Add(Sound)
            Sound.Play()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the left light. While it is on, it drains power and keeps the left angel from
    ''' advancing, turning angry or entering.
    ''' </summary>
    Private Sub BtnLeftLight_Click(sender As Object, e As RoutedEventArgs) Handles btnLeftLight.Click
        If Not LeftDoorLightOn Then
            LeftDoorLightOn = True
            IncreasePowerUsage()
            mdiaLeftDoorLight.Play()
            Resources("strybrdLeftLight").Begin()
            ' Shining the light on an angel at the door plays an extra scare sound.
            If Angel1Location = 5 Then
                PlaySoundAsset("Assets\Angels\Windowscare.mp3", 0.5)
            End If
        ElseIf LeftDoorLightOn Then
            LeftDoorLightOn = False
            DecreasePowerUsage()
            mdiaLeftDoorLight.Stop()
            Resources("strybrdLeftLight").Stop()
        End If
    End Sub

    ''' <summary>
    ''' Turns the light off the same way the second click does, but leaves the storyboard alone.
    ''' </summary>
    Private Sub Storyboard_Completed_1(sender As Object, e As EventArgs)
        LeftDoorLightOn = False
        DecreasePowerUsage()
        mdiaLeftDoorLight.Stop()
    End Sub

    Private Sub BtnRightLight_Click(sender As Object, e As RoutedEventArgs) Handles btnRightLight.Click
        If Not RightDoorLightOn Then
            RightDoorLightOn = True
            IncreasePowerUsage()
            mdiaRightDoorLight.Play()
            Resources("strybrdRightLight").Begin()
            If Angel2Location = 5 Then
                PlaySoundAsset("Assets\Angels\Windowscare.mp3", 0.5)
            End If
        ElseIf RightDoorLightOn Then
            RightDoorLightOn = False
            DecreasePowerUsage()
            mdiaRightDoorLight.Stop()
            Resources("strybrdRightLight").Stop()
        End If
    End Sub

    ''' <summary>
    ''' Pans the view left. It triggers the first-sight scare of an angry left angel and the attack
    ''' of one waiting to jump out.
    ''' </summary>
    Private Sub RctLeft_MouseEnter(sender As Object, e As Input.MouseEventArgs) Handles rctLeft.MouseEnter
        Resources("strbrdLeft").Begin()
        FOV = 0
        If LeftAngelSeen = False And LeftAngel = True And LeftAngelState = 1 Then
            LeftAngelSeen = True
            Scare()
        End If
        ' A waiting left angel attacks as soon as the player looks left. The three zones are
        ' hidden so FOV cannot change during the scroll jumpscare.
        If imgJumpscareAngelLeft.Visibility = Visibility.Visible Then
            Playing = False
            rctLeft.Visibility = Visibility.Hidden
            rctMiddle.Visibility = Visibility.Hidden
            rctRight.Visibility = Visibility.Hidden
            Resources("strbrdLeft").Stop()
            Resources("strybrdLeftScrollJumpscare").Begin()
            ' ScareType 0 matches neither storyboard branch in Scare, so only the sound plays.
            Scare(0)
        End If
    End Sub

    ''' <summary>
    ''' Looking to the middle also sets off a waiting left angel, but there is no first-sight scare
    ''' here.
    ''' </summary>
    Private Sub RctMiddle_MouseEnter(sender As Object, e As Input.MouseEventArgs) Handles rctMiddle.MouseEnter
        Resources("strybrdMiddle").Begin()
        FOV = 1
        If imgJumpscareAngelLeft.Visibility = Visibility.Visible Then
            Playing = False
            rctLeft.Visibility = Visibility.Hidden
            rctMiddle.Visibility = Visibility.Hidden
            rctRight.Visibility = Visibility.Hidden
            Resources("strybrdMiddle").Stop()
            Resources("strybrdLeftScrollJumpscare").Begin()
            Scare(0)
        End If
    End Sub

    ''' <summary>
    ''' Looking right only plays the first-sight scare of an angry right angel; the right angel has
    ''' no waiting stage to trigger.
    ''' </summary>
    Private Sub RctRight_MouseEnter(sender As Object, e As Input.MouseEventArgs) Handles rctRight.MouseEnter
        Resources("strybrdRight").Begin()
        FOV = 2
        If RightAngelSeen = False And RightAngel = True And RightAngelState = 1 Then
            RightAngelSeen = True
            Scare(2)
        End If
    End Sub

    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs)
    End Sub

    Sub PlaySmallMoveSFX(Optional Volume As Double = 0.5)
        Dim angelsound As New MediaElement With {
            .Source = New Uri(Application.StartupPath & "\Assets\Angels\MoveSmall.wav"),
            .LoadedBehavior = MediaState.Manual,
            .Visibility = Visibility.Hidden,
            .Volume = Volume
        }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
    End Sub

    ''' <summary>
    ''' Volume and Balance pass straight to the element, so callers place the sound by distance and
    ''' side.
    ''' </summary>
    Sub PlayMediumMoveSFX(Optional Volume As Double = 0.5, Optional Balance As Double = 0)
        Dim angelsound As New MediaElement With {
            .Source = New Uri(Application.StartupPath & "\Assets\Angels\MoveMedium.wav"),
            .LoadedBehavior = MediaState.Manual,
            .Visibility = Visibility.Hidden,
            .Volume = Volume,
            .Balance = Balance
        }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
    End Sub

    Sub PlayTinyMoveSFX(Optional Volume As Double = 0.5, Optional Balance As Double = 0)
        Dim angelsound As New MediaElement With {
            .Source = New Uri(Application.StartupPath & "\Assets\Angels\MoveTiny.m4a"),
            .LoadedBehavior = MediaState.Manual,
            .Visibility = Visibility.Hidden,
            .Volume = Volume,
            .Balance = Balance
        }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
    End Sub

    ''' <summary>
    ''' Plays the scare sound at full volume. ScareType 1 and 2 also start the left or right scare
    ''' storyboard, and any other value plays the sound only.
    ''' </summary>
    Sub Scare(Optional ScareType As Integer = 1)
        Dim angelsound As New MediaElement With {
            .Source = New Uri(Application.StartupPath & "\Assets\Angels\Scare.m4a"),
            .Volume = 1,
            .LoadedBehavior = MediaState.Manual,
            .Visibility = Visibility.Hidden
        }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
        If ScareType = 1 Then
            Resources("strybrdLeftScare").Begin()
        ElseIf ScareType = 2 Then
            Resources("strybrdRightScare").Begin()
        End If
    End Sub

    ''' <summary>
    ''' Right-side twin of Storyboard_Completed_1.
    ''' </summary>
    Private Sub Storyboard_Completed_2(sender As Object, e As EventArgs)
        RightDoorLightOn = False
        DecreasePowerUsage()
        mdiaRightDoorLight.Stop()
    End Sub

    Private Sub BtnLeftDoor_Click(sender As Object, e As RoutedEventArgs) Handles btnLeftDoor.Click
        ' Stop rewinds the shared door sound, so quick clicks restart it instead of being ignored.
        mdiaDoorClose.Stop()
        mdiaDoorClose.Play()
        If LeftDoorOpen = True Then
            LeftDoorOpen = False
            IncreasePowerUsage()
            Resources("strybrdLeftDoor").Begin()
        ElseIf LeftDoorOpen = False Then
            LeftDoorOpen = True
            DecreasePowerUsage()
            Resources("strybrdLeftDoorOpen").Begin()
        End If
    End Sub

    Private Sub BtnRightDoor_Click(sender As Object, e As RoutedEventArgs) Handles btnRightDoor.Click
        mdiaDoorClose.Stop()
        mdiaDoorClose.Play()
        If RightDoorOpen = True Then
            RightDoorOpen = False
            IncreasePowerUsage()
            Resources("strybrdRightDoor").Begin()
        ElseIf RightDoorOpen = False Then
            RightDoorOpen = True
            DecreasePowerUsage()
            Resources("strybrdRightDoorOpen").Begin()
        End If
    End Sub

    ''' <summary>
    ''' Blanks the scene and mutes the music and hum before strybrdDead fades the page out.
    ''' </summary>
    Private Sub Storyboard_Completed_3(sender As Object, e As EventArgs)
        grdBackdrop.Opacity = 0
        mdiaMusic.IsMuted = True
        Resources("strybrdLeftJumpscare").Stop()
        Resources("strybrdRightJumpscare").Stop()
        mdiaAmbientLights.IsMuted = True
        Resources("strybrdDead").Begin()
    End Sub

    Private Sub Storyboard_Completed_4(sender As Object, e As EventArgs)
        ' The night is over, so its timers stop ticking on this page.
        tmrTime.Stop()
        tmrGame.Stop()
        tmrPower.Stop()
        tmrStats.Stop()
        ' NavigationService is Nothing when the page is not hosted in a navigator, and the Try
        ' ignores that case.
        Try
            NavigationService.Navigate(New pgeMenu)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Reopens both doors and marks both angels seen.
    ''' </summary>
    Private Sub Storyboard_Completed_5(sender As Object, e As EventArgs)
        Resources("strybrdLeftDoorOpen").Begin()
        Resources("strybrdRightDoorOpen").Begin()
        LeftAngelSeen = True
        RightAngelSeen = True
        LeftDoorOpen = True
        RightDoorOpen = True
        ' The result is assigned back to an Integer with round-half-to-even, so 20 becomes 6 and
        ' 10 becomes 4 (from 3.5). Rolls become several times more likely.
        Randomness = (Randomness / 4) + 1
    End Sub

    ''' <summary>
    ''' Fires when Play opens mdiaJumpscare, from Jumpscare with the power out or from the D5 cheat.
    ''' </summary>
    Private Sub MdiaJumpscare_MediaOpened(sender As Object, e As RoutedEventArgs) Handles mdiaJumpscare.MediaOpened
        Dim angelsound As New MediaElement With {
        .Source = New Uri(Application.StartupPath & "\Assets\Angels\VOLTAGE.wav"),
        .LoadedBehavior = MediaState.Manual,
        .Visibility = Visibility.Hidden
    }
        grdBackdrop.Children.Add(angelsound)
        angelsound.Play()
        Resources("strybrdNewJumpscare").Begin()
    End Sub

    Private Sub MdiaJumpscare_MediaEnded(sender As Object, e As RoutedEventArgs) Handles mdiaJumpscare.MediaEnded
        Resources("strybrdDead").Begin()
    End Sub

    Private Sub Storyboard_Completed_6(sender As Object, e As EventArgs)
        Resources("strybrdDead").Begin()
    End Sub

    ''' <summary>
    ''' Debug panel: starts the selected resource. Any error from the lookup or the late-bound Begin
    ''' call is ignored.
    ''' </summary>
    Private Sub Button_Click_1(sender As Object, e As RoutedEventArgs)
        Try
            Resources(lstStoryboards.SelectedItem).Begin()
        Catch

        End Try
    End Sub

    Private Sub Button_Click_2(sender As Object, e As RoutedEventArgs)
        Try
            Resources(lstStoryboards.SelectedItem).Stop()
        Catch

        End Try
    End Sub

    Private Sub Button_Click_3(sender As Object, e As RoutedEventArgs)
        grdDebugPanel.Visibility = Visibility.Hidden
    End Sub

    ''' <summary>
    ''' Calls any public parameterless member of this page by name, such as tmrTime_Tick; errors are
    ''' shown in a message box.
    ''' </summary>
    Private Sub Button_Click_4(sender As Object, e As RoutedEventArgs)
        Dim txt As String = InputBox("Run...")
        Try
            If txt <> "" Then
                CallByName(Me, txt, CallType.Method)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GrdDebugPanel_PreviewKeyDown(sender As Object, e As KeyEventArgs) Handles grdDebugPanel.PreviewKeyDown

    End Sub

    ''' <summary>
    ''' Advances the saved night number before the page fades out; the Try ignores a failure to
    ''' update the setting.
    ''' </summary>
    Private Sub Storyboard_Completed_7(sender As Object, e As EventArgs)
        Try
            My.Settings.Night += 1
        Catch
        End Try
        Resources("strybrdDead").Begin()
    End Sub

    ''' <summary>
    ''' Case-insensitive substring filter of resource keys; an empty search lists every key.
    ''' </summary>
    Private Sub TxtStoryboardSearch_TextChanged(sender As Object, e As TextChangedEventArgs) Handles txtStoryboardSearch.TextChanged
        lstStoryboards.Items.Clear()
        For Each sb In Resources
            If sb.Key.ToString.ToLower.Contains(txtStoryboardSearch.Text.ToLower) Then lstStoryboards.Items.Add(sb.Key)
        Next
    End Sub

    ''' <summary>
    ''' Unchecking removes angel 1 from the window rolls; Start loads the box from the field.
    ''' </summary>
    Private Sub ChkAngel1_Click(sender As Object, e As RoutedEventArgs) Handles chkAngel1.Click
        Angel1 = chkAngel1.IsChecked
    End Sub

    ''' <summary>
    ''' The Double slider value is rounded into Randomness, so moving it left makes every roll more
    ''' likely.
    ''' </summary>
    Private Sub SldrDifficulty_ValueChanged(sender As Object, e As RoutedPropertyChangedEventArgs(Of Double)) Handles sldrDifficulty.ValueChanged
        Randomness = sldrDifficulty.Value
    End Sub

    Private Sub ChkAngel2_Click(sender As Object, e As RoutedEventArgs) Handles chkAngel2.Click
        Angel2 = chkAngel2.IsChecked
    End Sub

    Private Sub BtnCamera_Click(sender As Object, e As RoutedEventArgs) Handles btnCamera.Click

    End Sub

    ''' <summary>
    ''' Hovering toggles the camera. Mouse events promoted from touch are skipped because
    ''' PreviewTouchDown has already toggled, and one touch would otherwise toggle twice.
    ''' </summary>
    Private Sub btnCamera_MouseEnter(sender As Object, e As Input.MouseEventArgs) Handles btnCamera.MouseEnter
        If Not e.StylusDevice Is Nothing Then
            If e.StylusDevice.TabletDevice.Type = Input.TabletDeviceType.Touch Then
                Exit Sub
            End If
        End If
        ToggleCamera()
    End Sub

    Private Sub BtnCamera_PreviewTouchDown(sender As Object, e As Input.TouchEventArgs) Handles btnCamera.PreviewTouchDown
        ToggleCamera()
    End Sub

    ''' <summary>
    ''' Flips the camera, adding its power drain while it is open.
    ''' </summary>
    Sub ToggleCamera()
        If CameraOpen = False Then
            CameraOpen = True
            IncreasePowerUsage()
            Resources("strybrdCameraOpen").Begin()
        ElseIf CameraOpen = True Then
            CameraOpen = False
            DecreasePowerUsage()
            Resources("strybrdCameraClose").Begin()
        End If
    End Sub

    Private Sub btnCamera_ManipulationStarted(sender As Object, e As Input.ManipulationStartedEventArgs) Handles btnCamera.ManipulationStarted

    End Sub

    Private Sub btnCamera_PreviewMouseMove(sender As Object, e As Input.MouseEventArgs) Handles btnCamera.PreviewMouseMove

    End Sub

    Private Sub btnCamera_MouseMove(sender As Object, e As Input.MouseEventArgs) Handles btnCamera.MouseMove

    End Sub

    Private Sub btnCamera_MouseLeave(sender As Object, e As Input.MouseEventArgs) Handles btnCamera.MouseLeave

    End Sub

    Private Sub btnCamera_PreviewTouchUp(sender As Object, e As Input.TouchEventArgs) Handles btnCamera.PreviewTouchUp

    End Sub

    ''' <summary>
    ''' Swaps the empty window image for the angel image, so exactly one of the two shows.
    ''' </summary>
    Private Sub ImgLeftWindowAngel_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles imgLeftWindowAngel.IsVisibleChanged
        If imgLeftWindowAngel.Visibility = Visibility.Visible Then

            imgLeftWindow.Visibility = Visibility.Hidden
        ElseIf imgLeftWindowAngel.Visibility = Visibility.Hidden Then

            imgLeftWindow.Visibility = Visibility.Visible
        End If
    End Sub

    Private Sub imgRightWindowAngel_IsVisibleChanged(sender As Object, e As DependencyPropertyChangedEventArgs) Handles imgRightWindowAngel.IsVisibleChanged
        If imgRightWindowAngel.Visibility = Visibility.Visible Then

            imgRightWindow.Visibility = Visibility.Hidden
        ElseIf imgRightWindowAngel.Visibility = Visibility.Hidden Then

            imgRightWindow.Visibility = Visibility.Visible
        End If
    End Sub

    ''' <summary>
    ''' Stops both camera storyboards once one of them completes.
    ''' </summary>
    Private Sub Storyboard_Completed_8(sender As Object, e As EventArgs)
        Resources("strybrdCameraOpen").Stop()
        Resources("strybrdCameraClose").Stop()
    End Sub
End Class
