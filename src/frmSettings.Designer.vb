<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.pgeGeneral = New System.Windows.Forms.TabPage()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblAudio = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkMute = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblGraphics = New System.Windows.Forms.Label()
        Me.pnlGraphics = New System.Windows.Forms.Panel()
        Me.cBoxRenderMode = New System.Windows.Forms.ComboBox()
        Me.trkbtrQuiality = New System.Windows.Forms.TrackBar()
        Me.chkAutoGraphicsQuiality = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.trkBrightness = New System.Windows.Forms.TrackBar()
        Me.lblBrightness = New System.Windows.Forms.Label()
        Me.pgeCheats = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkSkipLoading = New System.Windows.Forms.CheckBox()
        Me.chkLoadinStatus = New System.Windows.Forms.CheckBox()
        Me.chkCheats = New System.Windows.Forms.CheckBox()
        Me.pgeAdvanced = New System.Windows.Forms.TabPage()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.pgeGeneral.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlGraphics.SuspendLayout()
        CType(Me.trkbtrQuiality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.trkBrightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgeCheats.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pgeAdvanced.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnReload)
        Me.Panel1.Controls.Add(Me.btnApply)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(6, 575)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 42)
        Me.Panel1.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(273, 6)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(2)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 30)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(379, 6)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 30)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReload.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpProvider1.SetHelpString(Me.btnReload, "Reload all settings from the last time they were saved.")
        Me.btnReload.Location = New System.Drawing.Point(8, 6)
        Me.btnReload.Margin = New System.Windows.Forms.Padding(2)
        Me.btnReload.Name = "btnReload"
        Me.HelpProvider1.SetShowHelp(Me.btnReload, True)
        Me.btnReload.Size = New System.Drawing.Size(100, 30)
        Me.btnReload.TabIndex = 3
        Me.btnReload.Text = "Reload"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.Enabled = False
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApply.Location = New System.Drawing.Point(379, 6)
        Me.btnApply.Margin = New System.Windows.Forms.Padding(2)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(100, 30)
        Me.btnApply.TabIndex = 3
        Me.btnApply.Text = "Apply"
        Me.btnApply.UseVisualStyleBackColor = True
        Me.btnApply.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.pgeGeneral)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.pgeCheats)
        Me.TabControl1.Controls.Add(Me.pgeAdvanced)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(480, 569)
        Me.TabControl1.TabIndex = 3
        '
        'pgeGeneral
        '
        Me.pgeGeneral.BackColor = System.Drawing.SystemColors.Window
        Me.pgeGeneral.Controls.Add(Me.btnReset)
        Me.pgeGeneral.Controls.Add(Me.Label10)
        Me.pgeGeneral.Controls.Add(Me.lblAudio)
        Me.pgeGeneral.Controls.Add(Me.Panel3)
        Me.pgeGeneral.Controls.Add(Me.Label5)
        Me.pgeGeneral.Controls.Add(Me.Panel4)
        Me.pgeGeneral.Controls.Add(Me.lblGraphics)
        Me.pgeGeneral.Controls.Add(Me.pnlGraphics)
        Me.pgeGeneral.Location = New System.Drawing.Point(4, 29)
        Me.pgeGeneral.Margin = New System.Windows.Forms.Padding(2)
        Me.pgeGeneral.Name = "pgeGeneral"
        Me.pgeGeneral.Padding = New System.Windows.Forms.Padding(2)
        Me.pgeGeneral.Size = New System.Drawing.Size(472, 536)
        Me.pgeGeneral.TabIndex = 0
        Me.pgeGeneral.Text = "General"
        Me.pgeGeneral.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnReset.Location = New System.Drawing.Point(370, 489)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(95, 41)
        Me.btnReset.TabIndex = 15
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 499)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(363, 20)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Use this option to reset all data, including game data."
        '
        'lblAudio
        '
        Me.lblAudio.AutoSize = True
        Me.lblAudio.Location = New System.Drawing.Point(26, 430)
        Me.lblAudio.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAudio.Name = "lblAudio"
        Me.lblAudio.Size = New System.Drawing.Size(49, 20)
        Me.lblAudio.TabIndex = 12
        Me.lblAudio.Text = "Audio"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.chkMute)
        Me.Panel3.Location = New System.Drawing.Point(8, 438)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(457, 43)
        Me.Panel3.TabIndex = 13
        '
        'chkMute
        '
        Me.chkMute.AutoSize = True
        Me.chkMute.Checked = True
        Me.chkMute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMute.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpProvider1.SetHelpKeyword(Me.chkMute, "")
        Me.HelpProvider1.SetHelpString(Me.chkMute, "Select this option to mute all in game audio. Audio is automatically muted when th" &
        "e game window is minimsed or looses focus")
        Me.chkMute.Location = New System.Drawing.Point(21, 13)
        Me.chkMute.Name = "chkMute"
        Me.HelpProvider1.SetShowHelp(Me.chkMute, True)
        Me.chkMute.Size = New System.Drawing.Size(110, 25)
        Me.chkMute.TabIndex = 15
        Me.chkMute.Text = "Mute audio"
        Me.chkMute.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 301)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Switchable Graphics"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(8, 309)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(457, 118)
        Me.Panel4.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 13)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(446, 103)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'lblGraphics
        '
        Me.lblGraphics.AutoSize = True
        Me.lblGraphics.Location = New System.Drawing.Point(24, 12)
        Me.lblGraphics.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblGraphics.Name = "lblGraphics"
        Me.lblGraphics.Size = New System.Drawing.Size(66, 20)
        Me.lblGraphics.TabIndex = 0
        Me.lblGraphics.Text = "Graphics"
        '
        'pnlGraphics
        '
        Me.pnlGraphics.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGraphics.Controls.Add(Me.cBoxRenderMode)
        Me.pnlGraphics.Controls.Add(Me.trkbtrQuiality)
        Me.pnlGraphics.Controls.Add(Me.chkAutoGraphicsQuiality)
        Me.pnlGraphics.Controls.Add(Me.Label1)
        Me.pnlGraphics.Controls.Add(Me.Label6)
        Me.pnlGraphics.Location = New System.Drawing.Point(8, 20)
        Me.pnlGraphics.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlGraphics.Name = "pnlGraphics"
        Me.pnlGraphics.Size = New System.Drawing.Size(457, 277)
        Me.pnlGraphics.TabIndex = 1
        '
        'cBoxRenderMode
        '
        Me.cBoxRenderMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cBoxRenderMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cBoxRenderMode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cBoxRenderMode.FormattingEnabled = True
        Me.cBoxRenderMode.Items.AddRange(New Object() {"Hardware (If available)", "Software"})
        Me.cBoxRenderMode.Location = New System.Drawing.Point(8, 233)
        Me.cBoxRenderMode.Name = "cBoxRenderMode"
        Me.cBoxRenderMode.Size = New System.Drawing.Size(442, 28)
        Me.cBoxRenderMode.TabIndex = 17
        '
        'trkbtrQuiality
        '
        Me.HelpProvider1.SetHelpKeyword(Me.trkbtrQuiality, "")
        Me.HelpProvider1.SetHelpString(Me.trkbtrQuiality, "Here you can set the graphics quiality. Drag the slider to the left for lower qui" &
        "ality and to the right for higher quiality. Lowering quiality might improve perf" &
        "ormance.")
        Me.trkbtrQuiality.Location = New System.Drawing.Point(4, 93)
        Me.trkbtrQuiality.Maximum = 3
        Me.trkbtrQuiality.Minimum = 1
        Me.trkbtrQuiality.Name = "trkbtrQuiality"
        Me.HelpProvider1.SetShowHelp(Me.trkbtrQuiality, True)
        Me.trkbtrQuiality.Size = New System.Drawing.Size(446, 56)
        Me.trkbtrQuiality.TabIndex = 16
        Me.trkbtrQuiality.Value = 1
        '
        'chkAutoGraphicsQuiality
        '
        Me.chkAutoGraphicsQuiality.AutoSize = True
        Me.chkAutoGraphicsQuiality.Checked = True
        Me.chkAutoGraphicsQuiality.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoGraphicsQuiality.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpProvider1.SetHelpKeyword(Me.chkAutoGraphicsQuiality, "")
        Me.HelpProvider1.SetHelpString(Me.chkAutoGraphicsQuiality, "Set the quiality automatically. Tick this box if you don't know what grahics quial" &
        "ity to use.")
        Me.chkAutoGraphicsQuiality.Location = New System.Drawing.Point(8, 60)
        Me.chkAutoGraphicsQuiality.Name = "chkAutoGraphicsQuiality"
        Me.HelpProvider1.SetShowHelp(Me.chkAutoGraphicsQuiality, True)
        Me.chkAutoGraphicsQuiality.Size = New System.Drawing.Size(103, 25)
        Me.chkAutoGraphicsQuiality.TabIndex = 15
        Me.chkAutoGraphicsQuiality.Text = "Automatic"
        Me.chkAutoGraphicsQuiality.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 152)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(446, 67)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "This game can make use of hardware acceleration. Hardware acceleration will gener" &
    "ally improve performance, however, it can be turned off here if it causes issues" &
    "."
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 11)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(425, 45)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Here you can set the graphics quiality. Lower quiality will result in better perf" &
    "ormance."
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(472, 536)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Game"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 8)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 20)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Visual"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ElementHost1)
        Me.Panel5.Controls.Add(Me.trkBrightness)
        Me.Panel5.Controls.Add(Me.lblBrightness)
        Me.Panel5.Location = New System.Drawing.Point(8, 20)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(457, 331)
        Me.Panel5.TabIndex = 3
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementHost1.BackColor = System.Drawing.Color.Black
        Me.HelpProvider1.SetHelpString(Me.ElementHost1, "Here you can see an interactive preview of what the current brightness level will" &
        " look like in-game.")
        Me.ElementHost1.Location = New System.Drawing.Point(16, 108)
        Me.ElementHost1.Name = "ElementHost1"
        Me.HelpProvider1.SetShowHelp(Me.ElementHost1, True)
        Me.ElementHost1.Size = New System.Drawing.Size(422, 199)
        Me.ElementHost1.TabIndex = 17
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Nothing
        '
        'trkBrightness
        '
        Me.HelpProvider1.SetHelpKeyword(Me.trkBrightness, "")
        Me.HelpProvider1.SetHelpString(Me.trkBrightness, "Here you can set the in-game brightness.")
        Me.trkBrightness.LargeChange = 10
        Me.trkBrightness.Location = New System.Drawing.Point(3, 37)
        Me.trkBrightness.Maximum = 100
        Me.trkBrightness.Minimum = 50
        Me.trkBrightness.Name = "trkBrightness"
        Me.HelpProvider1.SetShowHelp(Me.trkBrightness, True)
        Me.trkBrightness.Size = New System.Drawing.Size(446, 56)
        Me.trkBrightness.SmallChange = 5
        Me.trkBrightness.TabIndex = 16
        Me.trkBrightness.TickFrequency = 10
        Me.trkBrightness.Value = 100
        '
        'lblBrightness
        '
        Me.lblBrightness.Location = New System.Drawing.Point(4, 11)
        Me.lblBrightness.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBrightness.Name = "lblBrightness"
        Me.lblBrightness.Size = New System.Drawing.Size(425, 23)
        Me.lblBrightness.TabIndex = 14
        Me.lblBrightness.Text = "Here you can change the in-game brightness"
        '
        'pgeCheats
        '
        Me.pgeCheats.BackColor = System.Drawing.SystemColors.Window
        Me.pgeCheats.Controls.Add(Me.Label4)
        Me.pgeCheats.Controls.Add(Me.Panel2)
        Me.pgeCheats.Location = New System.Drawing.Point(4, 29)
        Me.pgeCheats.Margin = New System.Windows.Forms.Padding(4)
        Me.pgeCheats.Name = "pgeCheats"
        Me.pgeCheats.Padding = New System.Windows.Forms.Padding(4)
        Me.pgeCheats.Size = New System.Drawing.Size(472, 536)
        Me.pgeCheats.TabIndex = 3
        Me.pgeCheats.Text = "Cheats"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 20)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Cheats"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.chkSkipLoading)
        Me.Panel2.Controls.Add(Me.chkLoadinStatus)
        Me.Panel2.Controls.Add(Me.chkCheats)
        Me.Panel2.Location = New System.Drawing.Point(9, 17)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(457, 346)
        Me.Panel2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(447, 231)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'chkSkipLoading
        '
        Me.chkSkipLoading.AutoSize = True
        Me.chkSkipLoading.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpProvider1.SetHelpString(Me.chkSkipLoading, "Skip loading assets before starting game. This may cause delays the first time as" &
        "sets are used in-game.")
        Me.chkSkipLoading.Location = New System.Drawing.Point(8, 307)
        Me.chkSkipLoading.Name = "chkSkipLoading"
        Me.HelpProvider1.SetShowHelp(Me.chkSkipLoading, True)
        Me.chkSkipLoading.Size = New System.Drawing.Size(160, 25)
        Me.chkSkipLoading.TabIndex = 15
        Me.chkSkipLoading.Text = "Skip loading assets"
        Me.chkSkipLoading.UseVisualStyleBackColor = True
        '
        'chkLoadinStatus
        '
        Me.chkLoadinStatus.AutoSize = True
        Me.chkLoadinStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpProvider1.SetHelpString(Me.chkLoadinStatus, "Show loading progress when loading")
        Me.chkLoadinStatus.Location = New System.Drawing.Point(8, 276)
        Me.chkLoadinStatus.Name = "chkLoadinStatus"
        Me.HelpProvider1.SetShowHelp(Me.chkLoadinStatus, True)
        Me.chkLoadinStatus.Size = New System.Drawing.Size(167, 25)
        Me.chkLoadinStatus.TabIndex = 15
        Me.chkLoadinStatus.Text = "Show loading status"
        Me.chkLoadinStatus.UseVisualStyleBackColor = True
        '
        'chkCheats
        '
        Me.chkCheats.AutoSize = True
        Me.chkCheats.Checked = True
        Me.chkCheats.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCheats.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.HelpProvider1.SetHelpString(Me.chkCheats, "Enable the cheats shown below")
        Me.chkCheats.Location = New System.Drawing.Point(3, 14)
        Me.chkCheats.Name = "chkCheats"
        Me.HelpProvider1.SetShowHelp(Me.chkCheats, True)
        Me.chkCheats.Size = New System.Drawing.Size(191, 25)
        Me.chkCheats.TabIndex = 15
        Me.chkCheats.Text = "Enable keyboard cheats"
        Me.chkCheats.UseVisualStyleBackColor = True
        '
        'pgeAdvanced
        '
        Me.pgeAdvanced.Controls.Add(Me.PropertyGrid1)
        Me.pgeAdvanced.Location = New System.Drawing.Point(4, 29)
        Me.pgeAdvanced.Margin = New System.Windows.Forms.Padding(2)
        Me.pgeAdvanced.Name = "pgeAdvanced"
        Me.pgeAdvanced.Size = New System.Drawing.Size(472, 536)
        Me.pgeAdvanced.TabIndex = 2
        Me.pgeAdvanced.Text = "Save file editor"
        Me.pgeAdvanced.UseVisualStyleBackColor = True
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HelpProvider1.SetHelpString(Me.PropertyGrid1, "Here you can modify all saved data values for this game. It is not recomended that" &
        " you edit these unless you know what you're doing.")
        Me.PropertyGrid1.LargeButtons = True
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGrid1.Margin = New System.Windows.Forms.Padding(2)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.HelpProvider1.SetShowHelp(Me.PropertyGrid1, True)
        Me.PropertyGrid1.Size = New System.Drawing.Size(472, 536)
        Me.PropertyGrid1.TabIndex = 0
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(492, 617)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Padding = New System.Windows.Forms.Padding(6, 6, 6, 0)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.pgeGeneral.ResumeLayout(False)
        Me.pgeGeneral.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.pnlGraphics.ResumeLayout(False)
        Me.pnlGraphics.PerformLayout()
        CType(Me.trkbtrQuiality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.trkBrightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgeCheats.ResumeLayout(False)
        Me.pgeCheats.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pgeAdvanced.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnReload As Button
    Friend WithEvents btnApply As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents pgeGeneral As TabPage
    Friend WithEvents btnReset As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents lblGraphics As Label
    Friend WithEvents pnlGraphics As Panel
    Friend WithEvents pgeAdvanced As TabPage
    Friend WithEvents PropertyGrid1 As PropertyGrid
    Friend WithEvents chkAutoGraphicsQuiality As CheckBox
    Friend WithEvents trkbtrQuiality As TrackBar
    Friend WithEvents Label1 As Label
    Friend WithEvents cBoxRenderMode As ComboBox
    Friend WithEvents pgeCheats As TabPage
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents chkCheats As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents Label3 As Label
    Friend WithEvents lblAudio As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents chkMute As CheckBox
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents trkBrightness As TrackBar
    Friend WithEvents lblBrightness As Label
    Friend WithEvents chkLoadinStatus As CheckBox
    Friend WithEvents chkSkipLoading As CheckBox
    Friend WithEvents ElementHost1 As Integration.ElementHost
End Class
