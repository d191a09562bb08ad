' Hosts the app's frmMain frame, which starts on pgeMenu, and switches between a bordered window
' and a borderless maximized full-screen mode. F11, Alt+Enter and a "Full Screen" item added to
' the system menu all call Fullscreen; the menu item's WM_SYSCOMMAND reaches WndProc through a
' hook on the window's HwndSource. Entering full screen plays a fade-out on a separate animation
' window, and that storyboard's Completed handler switches the style and starts a fade-in.
' WindowStyle is the mode flag: SingleBorderWindow means windowed and None means full screen.
' Closing saves that flag to My.Settings.FullScreen, and Window_Loaded restores it.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows
Imports System.Windows.Input
Imports System.Windows.Interop
Imports System.Windows.Media
Imports System.Windows.Media.Animation

Public Class MainWindow

    ''' <summary>
    ''' Set in Window_Loaded so other code can reach this window; it is Nothing before then.
    ''' </summary>
    Public Shared CurrentMainWindow As MainWindow

    ''' <summary>
    ''' One animation window is reused for every toggle, so its storyboard keeps any handlers added
    ''' to it.
    ''' </summary>
    Private wndFullscreenAnimation1 As New wndFullscreenAnimation

    ''' <summary>
    ''' Command ID of the appended system menu item, matched against wParam in WndProc; it must stay
    ''' clear of the SC_ system command values, which start at &amp;HF000.
    ''' </summary>
    Dim SYSMENU_Fullscreen_ID As Integer = 2
    Const WM_SYSCOMMAND As Integer = &H112 'MAD magic number
    Const MF_STRING As Integer = &H0
    Const MF_SEPARATOR As Integer = &H800


    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function AppendMenu(ByVal hMenu As IntPtr, ByVal uFlags As Integer, ByVal uIDNewItem As Integer, ByVal lpNewItem As String) As Boolean
    End Function
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetSystemMenu(hWnd As IntPtr, bRevert As Boolean) As IntPtr
    End Function

    Private Sub FrmMain_Loaded(sender As Object, e As RoutedEventArgs) Handles frmMain.Loaded
        frmMain.Navigate(New pgeMenu)
    End Sub

    ''' <summary>
    ''' The function never sets a return value, so it returns IntPtr.Zero and leaves handled False;
    ''' normal processing still runs for every message.
    ''' </summary>
    Private Function WndProc(hwnd As System.IntPtr, msg As Integer, wParam As System.IntPtr, lParam As System.IntPtr, ByRef handled As Boolean) As System.IntPtr
        If (msg = WM_SYSCOMMAND) AndAlso wParam = SYSMENU_Fullscreen_ID Then
            Fullscreen()
        End If
    End Function

    Private Sub Window_Loaded(sender As Object, e As RoutedEventArgs)

        CurrentMainWindow = Me
        Try
            ' PresentationSource only exists once the window has a handle, so this runs on Loaded;
            ' any failure here is swallowed and the menu item is simply absent.
            Dim src As HwndSource = PresentationSource.FromVisual(Me)
            src.AddHook(New HwndSourceHook(AddressOf WndProc))
            ' bRevert False returns the window's own copy of the system menu, so the separator and
            ' item are appended to the end of that copy.
            Dim hMenu As IntPtr = GetSystemMenu(New WindowInteropHelper(Me).Handle, False)
            AppendMenu(hMenu, MF_SEPARATOR, 0, String.Empty)
            AppendMenu(hMenu, MF_STRING, SYSMENU_Fullscreen_ID, "&Full Screen")
        Catch

        End Try

        LoadSettings()


        ' In the fallback path each call flips the style (None, SingleBorderWindow, None), so
        ' three calls end in full screen; when the animation starts instead, the style changes
        ' only later, in FadeOutAnimation_Completed.
        If My.Settings.FullScreen Then
            'Fix for the application changing out of fullscreen monitor on started
            Fullscreen()
            Fullscreen()
            Fullscreen()
        End If
        Me.Title = System.Windows.Forms.Application.ProductName
    End Sub

    Public Sub LoadSettings()
        RenderOptions.SetBitmapScalingMode(Me, My.Settings.GraphicsQuiality)
        RenderOptions.ProcessRenderMode = My.Settings.RenderMode
        ' Brightness values below 50 leave the frame's opacity unchanged, so it never dims below
        ' half; for example, 75 gives 0.75.
        If My.Settings.Brightness >= 50 Then
            frmMain.Opacity = My.Settings.Brightness / 100
        End If

        ' This only adds the dictionary; removing it is left to the state-change and activation
        ' handlers.
        If My.Settings.Mute Then
            Application.Current.Resources.MergedDictionaries.Add(Application.Current.Resources("Mute"))
        End If
    End Sub

    Private Sub Window_PreviewKeyDown(sender As Object, e As KeyEventArgs)
        If e.Key = Key.F11 Then Fullscreen() 'f11 is for toggle fullscreen
        ' Alt+Enter arrives as Key.System, with the actual key in SystemKey.
        If e.SystemKey = Key.Enter And My.Computer.Keyboard.AltKeyDown Then Fullscreen() 'alt+enter is for toggel fullscreen

        'f12 is dev/dia use only
        If e.Key = Key.F12 Then MsgBox(FocusManager.GetFocusedElement(Me).GetType.ToString)
    End Sub

    ''' <summary>
    ''' Returning to Normal restores the border and resizing, so un-maximizing a borderless window
    ''' puts it back in windowed mode.
    ''' </summary>
    Private Sub Window_StateChanged(sender As Object, e As EventArgs)
        If Me.WindowState = WindowState.Maximized Then
            Return
        ElseIf Me.WindowState = WindowState.Normal Then
            Me.ResizeMode = ResizeMode.CanResize
            Me.WindowStyle = WindowStyle.SingleBorderWindow
        End If
    End Sub

    Public Sub Fullscreen() 'function to set the app to full screen
        ' Other window styles fall through both branches and do nothing.
        If Me.WindowStyle = WindowStyle.SingleBorderWindow Then
            Try
                'windowed mode, bo set to full screen
                Dim fadeout As Storyboard = wndFullscreenAnimation1.Resources("strybrdFadeOut")
                ' Removed first so repeated toggles keep a single handler.
                RemoveHandler fadeout.Completed, AddressOf FadeOutAnimation_Completed
                AddHandler fadeout.Completed, AddressOf FadeOutAnimation_Completed
                wndFullscreenAnimation1.Show()
                Activate()
                ' Completion raises FadeOutAnimation_Completed, which performs the switch.
                wndFullscreenAnimation1.Resources("strybrdFadeOut").Begin()
            Catch
                'fading animation fails, set fullscreen without animation
                Me.WindowState = WindowState.Normal

                ' Same order as FadeOutAnimation_Completed: restore to Normal, strip the border,
                ' then maximize, so the maximized size is taken for a borderless window.
                Me.ResizeMode = ResizeMode.NoResize
                Me.WindowStyle = WindowStyle.None

                Me.WindowState = WindowState.Maximized
            End Try

        ElseIf Me.WindowStyle = WindowStyle.None Then
            'full screen mode, bo set to windowed
            Me.ResizeMode = ResizeMode.CanResize
            ' WindowState is left as it is, so a maximized full-screen window stays maximized but
            ' regains its border.
            Me.WindowStyle = WindowStyle.SingleBorderWindow
        End If
    End Sub

    Public Sub FadeOutAnimation_Completed(sender As Object, e As EventArgs)
        ' Setting Normal first triggers Window_StateChanged, which sets SingleBorderWindow; the
        ' next two lines then overwrite that before Maximized is applied.
        Me.WindowState = WindowState.Normal

        Me.ResizeMode = ResizeMode.NoResize
        Me.WindowStyle = WindowStyle.None

        Me.WindowState = WindowState.Maximized
        ' The fade-in runs on the animation window after this window has already become borderless
        ' and maximized.
        wndFullscreenAnimation1.Resources("strybrdFadeIn").Begin()
    End Sub

    Private Sub MainWindow_StateChanged(sender As Object, e As EventArgs) Handles Me.StateChanged 'mute when minimize and unmute when unminimized
        If Me.WindowState = WindowState.Minimized Then
            Try
                Application.Current.Resources.MergedDictionaries.Add(Application.Current.Resources("Mute"))
            Catch
            End Try

        Else
            Try
                ' This removes the dictionary even when My.Settings.Mute is set, whereas App's
                ' Activated handler checks that setting first.
                Application.Current.Resources.MergedDictionaries.Remove(Application.Current.Resources("Mute"))
            Catch

            End Try

        End If

    End Sub

    Private Sub Window_TouchMove(sender As Object, e As TouchEventArgs)
        ' Touch movement hides the pointer until real mouse movement restores it in
        ' Window_PreviewMouseMove.
        Me.Cursor = System.Windows.Input.Cursors.None
        'force cursor is necessary, otherwise the cursor won't be invisible
        Me.ForceCursor = True

    End Sub

    Private Sub Window_PreviewMouseMove(sender As Object, e As MouseEventArgs)
        ' Mouse events promoted from stylus or touch input carry a StylusDevice, so only genuine
        ' mouse movement shows the cursor again.
        If e.StylusDevice Is Nothing Then
            Me.Cursor = Nothing
            Me.ForceCursor = False
        End If
    End Sub

    Private Sub MainWindow_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' The style flag is stored here so that Window_Loaded can reopen the window in the same
        ' mode.
        If Me.WindowStyle = WindowStyle.SingleBorderWindow Then
            My.Settings.FullScreen = False

        ElseIf Me.WindowStyle = WindowStyle.None Then
            My.Settings.FullScreen = True
        End If

    End Sub

End Class
