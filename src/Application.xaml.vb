Imports System.Runtime.InteropServices
Imports System.Windows
Imports System.Windows.Threading

''' <summary>
''' Runs its Startup handler before the StartupUri main window is created, so DPI awareness and the
''' reset prompt happen before any game window exists.
''' </summary>
Class App

    'change dpi       
    <DllImport("user32.dll", SetLastError:=True)>
    Public Shared Function SetProcessDpiAwarenessContext(ByVal dpiFlag As Integer) As Boolean
    End Function

    Enum DPI_AWARENESS_CONTEXT As Integer
        ''' <summary>
        ''' Set DPI awareness to unaware. The system automatically renders all content at 96 DPI. The system scales the content when it is displayed on monitors with a DPI other than 96.
        ''' </summary>
        ''' <remarks>Optional in App.manifest: DPI_AWARENESS_CONTEXT_UNAWARE</remarks>
        DPI_AWARENESS_CONTEXT_UNAWARE = 16
        ''' <summary>
        ''' Set DPI awareness to system-dpi awareness. The application queries the DPI of the primary monitor once and uses that value for scaling on all monitors.
        ''' </summary>
        ''' <remarks>Optional in App.manifest: DPI_AWARENESS_CONTEXT_SYSTEM_AWARE</remarks>
        DPI_AWARENESS_CONTEXT_SYSTEM_AWARE = 17
        ''' <summary>
        ''' Set DPI awareness to per-monitor DPI awareness. The application queries for the DPI of a monitor when its DPI changes and rescales the UI to match. 
        ''' </summary>
        ''' <remarks>Optional in App.manifest: DPI_AWARENESS_CONTEXT_PER_MONITOR_AWARE</remarks>
        DPI_AWARENESS_CONTEXT_PER_MONITOR_AWARE = 18
        ''' <summary>
        ''' Set DPI awareness to per-monitor DPI awareness. The application queries for the DPI of a monitor when its DPI changes and rescales the UI to match. 
        ''' </summary>
        ''' <remarks>Optional in App.manifest: DPI_AWARENESS_CONTEXT_PER_MONITOR_AWARE_V2</remarks>
        DPI_AWARENESS_CONTEXT_PER_MONITOR_AWARE_V2 = 34
    End Enum

    ''' <summary>
    ''' Passed to native code as its integer value, so the members must stay in this order (0, 1,
    ''' 2).
    ''' </summary>
    Enum PROCESS_DPI_AWARENESS
        Process_DPI_Unaware
        Process_System_DPI_Aware
        Process_Per_Monitor_DPI_Aware
    End Enum

    <DllImport("SHCore.dll", SetLastError:=True)>
    Public Shared Function SetProcessDpiAwareness(awareness As PROCESS_DPI_AWARENESS) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Shared Function SetProcessDPIAware() As Boolean
    End Function

    Private Sub Application_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup

        ' Only a thrown exception, such as a missing entry point on older Windows, moves on to the
        ' next fallback. A False return does not.
        Try
            Try
                SetProcessDpiAwarenessContext(App.DPI_AWARENESS_CONTEXT.DPI_AWARENESS_CONTEXT_PER_MONITOR_AWARE_V2)
            Catch
                Try
                    SetProcessDpiAwareness(PROCESS_DPI_AWARENESS.Process_Per_Monitor_DPI_Aware)
                Catch
                    Try
                        SetProcessDPIAware()
                    Catch

                    End Try
                End Try
            End Try
        Catch

        End Try

        Try
            System.Windows.Forms.Application.EnableVisualStyles()
        Catch

        End Try

        ' "r" and "s" must each be a whole argument: "-r" or "R" does not match. Holding Ctrl
        ' while starting also offers the reset.
        If e.Args.Contains("r") Or My.Computer.Keyboard.CtrlKeyDown Then
            If MsgBox("Would you like to reset all data for this app?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The reset values are written to disk by the save in Application_Exit.
                My.Settings.Reset()
            End If
        End If

        If e.Args.Contains("s") Then
            Dim settingsPopUp As New frmSettings
            ' ShowDialog blocks, so the main window opens only after the dialog closes.
            settingsPopUp.ShowDialog()
        End If
    End Sub

    Private Sub Application_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            ' With the Mute setting on, the dictionary stays merged even when the app is active
            ' again.
            If Not My.Settings.Mute Then Resources.MergedDictionaries.Remove(Resources("Mute"))
        Catch
        End Try
    End Sub
    Private Sub Application_Deactivated(sender As Object, e As System.EventArgs) Handles Me.Deactivated
        Try
            Resources.MergedDictionaries.Add(Resources("Mute"))
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Delta is 120 per wheel notch. With 3 scroll lines, one notch up gives 120 * 10 * 3 / 120 =
    ''' 30 pixels.
    ''' </summary>
    Private Sub ScrollViewer_PreviewMouseWheel(sender As Object, e As System.Windows.Input.MouseWheelEventArgs)
        Try
            sender.ScrollToVerticalOffset(sender.VerticalOffset - (e.Delta * 10 * System.Windows.Forms.SystemInformation.MouseWheelScrollLines / 120))
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' This also persists the FullScreen flag, because MainWindow_Closing runs before Exit.
    ''' </summary>
    Private Sub Application_Exit(sender As Object, e As ExitEventArgs) Handles Me.Exit
        Try
            My.Settings.Save()
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Every unhandled exception on the UI thread is swallowed and the app keeps running.
    ''' </summary>
    Private Sub Application_DispatcherUnhandledException(sender As Object, e As DispatcherUnhandledExceptionEventArgs) Handles Me.DispatcherUnhandledException
        e.Handled = True
    End Sub
End Class
