Imports System.Windows
Imports System.Windows.Controls

Public Class pgeMinigame
    Private Sub Page_Loaded(sender As Object, e As RoutedEventArgs)
        ' Focus inside the page lets the arrow keys reach Page_PreviewKeyDown.
        btnHitTest.Focus()
    End Sub

    Private Sub Button_Click(sender As Object, e As RoutedEventArgs)
        ' Reports the type of whatever element sits at canvas point (1,1).
        MsgBox(cnvsMain.InputHitTest(New Point(1, 1)).GetType().ToString)
    End Sub

    Private Sub GrdGame_PreviewKeyDown(sender As Object, e As Input.KeyEventArgs) Handles grdGame.PreviewKeyDown
    End Sub

    ''' <summary>
    ''' Open space means the hit test returns the canvas itself, which needs the canvas Background
    ''' set. Points off the canvas return no element, so the square stops at the edges.
    ''' </summary>
    Private Sub Page_PreviewKeyDown(sender As Object, e As Input.KeyEventArgs)
        ' moving up
        If e.Key = Input.Key.Up Then
            ' Probes both leading corners one step (3 pixels) above the square, e.g. at Left 50,
            ' Top 50 it tests (50,47) and (70,47).
            If cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer), Canvas.GetTop(rctPlayer) - 3)) Is cnvsMain And cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer) + rctPlayer.Width, Canvas.GetTop(rctPlayer) - 3)) Is cnvsMain Then
                Canvas.SetTop(rctPlayer, Canvas.GetTop(rctPlayer) - 3)
            End If
        End If

        ' moving down

        If e.Key = Input.Key.Down Then
            If cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer), Canvas.GetTop(rctPlayer) + rctPlayer.Height + 3)) Is cnvsMain And cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer) + rctPlayer.Width, Canvas.GetTop(rctPlayer) + rctPlayer.Height + 3)) Is cnvsMain Then
                Canvas.SetTop(rctPlayer, Canvas.GetTop(rctPlayer) + 3)
            End If
        End If

        ' moving left
        If e.Key = Input.Key.Left Then
            If cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer) - 3, Canvas.GetTop(rctPlayer))) Is cnvsMain And cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer) - 3, Canvas.GetTop(rctPlayer) + rctPlayer.Height)) Is cnvsMain Then
                Canvas.SetLeft(rctPlayer, Canvas.GetLeft(rctPlayer) - 3)
            End If
        End If


        ' moving right
        If e.Key = Input.Key.Right Then
            ' The right edge is Left + Width, so at Left 50 the probes sit at x 73.
            If cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer) + rctPlayer.Width + 3, Canvas.GetTop(rctPlayer))) Is cnvsMain And cnvsMain.InputHitTest(New Point(Canvas.GetLeft(rctPlayer) + rctPlayer.Width + 3, Canvas.GetTop(rctPlayer) + rctPlayer.Height)) Is cnvsMain Then

                Canvas.SetLeft(rctPlayer, Canvas.GetLeft(rctPlayer) + 3)
            End If
        End If
    End Sub

End Class
