' Edits the application's My.Settings through checkboxes, two trackbars, a combo box and a
' PropertyGrid, with a hosted WPF preview whose opacity follows the brightness value. On load the
' preview is attached to ElementHost1 and LoadSettings copies stored values into the controls,
' then sets Loaded. Control handlers write to My.Settings in memory at once, but only Apply and OK
' persist them through SaveSettings. Cancel closes without saving and without undoing in-memory
' changes. Reset and Reload replace the values and refresh the controls.
Imports System.Windows.Interop
Imports System.Windows.Media

Public Class frmSettings
    ''' <summary>
    ''' Stays False until LoadSettings finishes, so scroll and selection handlers ignore events
    ''' raised while the controls are being filled.
    ''' </summary>
    Dim Loaded As Boolean = False
    ' creates a new UserControl Instance which is the class that
    ' holds the xaml file ,markup and design
    Dim usrCtrlGamePreviewHost1 As New usrCtrlGamePreviewHost

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        If MsgBox("Are you sure you want to reset all data for this app? You must apply your settings for this to take effect.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                ' Reset only restores defaults in memory, so they are lost unless Apply or OK
                ' saves them afterwards.
                My.Settings.Reset()
                LoadSettings()
                MsgBox("All data has been reset.", MsgBoxStyle.Information)
            Catch
                MsgBox("An error occurred trying to reset settings.")
            End Try
        End If
    End Sub

    Private Sub btnReload_Click(sender As Object, e As EventArgs) Handles btnReload.Click
        If MsgBox("Would you like to reload all data for this app from the last time it was saved?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                My.Settings.Reload()
                LoadSettings()
                MsgBox("All data has been reloaded from the last time it was saved.", MsgBoxStyle.Information)
            Catch
                MsgBox("An error occurred trying to reset settings.")
            End Try
        End If
    End Sub

    Sub LoadSettings()
        ' A stored value outside a trackbar's range makes the Value assignment throw, and the
        ' error is skipped so the remaining controls are still filled.
        On Error Resume Next
        ' Unspecified stands for automatic quality, which ticks the checkbox and disables the
        ' slider.
        If My.Settings.GraphicsQuiality = BitmapScalingMode.Unspecified Then
            chkAutoGraphicsQuiality.Checked = True
            trkbtrQuiality.Enabled = False
        Else
            chkAutoGraphicsQuiality.Checked = False
            trkbtrQuiality.Value = My.Settings.GraphicsQuiality
            trkbtrQuiality.Enabled = True
        End If

        ' Only Default and SoftwareOnly map to the two combo entries, and any other stored mode
        ' leaves the selection unchanged.
        If My.Settings.RenderMode = RenderMode.Default Then
            cBoxRenderMode.SelectedIndex = 0
        ElseIf My.Settings.RenderMode = RenderMode.SoftwareOnly Then
            cBoxRenderMode.SelectedIndex = 1
        End If

        chkMute.Checked = My.Settings.Mute
        trkBrightness.Value = My.Settings.Brightness
        ' Opacity is changed only for brightness of 50 or more, so 80 gives 0.8, while 30 leaves
        ' the preview at its previous opacity.
        If Not My.Settings.Brightness < 50 Then
            usrCtrlGamePreviewHost1.Opacity = My.Settings.Brightness / 100
        End If

        chkCheats.Checked = My.Settings.Cheats
        chkLoadinStatus.Checked = My.Settings.ShowLoadingStatus
        chkSkipLoading.Checked = My.Settings.SkipLoadingAssets

        Loaded = True
    End Sub

    ''' <summary>
    ''' Declared without a return type, so it returns a boxed Boolean that the OK handler compares
    ''' with True.
    ''' </summary>
    Public Function SaveSettings()
        Try
            My.Settings.Save()
            Return True
        Catch ex As Exception
            MsgBox("An error occurred saving settings." & vbNewLine & ex.Message)
            Return False
        End Try
    End Function

    Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
        SaveSettings()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' When saving fails the error has already been shown and the form stays open.
        If SaveSettings() = True Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub chkAutoGraphicsQuiality_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoGraphicsQuiality.CheckedChanged, chkMute.CheckedChanged

    End Sub

    Private Sub chkAutoGraphicsQuiality_Click(sender As Object, e As EventArgs) Handles chkAutoGraphicsQuiality.Click
        ' Click is raised by the user's click rather than by the Checked assignments in
        ' LoadSettings, so no Loaded check is needed here.
        On Error Resume Next
        If chkAutoGraphicsQuiality.Checked = True Then
            My.Settings.GraphicsQuiality = BitmapScalingMode.Unspecified
            trkbtrQuiality.Enabled = False
        Else
            ' A stored Unspecified is outside 1 to 3, so this assignment is skipped and the slider
            ' keeps its position, which is then stored as the fixed quality.
            trkbtrQuiality.Value = My.Settings.GraphicsQuiality
            My.Settings.GraphicsQuiality = trkbtrQuiality.Value
            trkbtrQuiality.Enabled = True
        End If

    End Sub

    Private Sub trkbtrQuiality_Scroll(sender As Object, e As EventArgs) Handles trkbtrQuiality.Scroll
        On Error Resume Next
        ' Guards against Scroll events before the stored quality has been shown, which would
        ' otherwise overwrite it.
        If Loaded Then
            My.Settings.GraphicsQuiality = trkbtrQuiality.Value
        End If

    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' set the host as Child of ElementHost1
        ElementHost1.Child = usrCtrlGamePreviewHost1
        Me.Text = Application.ProductName & " Settings"
        LoadSettings()
        Try
            ' The grid edits the same My.Settings instance directly, bypassing the handlers, and a
            ' failure to attach it is ignored.
            PropertyGrid1.SelectedObject = My.Settings
        Catch
        End Try
    End Sub

    Private Sub cBoxRenderMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cBoxRenderMode.SelectedIndexChanged
        ' Setting SelectedIndex in LoadSettings raises this event, and the guard keeps that from
        ' writing the value back.
        If Loaded = True Then
            If cBoxRenderMode.SelectedIndex = 0 Then
                My.Settings.RenderMode = RenderMode.Default
            ElseIf cBoxRenderMode.SelectedIndex = 1 Then
                My.Settings.RenderMode = RenderMode.SoftwareOnly
            End If
        End If
    End Sub

    Private Sub chkMute_Click(sender As Object, e As EventArgs) Handles chkMute.Click
        ' Click fires after the check state toggles, so Checked already holds the new value.
        My.Settings.Mute = chkMute.Checked
    End Sub

    Private Sub trkBrightness_Scroll(sender As Object, e As EventArgs) Handles trkBrightness.Scroll
        If Loaded Then
            My.Settings.Brightness = trkBrightness.Value
            ' Uses the same threshold of 50 as LoadSettings, so sliding below it leaves the
            ' preview at its last opacity of at least 0.5.
            If Not My.Settings.Brightness < 50 Then
                usrCtrlGamePreviewHost1.Opacity = My.Settings.Brightness / 100
            End If
        End If
    End Sub

    Private Sub chkCheats_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub chkCheats_Click_1(sender As Object, e As EventArgs) Handles chkCheats.Click
        My.Settings.Cheats = chkCheats.Checked
    End Sub

    Private Sub chkLoadinStatus_Click(sender As Object, e As EventArgs) Handles chkLoadinStatus.Click
        My.Settings.ShowLoadingStatus = chkLoadinStatus.Checked
    End Sub

    Private Sub chkSkipLoading_Click(sender As Object, e As EventArgs) Handles chkSkipLoading.Click
        My.Settings.SkipLoadingAssets = chkSkipLoading.Checked
    End Sub
End Class
