Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.TimerEnableComboBoxes = New System.Windows.Forms.Timer(Me.components)
        Me.PanelAudio = New System.Windows.Forms.Panel
        Me.RadioButtonStereo = New System.Windows.Forms.RadioButton
        Me.RadioButtonMono = New System.Windows.Forms.RadioButton
        Me.ComboBoxSamples = New System.Windows.Forms.ComboBox
        Me.ComboBoxAudioBitrate = New System.Windows.Forms.ComboBox
        Me.ComboBoxAudioCodec = New System.Windows.Forms.ComboBox
        Me.LabelChannels = New System.Windows.Forms.Label
        Me.LabelAudioSamples = New System.Windows.Forms.Label
        Me.LabelAudioBitrate = New System.Windows.Forms.Label
        Me.LabelAudioCodec = New System.Windows.Forms.Label
        Me.LabelAudio = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TextBoxInputFolder = New System.Windows.Forms.TextBox
        Me.PanelVideo = New System.Windows.Forms.Panel
        Me.ComboBoxAspect = New System.Windows.Forms.ComboBox
        Me.ComboBoxExtension = New System.Windows.Forms.ComboBox
        Me.CheckBoxDeInterlace = New System.Windows.Forms.CheckBox
        Me.CheckBoxSameQuality = New System.Windows.Forms.CheckBox
        Me.ComboBoxSize = New System.Windows.Forms.ComboBox
        Me.ComboBoxFrameRate = New System.Windows.Forms.ComboBox
        Me.ComboBoxBitrate = New System.Windows.Forms.ComboBox
        Me.ComboBoxCodec = New System.Windows.Forms.ComboBox
        Me.LabelAspect = New System.Windows.Forms.Label
        Me.LabelExtension = New System.Windows.Forms.Label
        Me.LabelSize = New System.Windows.Forms.Label
        Me.LabelFrameRate = New System.Windows.Forms.Label
        Me.LabelBitrate = New System.Windows.Forms.Label
        Me.LabelCodec = New System.Windows.Forms.Label
        Me.LabelVideo = New System.Windows.Forms.Label
        Me.PanelInput = New System.Windows.Forms.Panel
        Me.CheckBoxRecycleAfterConversion = New System.Windows.Forms.CheckBox
        Me.LabelInputFileName = New System.Windows.Forms.Label
        Me.TextBoxInputFileName = New System.Windows.Forms.TextBox
        Me.CheckBoxBatchConvert = New System.Windows.Forms.CheckBox
        Me.ButtonBrowseInput = New System.Windows.Forms.Button
        Me.LabelInput = New System.Windows.Forms.Label
        Me.LabelInputVideo = New System.Windows.Forms.Label
        Me.ButtonPlay = New System.Windows.Forms.Button
        Me.PanelOutput = New System.Windows.Forms.Panel
        Me.CheckBoxOpenOutputFolderAfterConversion = New System.Windows.Forms.CheckBox
        Me.CheckBoxSaveToSourceFolder = New System.Windows.Forms.CheckBox
        Me.LabelOutputFileName = New System.Windows.Forms.Label
        Me.TextBoxOutputFileName = New System.Windows.Forms.TextBox
        Me.ButtonBrowseOutput = New System.Windows.Forms.Button
        Me.TextBoxOutputFolder = New System.Windows.Forms.TextBox
        Me.LabelOutput = New System.Windows.Forms.Label
        Me.LabelOutputFolder = New System.Windows.Forms.Label
        Me.PanelConvert = New System.Windows.Forms.Panel
        Me.PictureBoxNormalVolume = New System.Windows.Forms.PictureBox
        Me.TrackBarVolume = New System.Windows.Forms.TrackBar
        Me.LabelVolume = New System.Windows.Forms.Label
        Me.PanelOutputSize = New System.Windows.Forms.Panel
        Me.NumericUpDownOutputHeight = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownOutputWidth = New System.Windows.Forms.NumericUpDown
        Me.LabelTimes = New System.Windows.Forms.Label
        Me.RadioButtonUse1XInputSize = New System.Windows.Forms.RadioButton
        Me.RadioButtonUseCustomSize = New System.Windows.Forms.RadioButton
        Me.RadioButtonUse2XInputSize = New System.Windows.Forms.RadioButton
        Me.RadioButtonUse1Dot5InputSize = New System.Windows.Forms.RadioButton
        Me.LabelOutputSize = New System.Windows.Forms.Label
        Me.RadioButtonEnableStandardFormat = New System.Windows.Forms.RadioButton
        Me.RadioButtonEnableDefinedFormat = New System.Windows.Forms.RadioButton
        Me.ComboBoxStandardFormat = New System.Windows.Forms.ComboBox
        Me.CheckBoxPlayAfterConversion = New System.Windows.Forms.CheckBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonConvert = New System.Windows.Forms.Button
        Me.ComboBoxDefinedFormat = New System.Windows.Forms.ComboBox
        Me.LabelConvert = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabelIcon = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabelConversionStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabelCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBarBatch = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabelSeparator = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBarConversion = New System.Windows.Forms.ToolStripProgressBar
        Me.TimerClear = New System.Windows.Forms.Timer(Me.components)
        Me.TimerConvert = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOpenVideo = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSetOutputFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSaveToInputFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTopConvert = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuConvert = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEnableBatchConversion = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAutoSelectPlayer = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSelectFLVPlayer = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSelectOtherPlayer = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSelectQuickTimePlayer = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSelectWindowsMediaPlayer = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSelectZunePlayer = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuSetFLVPlayerPath = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSetOtherPlayerPath = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSetQuickTimePlayerPath = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSetWindowsMediaPlayerPath = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSetZunePlayerPath = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuResetAllSettingsToDefaultValues = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPriority = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuHigh = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAboveNormal = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuNormal = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBelowNormal = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuLog = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuViewLog = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuClearLog = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelHeader = New System.Windows.Forms.Panel
        Me.LabelDescription = New System.Windows.Forms.Label
        Me.LabelHeader = New System.Windows.Forms.Label
        Me.PictureBoxHeader = New System.Windows.Forms.PictureBox
        Me.PanelSummary = New System.Windows.Forms.Panel
        Me.LabelTotalBytes = New System.Windows.Forms.Label
        Me.LabelTotalBytesDescription = New System.Windows.Forms.Label
        Me.LabelOutputBytesDescription = New System.Windows.Forms.Label
        Me.LabelOutputBytes = New System.Windows.Forms.Label
        Me.LabelInputBytesDescription = New System.Windows.Forms.Label
        Me.LabelBytesPerSecond = New System.Windows.Forms.Label
        Me.LabelBytesPerSecondDescription = New System.Windows.Forms.Label
        Me.LabelInputBytes = New System.Windows.Forms.Label
        Me.LabelFileEndTime = New System.Windows.Forms.Label
        Me.LabelFileEndTimeDescription = New System.Windows.Forms.Label
        Me.LabelFileElapsedTime = New System.Windows.Forms.Label
        Me.LabelFileStartTime = New System.Windows.Forms.Label
        Me.LabelFileElapsedTimeDescription = New System.Windows.Forms.Label
        Me.LabelFileStartTimeDescription = New System.Windows.Forms.Label
        Me.LabelTotalEndTime = New System.Windows.Forms.Label
        Me.LabelTotalEndTimeDescription = New System.Windows.Forms.Label
        Me.LabelTotalElapsedTime = New System.Windows.Forms.Label
        Me.LabelTotalStartTime = New System.Windows.Forms.Label
        Me.LabelTotalElapsedTimeDescription = New System.Windows.Forms.Label
        Me.LabelTotalStartTimeDescription = New System.Windows.Forms.Label
        Me.LabelSummary = New System.Windows.Forms.Label
        Me.PanelPlayback = New System.Windows.Forms.Panel
        Me.RadioButtonBrowse = New System.Windows.Forms.RadioButton
        Me.RadioButtonOutput = New System.Windows.Forms.RadioButton
        Me.RadioButtonInput = New System.Windows.Forms.RadioButton
        Me.ButtonBrowsePlayback = New System.Windows.Forms.Button
        Me.LabelPlayback = New System.Windows.Forms.Label
        Me.TimerTime = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPlayback = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelAudio.SuspendLayout()
        Me.PanelVideo.SuspendLayout()
        Me.PanelInput.SuspendLayout()
        Me.PanelOutput.SuspendLayout()
        Me.PanelConvert.SuspendLayout()
        CType(Me.PictureBoxNormalVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelOutputSize.SuspendLayout()
        CType(Me.NumericUpDownOutputHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownOutputWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        CType(Me.PictureBoxHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSummary.SuspendLayout()
        Me.PanelPlayback.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerEnableComboBoxes
        '
        Me.TimerEnableComboBoxes.Enabled = True
        Me.TimerEnableComboBoxes.Interval = 1000
        '
        'PanelAudio
        '
        Me.PanelAudio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelAudio.BackColor = System.Drawing.Color.White
        Me.PanelAudio.Controls.Add(Me.RadioButtonStereo)
        Me.PanelAudio.Controls.Add(Me.RadioButtonMono)
        Me.PanelAudio.Controls.Add(Me.ComboBoxSamples)
        Me.PanelAudio.Controls.Add(Me.ComboBoxAudioBitrate)
        Me.PanelAudio.Controls.Add(Me.ComboBoxAudioCodec)
        Me.PanelAudio.Controls.Add(Me.LabelChannels)
        Me.PanelAudio.Controls.Add(Me.LabelAudioSamples)
        Me.PanelAudio.Controls.Add(Me.LabelAudioBitrate)
        Me.PanelAudio.Controls.Add(Me.LabelAudioCodec)
        Me.PanelAudio.Controls.Add(Me.LabelAudio)
        Me.PanelAudio.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelAudio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelAudio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelAudio.Location = New System.Drawing.Point(641, 374)
        Me.PanelAudio.Name = "PanelAudio"
        Me.PanelAudio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelAudio.Size = New System.Drawing.Size(244, 169)
        Me.PanelAudio.TabIndex = 6
        '
        'RadioButtonStereo
        '
        Me.RadioButtonStereo.AutoSize = True
        Me.RadioButtonStereo.BackColor = System.Drawing.SystemColors.Window
        Me.RadioButtonStereo.Checked = True
        Me.RadioButtonStereo.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButtonStereo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonStereo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RadioButtonStereo.Location = New System.Drawing.Point(167, 135)
        Me.RadioButtonStereo.Name = "RadioButtonStereo"
        Me.RadioButtonStereo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButtonStereo.Size = New System.Drawing.Size(58, 19)
        Me.RadioButtonStereo.TabIndex = 9
        Me.RadioButtonStereo.TabStop = True
        Me.RadioButtonStereo.Text = "&Stereo"
        Me.RadioButtonStereo.UseVisualStyleBackColor = False
        '
        'RadioButtonMono
        '
        Me.RadioButtonMono.AutoSize = True
        Me.RadioButtonMono.BackColor = System.Drawing.SystemColors.Window
        Me.RadioButtonMono.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButtonMono.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonMono.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RadioButtonMono.Location = New System.Drawing.Point(93, 135)
        Me.RadioButtonMono.Name = "RadioButtonMono"
        Me.RadioButtonMono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButtonMono.Size = New System.Drawing.Size(57, 19)
        Me.RadioButtonMono.TabIndex = 8
        Me.RadioButtonMono.TabStop = True
        Me.RadioButtonMono.Text = "&Mono"
        Me.RadioButtonMono.UseVisualStyleBackColor = False
        '
        'ComboBoxSamples
        '
        Me.ComboBoxSamples.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxSamples.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxSamples.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSamples.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxSamples.Location = New System.Drawing.Point(93, 96)
        Me.ComboBoxSamples.Name = "ComboBoxSamples"
        Me.ComboBoxSamples.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxSamples.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxSamples.TabIndex = 6
        '
        'ComboBoxAudioBitrate
        '
        Me.ComboBoxAudioBitrate.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxAudioBitrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxAudioBitrate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAudioBitrate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxAudioBitrate.Location = New System.Drawing.Point(93, 61)
        Me.ComboBoxAudioBitrate.Name = "ComboBoxAudioBitrate"
        Me.ComboBoxAudioBitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxAudioBitrate.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxAudioBitrate.TabIndex = 4
        '
        'ComboBoxAudioCodec
        '
        Me.ComboBoxAudioCodec.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxAudioCodec.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxAudioCodec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAudioCodec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxAudioCodec.Location = New System.Drawing.Point(93, 26)
        Me.ComboBoxAudioCodec.Name = "ComboBoxAudioCodec"
        Me.ComboBoxAudioCodec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxAudioCodec.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxAudioCodec.TabIndex = 2
        '
        'LabelChannels
        '
        Me.LabelChannels.AutoSize = True
        Me.LabelChannels.BackColor = System.Drawing.Color.Transparent
        Me.LabelChannels.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelChannels.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelChannels.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelChannels.Location = New System.Drawing.Point(19, 137)
        Me.LabelChannels.Name = "LabelChannels"
        Me.LabelChannels.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelChannels.Size = New System.Drawing.Size(56, 15)
        Me.LabelChannels.TabIndex = 7
        Me.LabelChannels.Text = "Channels"
        '
        'LabelAudioSamples
        '
        Me.LabelAudioSamples.AutoSize = True
        Me.LabelAudioSamples.BackColor = System.Drawing.Color.Transparent
        Me.LabelAudioSamples.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAudioSamples.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAudioSamples.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelAudioSamples.Location = New System.Drawing.Point(19, 100)
        Me.LabelAudioSamples.Name = "LabelAudioSamples"
        Me.LabelAudioSamples.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAudioSamples.Size = New System.Drawing.Size(51, 15)
        Me.LabelAudioSamples.TabIndex = 5
        Me.LabelAudioSamples.Text = "Sa&mples"
        '
        'LabelAudioBitrate
        '
        Me.LabelAudioBitrate.AutoSize = True
        Me.LabelAudioBitrate.BackColor = System.Drawing.Color.Transparent
        Me.LabelAudioBitrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAudioBitrate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAudioBitrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelAudioBitrate.Location = New System.Drawing.Point(19, 65)
        Me.LabelAudioBitrate.Name = "LabelAudioBitrate"
        Me.LabelAudioBitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAudioBitrate.Size = New System.Drawing.Size(41, 15)
        Me.LabelAudioBitrate.TabIndex = 3
        Me.LabelAudioBitrate.Text = "Bi&trate"
        '
        'LabelAudioCodec
        '
        Me.LabelAudioCodec.AutoSize = True
        Me.LabelAudioCodec.BackColor = System.Drawing.Color.Transparent
        Me.LabelAudioCodec.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAudioCodec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAudioCodec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelAudioCodec.Location = New System.Drawing.Point(19, 30)
        Me.LabelAudioCodec.Name = "LabelAudioCodec"
        Me.LabelAudioCodec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAudioCodec.Size = New System.Drawing.Size(41, 15)
        Me.LabelAudioCodec.TabIndex = 1
        Me.LabelAudioCodec.Text = "Co&dec"
        '
        'LabelAudio
        '
        Me.LabelAudio.AutoSize = True
        Me.LabelAudio.BackColor = System.Drawing.Color.Transparent
        Me.LabelAudio.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAudio.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAudio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelAudio.Location = New System.Drawing.Point(6, 6)
        Me.LabelAudio.Name = "LabelAudio"
        Me.LabelAudio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAudio.Size = New System.Drawing.Size(39, 15)
        Me.LabelAudio.TabIndex = 0
        Me.LabelAudio.Text = "Audio"
        '
        'TextBoxInputFolder
        '
        Me.TextBoxInputFolder.AcceptsReturn = True
        Me.TextBoxInputFolder.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxInputFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxInputFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxInputFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInputFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxInputFolder.Location = New System.Drawing.Point(19, 53)
        Me.TextBoxInputFolder.MaxLength = 0
        Me.TextBoxInputFolder.Name = "TextBoxInputFolder"
        Me.TextBoxInputFolder.ReadOnly = True
        Me.TextBoxInputFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxInputFolder.Size = New System.Drawing.Size(537, 23)
        Me.TextBoxInputFolder.TabIndex = 5
        '
        'PanelVideo
        '
        Me.PanelVideo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelVideo.BackColor = System.Drawing.Color.White
        Me.PanelVideo.Controls.Add(Me.ComboBoxAspect)
        Me.PanelVideo.Controls.Add(Me.ComboBoxExtension)
        Me.PanelVideo.Controls.Add(Me.CheckBoxDeInterlace)
        Me.PanelVideo.Controls.Add(Me.CheckBoxSameQuality)
        Me.PanelVideo.Controls.Add(Me.ComboBoxSize)
        Me.PanelVideo.Controls.Add(Me.ComboBoxFrameRate)
        Me.PanelVideo.Controls.Add(Me.ComboBoxBitrate)
        Me.PanelVideo.Controls.Add(Me.ComboBoxCodec)
        Me.PanelVideo.Controls.Add(Me.LabelAspect)
        Me.PanelVideo.Controls.Add(Me.LabelExtension)
        Me.PanelVideo.Controls.Add(Me.LabelSize)
        Me.PanelVideo.Controls.Add(Me.LabelFrameRate)
        Me.PanelVideo.Controls.Add(Me.LabelBitrate)
        Me.PanelVideo.Controls.Add(Me.LabelCodec)
        Me.PanelVideo.Controls.Add(Me.LabelVideo)
        Me.PanelVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelVideo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelVideo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelVideo.Location = New System.Drawing.Point(641, 103)
        Me.PanelVideo.Name = "PanelVideo"
        Me.PanelVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelVideo.Size = New System.Drawing.Size(244, 260)
        Me.PanelVideo.TabIndex = 5
        '
        'ComboBoxAspect
        '
        Me.ComboBoxAspect.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxAspect.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxAspect.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAspect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxAspect.Location = New System.Drawing.Point(93, 161)
        Me.ComboBoxAspect.Name = "ComboBoxAspect"
        Me.ComboBoxAspect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxAspect.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxAspect.TabIndex = 11
        '
        'ComboBoxExtension
        '
        Me.ComboBoxExtension.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxExtension.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxExtension.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxExtension.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxExtension.Location = New System.Drawing.Point(93, 194)
        Me.ComboBoxExtension.Name = "ComboBoxExtension"
        Me.ComboBoxExtension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxExtension.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxExtension.TabIndex = 13
        '
        'CheckBoxDeInterlace
        '
        Me.CheckBoxDeInterlace.AutoSize = True
        Me.CheckBoxDeInterlace.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxDeInterlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBoxDeInterlace.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxDeInterlace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxDeInterlace.Location = New System.Drawing.Point(139, 231)
        Me.CheckBoxDeInterlace.Name = "CheckBoxDeInterlace"
        Me.CheckBoxDeInterlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxDeInterlace.Size = New System.Drawing.Size(90, 19)
        Me.CheckBoxDeInterlace.TabIndex = 0
        Me.CheckBoxDeInterlace.Text = "De-I&nterlace"
        Me.CheckBoxDeInterlace.UseVisualStyleBackColor = False
        '
        'CheckBoxSameQuality
        '
        Me.CheckBoxSameQuality.AutoSize = True
        Me.CheckBoxSameQuality.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBoxSameQuality.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckBoxSameQuality.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSameQuality.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CheckBoxSameQuality.Location = New System.Drawing.Point(22, 231)
        Me.CheckBoxSameQuality.Name = "CheckBoxSameQuality"
        Me.CheckBoxSameQuality.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxSameQuality.Size = New System.Drawing.Size(96, 19)
        Me.CheckBoxSameQuality.TabIndex = 14
        Me.CheckBoxSameQuality.Text = "Same &Quality"
        Me.CheckBoxSameQuality.UseVisualStyleBackColor = False
        '
        'ComboBoxSize
        '
        Me.ComboBoxSize.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxSize.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxSize.Location = New System.Drawing.Point(93, 127)
        Me.ComboBoxSize.Name = "ComboBoxSize"
        Me.ComboBoxSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxSize.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxSize.TabIndex = 9
        '
        'ComboBoxFrameRate
        '
        Me.ComboBoxFrameRate.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxFrameRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxFrameRate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxFrameRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxFrameRate.Location = New System.Drawing.Point(93, 93)
        Me.ComboBoxFrameRate.Name = "ComboBoxFrameRate"
        Me.ComboBoxFrameRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxFrameRate.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxFrameRate.TabIndex = 7
        '
        'ComboBoxBitrate
        '
        Me.ComboBoxBitrate.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxBitrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxBitrate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBitrate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxBitrate.Location = New System.Drawing.Point(93, 59)
        Me.ComboBoxBitrate.Name = "ComboBoxBitrate"
        Me.ComboBoxBitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxBitrate.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxBitrate.TabIndex = 5
        '
        'ComboBoxCodec
        '
        Me.ComboBoxCodec.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxCodec.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxCodec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCodec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxCodec.Location = New System.Drawing.Point(93, 26)
        Me.ComboBoxCodec.Name = "ComboBoxCodec"
        Me.ComboBoxCodec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxCodec.Size = New System.Drawing.Size(131, 23)
        Me.ComboBoxCodec.TabIndex = 2
        '
        'LabelAspect
        '
        Me.LabelAspect.AutoSize = True
        Me.LabelAspect.BackColor = System.Drawing.Color.Transparent
        Me.LabelAspect.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelAspect.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAspect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelAspect.Location = New System.Drawing.Point(19, 165)
        Me.LabelAspect.Name = "LabelAspect"
        Me.LabelAspect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelAspect.Size = New System.Drawing.Size(43, 15)
        Me.LabelAspect.TabIndex = 10
        Me.LabelAspect.Text = "&Aspect"
        '
        'LabelExtension
        '
        Me.LabelExtension.AutoSize = True
        Me.LabelExtension.BackColor = System.Drawing.Color.Transparent
        Me.LabelExtension.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelExtension.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExtension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelExtension.Location = New System.Drawing.Point(19, 198)
        Me.LabelExtension.Name = "LabelExtension"
        Me.LabelExtension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelExtension.Size = New System.Drawing.Size(57, 15)
        Me.LabelExtension.TabIndex = 12
        Me.LabelExtension.Text = "E&xtension"
        '
        'LabelSize
        '
        Me.LabelSize.AutoSize = True
        Me.LabelSize.BackColor = System.Drawing.Color.Transparent
        Me.LabelSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSize.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSize.Location = New System.Drawing.Point(19, 131)
        Me.LabelSize.Name = "LabelSize"
        Me.LabelSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSize.Size = New System.Drawing.Size(27, 15)
        Me.LabelSize.TabIndex = 8
        Me.LabelSize.Text = "Si&ze"
        '
        'LabelFrameRate
        '
        Me.LabelFrameRate.AutoSize = True
        Me.LabelFrameRate.BackColor = System.Drawing.Color.Transparent
        Me.LabelFrameRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelFrameRate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFrameRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelFrameRate.Location = New System.Drawing.Point(19, 97)
        Me.LabelFrameRate.Name = "LabelFrameRate"
        Me.LabelFrameRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelFrameRate.Size = New System.Drawing.Size(66, 15)
        Me.LabelFrameRate.TabIndex = 6
        Me.LabelFrameRate.Text = "Frame &Rate"
        '
        'LabelBitrate
        '
        Me.LabelBitrate.AutoSize = True
        Me.LabelBitrate.BackColor = System.Drawing.Color.Transparent
        Me.LabelBitrate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelBitrate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBitrate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelBitrate.Location = New System.Drawing.Point(19, 63)
        Me.LabelBitrate.Name = "LabelBitrate"
        Me.LabelBitrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelBitrate.Size = New System.Drawing.Size(41, 15)
        Me.LabelBitrate.TabIndex = 4
        Me.LabelBitrate.Text = "&Bitrate"
        '
        'LabelCodec
        '
        Me.LabelCodec.AutoSize = True
        Me.LabelCodec.BackColor = System.Drawing.Color.Transparent
        Me.LabelCodec.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCodec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCodec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCodec.Location = New System.Drawing.Point(19, 30)
        Me.LabelCodec.Name = "LabelCodec"
        Me.LabelCodec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCodec.Size = New System.Drawing.Size(41, 15)
        Me.LabelCodec.TabIndex = 1
        Me.LabelCodec.Text = "Co&dec"
        '
        'LabelVideo
        '
        Me.LabelVideo.AutoSize = True
        Me.LabelVideo.BackColor = System.Drawing.Color.Transparent
        Me.LabelVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelVideo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVideo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelVideo.Location = New System.Drawing.Point(6, 6)
        Me.LabelVideo.Name = "LabelVideo"
        Me.LabelVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelVideo.Size = New System.Drawing.Size(39, 15)
        Me.LabelVideo.TabIndex = 0
        Me.LabelVideo.Text = "Video"
        '
        'PanelInput
        '
        Me.PanelInput.BackColor = System.Drawing.Color.White
        Me.PanelInput.Controls.Add(Me.CheckBoxRecycleAfterConversion)
        Me.PanelInput.Controls.Add(Me.LabelInputFileName)
        Me.PanelInput.Controls.Add(Me.TextBoxInputFileName)
        Me.PanelInput.Controls.Add(Me.CheckBoxBatchConvert)
        Me.PanelInput.Controls.Add(Me.ButtonBrowseInput)
        Me.PanelInput.Controls.Add(Me.TextBoxInputFolder)
        Me.PanelInput.Controls.Add(Me.LabelInput)
        Me.PanelInput.Controls.Add(Me.LabelInputVideo)
        Me.PanelInput.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelInput.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelInput.Location = New System.Drawing.Point(9, 103)
        Me.PanelInput.Name = "PanelInput"
        Me.PanelInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelInput.Size = New System.Drawing.Size(621, 137)
        Me.PanelInput.TabIndex = 1
        '
        'CheckBoxRecycleAfterConversion
        '
        Me.CheckBoxRecycleAfterConversion.AutoSize = True
        Me.CheckBoxRecycleAfterConversion.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxRecycleAfterConversion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxRecycleAfterConversion.Location = New System.Drawing.Point(320, 20)
        Me.CheckBoxRecycleAfterConversion.Name = "CheckBoxRecycleAfterConversion"
        Me.CheckBoxRecycleAfterConversion.Size = New System.Drawing.Size(131, 19)
        Me.CheckBoxRecycleAfterConversion.TabIndex = 3
        Me.CheckBoxRecycleAfterConversion.Text = "Recycle Input File&(s)"
        Me.CheckBoxRecycleAfterConversion.UseVisualStyleBackColor = True
        '
        'LabelInputFileName
        '
        Me.LabelInputFileName.AutoSize = True
        Me.LabelInputFileName.BackColor = System.Drawing.Color.Transparent
        Me.LabelInputFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInputFileName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInputFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelInputFileName.Location = New System.Drawing.Point(17, 83)
        Me.LabelInputFileName.Name = "LabelInputFileName"
        Me.LabelInputFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInputFileName.Size = New System.Drawing.Size(60, 15)
        Me.LabelInputFileName.TabIndex = 6
        Me.LabelInputFileName.Text = "File &Name"
        '
        'TextBoxInputFileName
        '
        Me.TextBoxInputFileName.AcceptsReturn = True
        Me.TextBoxInputFileName.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxInputFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxInputFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxInputFileName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInputFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxInputFileName.Location = New System.Drawing.Point(19, 101)
        Me.TextBoxInputFileName.MaxLength = 0
        Me.TextBoxInputFileName.Name = "TextBoxInputFileName"
        Me.TextBoxInputFileName.ReadOnly = True
        Me.TextBoxInputFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxInputFileName.Size = New System.Drawing.Size(537, 23)
        Me.TextBoxInputFileName.TabIndex = 7
        '
        'CheckBoxBatchConvert
        '
        Me.CheckBoxBatchConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxBatchConvert.AutoSize = True
        Me.CheckBoxBatchConvert.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxBatchConvert.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxBatchConvert.Location = New System.Drawing.Point(481, 20)
        Me.CheckBoxBatchConvert.Name = "CheckBoxBatchConvert"
        Me.CheckBoxBatchConvert.Size = New System.Drawing.Size(119, 19)
        Me.CheckBoxBatchConvert.TabIndex = 2
        Me.CheckBoxBatchConvert.Text = "&Batch Conversion"
        Me.CheckBoxBatchConvert.UseVisualStyleBackColor = True
        '
        'ButtonBrowseInput
        '
        Me.ButtonBrowseInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseInput.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBrowseInput.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonBrowseInput.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBrowseInput.Image = CType(resources.GetObject("ButtonBrowseInput.Image"), System.Drawing.Image)
        Me.ButtonBrowseInput.Location = New System.Drawing.Point(562, 53)
        Me.ButtonBrowseInput.Name = "ButtonBrowseInput"
        Me.ButtonBrowseInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonBrowseInput.Size = New System.Drawing.Size(38, 23)
        Me.ButtonBrowseInput.TabIndex = 1
        Me.ButtonBrowseInput.UseVisualStyleBackColor = True
        '
        'LabelInput
        '
        Me.LabelInput.AutoSize = True
        Me.LabelInput.BackColor = System.Drawing.Color.Transparent
        Me.LabelInput.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInput.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelInput.Location = New System.Drawing.Point(6, 6)
        Me.LabelInput.Name = "LabelInput"
        Me.LabelInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInput.Size = New System.Drawing.Size(37, 15)
        Me.LabelInput.TabIndex = 0
        Me.LabelInput.Text = "Input"
        '
        'LabelInputVideo
        '
        Me.LabelInputVideo.AutoSize = True
        Me.LabelInputVideo.BackColor = System.Drawing.Color.Transparent
        Me.LabelInputVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelInputVideo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInputVideo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelInputVideo.Location = New System.Drawing.Point(17, 35)
        Me.LabelInputVideo.Name = "LabelInputVideo"
        Me.LabelInputVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelInputVideo.Size = New System.Drawing.Size(232, 15)
        Me.LabelInputVideo.TabIndex = 4
        Me.LabelInputVideo.Text = "Folder for &Input Video or Batch Conversion"
        '
        'ButtonPlay
        '
        Me.ButtonPlay.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPlay.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonPlay.Enabled = False
        Me.ButtonPlay.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPlay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonPlay.Location = New System.Drawing.Point(17, 66)
        Me.ButtonPlay.Name = "ButtonPlay"
        Me.ButtonPlay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonPlay.Size = New System.Drawing.Size(53, 25)
        Me.ButtonPlay.TabIndex = 5
        Me.ButtonPlay.Text = "Play"
        Me.ButtonPlay.UseVisualStyleBackColor = True
        '
        'PanelOutput
        '
        Me.PanelOutput.BackColor = System.Drawing.Color.White
        Me.PanelOutput.Controls.Add(Me.CheckBoxOpenOutputFolderAfterConversion)
        Me.PanelOutput.Controls.Add(Me.CheckBoxSaveToSourceFolder)
        Me.PanelOutput.Controls.Add(Me.LabelOutputFileName)
        Me.PanelOutput.Controls.Add(Me.TextBoxOutputFileName)
        Me.PanelOutput.Controls.Add(Me.ButtonBrowseOutput)
        Me.PanelOutput.Controls.Add(Me.TextBoxOutputFolder)
        Me.PanelOutput.Controls.Add(Me.LabelOutput)
        Me.PanelOutput.Controls.Add(Me.LabelOutputFolder)
        Me.PanelOutput.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelOutput.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelOutput.Location = New System.Drawing.Point(9, 250)
        Me.PanelOutput.Name = "PanelOutput"
        Me.PanelOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelOutput.Size = New System.Drawing.Size(621, 137)
        Me.PanelOutput.TabIndex = 2
        '
        'CheckBoxOpenOutputFolderAfterConversion
        '
        Me.CheckBoxOpenOutputFolderAfterConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxOpenOutputFolderAfterConversion.AutoSize = True
        Me.CheckBoxOpenOutputFolderAfterConversion.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxOpenOutputFolderAfterConversion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxOpenOutputFolderAfterConversion.Location = New System.Drawing.Point(256, 20)
        Me.CheckBoxOpenOutputFolderAfterConversion.Name = "CheckBoxOpenOutputFolderAfterConversion"
        Me.CheckBoxOpenOutputFolderAfterConversion.Size = New System.Drawing.Size(195, 19)
        Me.CheckBoxOpenOutputFolderAfterConversion.TabIndex = 3
        Me.CheckBoxOpenOutputFolderAfterConversion.Text = "Open Outp&ut Folder when Done"
        Me.CheckBoxOpenOutputFolderAfterConversion.UseVisualStyleBackColor = True
        '
        'CheckBoxSaveToSourceFolder
        '
        Me.CheckBoxSaveToSourceFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxSaveToSourceFolder.AutoSize = True
        Me.CheckBoxSaveToSourceFolder.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxSaveToSourceFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSaveToSourceFolder.Location = New System.Drawing.Point(469, 20)
        Me.CheckBoxSaveToSourceFolder.Name = "CheckBoxSaveToSourceFolder"
        Me.CheckBoxSaveToSourceFolder.Size = New System.Drawing.Size(131, 19)
        Me.CheckBoxSaveToSourceFolder.TabIndex = 2
        Me.CheckBoxSaveToSourceFolder.Text = "Save &to Input Folder"
        Me.CheckBoxSaveToSourceFolder.UseVisualStyleBackColor = True
        '
        'LabelOutputFileName
        '
        Me.LabelOutputFileName.AutoSize = True
        Me.LabelOutputFileName.BackColor = System.Drawing.Color.Transparent
        Me.LabelOutputFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOutputFileName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutputFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelOutputFileName.Location = New System.Drawing.Point(17, 83)
        Me.LabelOutputFileName.Name = "LabelOutputFileName"
        Me.LabelOutputFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOutputFileName.Size = New System.Drawing.Size(60, 15)
        Me.LabelOutputFileName.TabIndex = 6
        Me.LabelOutputFileName.Text = "File &Name"
        '
        'TextBoxOutputFileName
        '
        Me.TextBoxOutputFileName.AcceptsReturn = True
        Me.TextBoxOutputFileName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxOutputFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOutputFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxOutputFileName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxOutputFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxOutputFileName.Location = New System.Drawing.Point(19, 101)
        Me.TextBoxOutputFileName.MaxLength = 0
        Me.TextBoxOutputFileName.Name = "TextBoxOutputFileName"
        Me.TextBoxOutputFileName.ReadOnly = True
        Me.TextBoxOutputFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxOutputFileName.Size = New System.Drawing.Size(537, 23)
        Me.TextBoxOutputFileName.TabIndex = 7
        '
        'ButtonBrowseOutput
        '
        Me.ButtonBrowseOutput.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseOutput.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBrowseOutput.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonBrowseOutput.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowseOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBrowseOutput.Image = CType(resources.GetObject("ButtonBrowseOutput.Image"), System.Drawing.Image)
        Me.ButtonBrowseOutput.Location = New System.Drawing.Point(562, 53)
        Me.ButtonBrowseOutput.Name = "ButtonBrowseOutput"
        Me.ButtonBrowseOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonBrowseOutput.Size = New System.Drawing.Size(38, 23)
        Me.ButtonBrowseOutput.TabIndex = 1
        Me.ButtonBrowseOutput.UseVisualStyleBackColor = True
        '
        'TextBoxOutputFolder
        '
        Me.TextBoxOutputFolder.AcceptsReturn = True
        Me.TextBoxOutputFolder.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxOutputFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxOutputFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxOutputFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxOutputFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxOutputFolder.Location = New System.Drawing.Point(19, 53)
        Me.TextBoxOutputFolder.MaxLength = 0
        Me.TextBoxOutputFolder.Name = "TextBoxOutputFolder"
        Me.TextBoxOutputFolder.ReadOnly = True
        Me.TextBoxOutputFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxOutputFolder.Size = New System.Drawing.Size(537, 23)
        Me.TextBoxOutputFolder.TabIndex = 5
        '
        'LabelOutput
        '
        Me.LabelOutput.AutoSize = True
        Me.LabelOutput.BackColor = System.Drawing.Color.Transparent
        Me.LabelOutput.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOutput.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutput.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelOutput.Location = New System.Drawing.Point(6, 6)
        Me.LabelOutput.Name = "LabelOutput"
        Me.LabelOutput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOutput.Size = New System.Drawing.Size(47, 15)
        Me.LabelOutput.TabIndex = 0
        Me.LabelOutput.Text = "Output"
        '
        'LabelOutputFolder
        '
        Me.LabelOutputFolder.AutoSize = True
        Me.LabelOutputFolder.BackColor = System.Drawing.Color.Transparent
        Me.LabelOutputFolder.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelOutputFolder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOutputFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelOutputFolder.Location = New System.Drawing.Point(17, 35)
        Me.LabelOutputFolder.Name = "LabelOutputFolder"
        Me.LabelOutputFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelOutputFolder.Size = New System.Drawing.Size(81, 15)
        Me.LabelOutputFolder.TabIndex = 4
        Me.LabelOutputFolder.Text = "&Output Folder"
        '
        'PanelConvert
        '
        Me.PanelConvert.BackColor = System.Drawing.Color.White
        Me.PanelConvert.Controls.Add(Me.PictureBoxNormalVolume)
        Me.PanelConvert.Controls.Add(Me.TrackBarVolume)
        Me.PanelConvert.Controls.Add(Me.LabelVolume)
        Me.PanelConvert.Controls.Add(Me.PanelOutputSize)
        Me.PanelConvert.Controls.Add(Me.RadioButtonEnableStandardFormat)
        Me.PanelConvert.Controls.Add(Me.RadioButtonEnableDefinedFormat)
        Me.PanelConvert.Controls.Add(Me.ComboBoxStandardFormat)
        Me.PanelConvert.Controls.Add(Me.CheckBoxPlayAfterConversion)
        Me.PanelConvert.Controls.Add(Me.ButtonCancel)
        Me.PanelConvert.Controls.Add(Me.ButtonConvert)
        Me.PanelConvert.Controls.Add(Me.ComboBoxDefinedFormat)
        Me.PanelConvert.Controls.Add(Me.LabelConvert)
        Me.PanelConvert.Cursor = System.Windows.Forms.Cursors.Default
        Me.PanelConvert.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelConvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PanelConvert.Location = New System.Drawing.Point(9, 398)
        Me.PanelConvert.Name = "PanelConvert"
        Me.PanelConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PanelConvert.Size = New System.Drawing.Size(621, 145)
        Me.PanelConvert.TabIndex = 3
        '
        'PictureBoxNormalVolume
        '
        Me.PictureBoxNormalVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxNormalVolume.BackColor = System.Drawing.Color.Gray
        Me.PictureBoxNormalVolume.Location = New System.Drawing.Point(338, 130)
        Me.PictureBoxNormalVolume.Name = "PictureBoxNormalVolume"
        Me.PictureBoxNormalVolume.Size = New System.Drawing.Size(4, 4)
        Me.PictureBoxNormalVolume.TabIndex = 12
        Me.PictureBoxNormalVolume.TabStop = False
        '
        'TrackBarVolume
        '
        Me.TrackBarVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBarVolume.AutoSize = False
        Me.TrackBarVolume.LargeChange = 64
        Me.TrackBarVolume.Location = New System.Drawing.Point(74, 108)
        Me.TrackBarVolume.Maximum = 512
        Me.TrackBarVolume.Name = "TrackBarVolume"
        Me.TrackBarVolume.Size = New System.Drawing.Size(533, 27)
        Me.TrackBarVolume.SmallChange = 16
        Me.TrackBarVolume.TabIndex = 11
        Me.TrackBarVolume.TickFrequency = 16
        Me.TrackBarVolume.Value = 256
        '
        'LabelVolume
        '
        Me.LabelVolume.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelVolume.AutoSize = True
        Me.LabelVolume.Location = New System.Drawing.Point(17, 111)
        Me.LabelVolume.Name = "LabelVolume"
        Me.LabelVolume.Size = New System.Drawing.Size(51, 15)
        Me.LabelVolume.TabIndex = 10
        Me.LabelVolume.Text = "Volume:"
        '
        'PanelOutputSize
        '
        Me.PanelOutputSize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOutputSize.Controls.Add(Me.NumericUpDownOutputHeight)
        Me.PanelOutputSize.Controls.Add(Me.NumericUpDownOutputWidth)
        Me.PanelOutputSize.Controls.Add(Me.LabelTimes)
        Me.PanelOutputSize.Controls.Add(Me.RadioButtonUse1XInputSize)
        Me.PanelOutputSize.Controls.Add(Me.RadioButtonUseCustomSize)
        Me.PanelOutputSize.Controls.Add(Me.RadioButtonUse2XInputSize)
        Me.PanelOutputSize.Controls.Add(Me.RadioButtonUse1Dot5InputSize)
        Me.PanelOutputSize.Controls.Add(Me.LabelOutputSize)
        Me.PanelOutputSize.Location = New System.Drawing.Point(176, 79)
        Me.PanelOutputSize.Name = "PanelOutputSize"
        Me.PanelOutputSize.Size = New System.Drawing.Size(424, 25)
        Me.PanelOutputSize.TabIndex = 9
        '
        'NumericUpDownOutputHeight
        '
        Me.NumericUpDownOutputHeight.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NumericUpDownOutputHeight.Enabled = False
        Me.NumericUpDownOutputHeight.Location = New System.Drawing.Point(369, 1)
        Me.NumericUpDownOutputHeight.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.NumericUpDownOutputHeight.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDownOutputHeight.Name = "NumericUpDownOutputHeight"
        Me.NumericUpDownOutputHeight.Size = New System.Drawing.Size(52, 23)
        Me.NumericUpDownOutputHeight.TabIndex = 17
        Me.NumericUpDownOutputHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownOutputHeight.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NumericUpDownOutputWidth
        '
        Me.NumericUpDownOutputWidth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.NumericUpDownOutputWidth.Enabled = False
        Me.NumericUpDownOutputWidth.Location = New System.Drawing.Point(294, 1)
        Me.NumericUpDownOutputWidth.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.NumericUpDownOutputWidth.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDownOutputWidth.Name = "NumericUpDownOutputWidth"
        Me.NumericUpDownOutputWidth.Size = New System.Drawing.Size(52, 23)
        Me.NumericUpDownOutputWidth.TabIndex = 16
        Me.NumericUpDownOutputWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownOutputWidth.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'LabelTimes
        '
        Me.LabelTimes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelTimes.AutoSize = True
        Me.LabelTimes.Location = New System.Drawing.Point(350, 3)
        Me.LabelTimes.Name = "LabelTimes"
        Me.LabelTimes.Size = New System.Drawing.Size(14, 15)
        Me.LabelTimes.TabIndex = 15
        Me.LabelTimes.Text = "X"
        '
        'RadioButtonUse1XInputSize
        '
        Me.RadioButtonUse1XInputSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadioButtonUse1XInputSize.AutoSize = True
        Me.RadioButtonUse1XInputSize.Location = New System.Drawing.Point(80, 1)
        Me.RadioButtonUse1XInputSize.Name = "RadioButtonUse1XInputSize"
        Me.RadioButtonUse1XInputSize.Size = New System.Drawing.Size(38, 19)
        Me.RadioButtonUse1XInputSize.TabIndex = 13
        Me.RadioButtonUse1XInputSize.TabStop = True
        Me.RadioButtonUse1XInputSize.Text = "1X"
        Me.RadioButtonUse1XInputSize.UseVisualStyleBackColor = True
        '
        'RadioButtonUseCustomSize
        '
        Me.RadioButtonUseCustomSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadioButtonUseCustomSize.AutoSize = True
        Me.RadioButtonUseCustomSize.Location = New System.Drawing.Point(221, 1)
        Me.RadioButtonUseCustomSize.Name = "RadioButtonUseCustomSize"
        Me.RadioButtonUseCustomSize.Size = New System.Drawing.Size(67, 19)
        Me.RadioButtonUseCustomSize.TabIndex = 12
        Me.RadioButtonUseCustomSize.TabStop = True
        Me.RadioButtonUseCustomSize.Text = "Custom"
        Me.RadioButtonUseCustomSize.UseVisualStyleBackColor = True
        '
        'RadioButtonUse2XInputSize
        '
        Me.RadioButtonUse2XInputSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadioButtonUse2XInputSize.AutoSize = True
        Me.RadioButtonUse2XInputSize.Location = New System.Drawing.Point(177, 1)
        Me.RadioButtonUse2XInputSize.Name = "RadioButtonUse2XInputSize"
        Me.RadioButtonUse2XInputSize.Size = New System.Drawing.Size(38, 19)
        Me.RadioButtonUse2XInputSize.TabIndex = 11
        Me.RadioButtonUse2XInputSize.TabStop = True
        Me.RadioButtonUse2XInputSize.Text = "2X"
        Me.RadioButtonUse2XInputSize.UseVisualStyleBackColor = True
        '
        'RadioButtonUse1Dot5InputSize
        '
        Me.RadioButtonUse1Dot5InputSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RadioButtonUse1Dot5InputSize.AutoSize = True
        Me.RadioButtonUse1Dot5InputSize.Location = New System.Drawing.Point(124, 1)
        Me.RadioButtonUse1Dot5InputSize.Name = "RadioButtonUse1Dot5InputSize"
        Me.RadioButtonUse1Dot5InputSize.Size = New System.Drawing.Size(47, 19)
        Me.RadioButtonUse1Dot5InputSize.TabIndex = 10
        Me.RadioButtonUse1Dot5InputSize.TabStop = True
        Me.RadioButtonUse1Dot5InputSize.Text = "1.5X"
        Me.RadioButtonUse1Dot5InputSize.UseVisualStyleBackColor = True
        '
        'LabelOutputSize
        '
        Me.LabelOutputSize.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LabelOutputSize.AutoSize = True
        Me.LabelOutputSize.Location = New System.Drawing.Point(3, 3)
        Me.LabelOutputSize.Name = "LabelOutputSize"
        Me.LabelOutputSize.Size = New System.Drawing.Size(71, 15)
        Me.LabelOutputSize.TabIndex = 9
        Me.LabelOutputSize.Text = "Output Size:"
        '
        'RadioButtonEnableStandardFormat
        '
        Me.RadioButtonEnableStandardFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButtonEnableStandardFormat.AutoSize = True
        Me.RadioButtonEnableStandardFormat.Location = New System.Drawing.Point(16, 85)
        Me.RadioButtonEnableStandardFormat.Name = "RadioButtonEnableStandardFormat"
        Me.RadioButtonEnableStandardFormat.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonEnableStandardFormat.TabIndex = 7
        Me.RadioButtonEnableStandardFormat.TabStop = True
        Me.RadioButtonEnableStandardFormat.UseVisualStyleBackColor = True
        '
        'RadioButtonEnableDefinedFormat
        '
        Me.RadioButtonEnableDefinedFormat.AutoSize = True
        Me.RadioButtonEnableDefinedFormat.Location = New System.Drawing.Point(16, 48)
        Me.RadioButtonEnableDefinedFormat.Name = "RadioButtonEnableDefinedFormat"
        Me.RadioButtonEnableDefinedFormat.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonEnableDefinedFormat.TabIndex = 6
        Me.RadioButtonEnableDefinedFormat.TabStop = True
        Me.RadioButtonEnableDefinedFormat.UseVisualStyleBackColor = True
        '
        'ComboBoxStandardFormat
        '
        Me.ComboBoxStandardFormat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxStandardFormat.Enabled = False
        Me.ComboBoxStandardFormat.FormattingEnabled = True
        Me.ComboBoxStandardFormat.Location = New System.Drawing.Point(37, 80)
        Me.ComboBoxStandardFormat.Name = "ComboBoxStandardFormat"
        Me.ComboBoxStandardFormat.Size = New System.Drawing.Size(121, 23)
        Me.ComboBoxStandardFormat.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ComboBoxStandardFormat, "Select standard output format")
        '
        'CheckBoxPlayAfterConversion
        '
        Me.CheckBoxPlayAfterConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxPlayAfterConversion.AutoSize = True
        Me.CheckBoxPlayAfterConversion.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxPlayAfterConversion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPlayAfterConversion.Location = New System.Drawing.Point(462, 16)
        Me.CheckBoxPlayAfterConversion.Name = "CheckBoxPlayAfterConversion"
        Me.CheckBoxPlayAfterConversion.Size = New System.Drawing.Size(138, 19)
        Me.CheckBoxPlayAfterConversion.TabIndex = 3
        Me.CheckBoxPlayAfterConversion.Text = "Play after C&onversion"
        Me.CheckBoxPlayAfterConversion.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Enabled = False
        Me.ButtonCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCancel.Location = New System.Drawing.Point(375, 42)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCancel.Size = New System.Drawing.Size(104, 25)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonConvert
        '
        Me.ButtonConvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonConvert.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonConvert.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonConvert.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonConvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonConvert.Location = New System.Drawing.Point(496, 42)
        Me.ButtonConvert.Name = "ButtonConvert"
        Me.ButtonConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonConvert.Size = New System.Drawing.Size(104, 25)
        Me.ButtonConvert.TabIndex = 2
        Me.ButtonConvert.Text = "Con&vert"
        Me.ButtonConvert.UseVisualStyleBackColor = True
        '
        'ComboBoxDefinedFormat
        '
        Me.ComboBoxDefinedFormat.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBoxDefinedFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBoxDefinedFormat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxDefinedFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBoxDefinedFormat.Location = New System.Drawing.Point(37, 43)
        Me.ComboBoxDefinedFormat.Name = "ComboBoxDefinedFormat"
        Me.ComboBoxDefinedFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBoxDefinedFormat.Size = New System.Drawing.Size(319, 23)
        Me.ComboBoxDefinedFormat.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ComboBoxDefinedFormat, "Select preset output format")
        '
        'LabelConvert
        '
        Me.LabelConvert.AutoSize = True
        Me.LabelConvert.BackColor = System.Drawing.Color.Transparent
        Me.LabelConvert.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelConvert.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConvert.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelConvert.Location = New System.Drawing.Point(6, 6)
        Me.LabelConvert.Name = "LabelConvert"
        Me.LabelConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelConvert.Size = New System.Drawing.Size(72, 15)
        Me.LabelConvert.TabIndex = 0
        Me.LabelConvert.Text = "Convert To:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelIcon, Me.ToolStripStatusLabelConversionStatus, Me.ToolStripStatusLabelCount, Me.ToolStripProgressBarBatch, Me.ToolStripStatusLabelSeparator, Me.ToolStripProgressBarConversion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 677)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabelIcon
        '
        Me.ToolStripStatusLabelIcon.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabelIcon.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabelIcon.Image = CType(resources.GetObject("ToolStripStatusLabelIcon.Image"), System.Drawing.Image)
        Me.ToolStripStatusLabelIcon.Name = "ToolStripStatusLabelIcon"
        Me.ToolStripStatusLabelIcon.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripStatusLabelIcon.Visible = False
        '
        'ToolStripStatusLabelConversionStatus
        '
        Me.ToolStripStatusLabelConversionStatus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabelConversionStatus.Name = "ToolStripStatusLabelConversionStatus"
        Me.ToolStripStatusLabelConversionStatus.Size = New System.Drawing.Size(844, 17)
        Me.ToolStripStatusLabelConversionStatus.Spring = True
        Me.ToolStripStatusLabelConversionStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabelCount
        '
        Me.ToolStripStatusLabelCount.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabelCount.Name = "ToolStripStatusLabelCount"
        Me.ToolStripStatusLabelCount.Size = New System.Drawing.Size(16, 17)
        Me.ToolStripStatusLabelCount.Text = "   "
        '
        'ToolStripProgressBarBatch
        '
        Me.ToolStripProgressBarBatch.Name = "ToolStripProgressBarBatch"
        Me.ToolStripProgressBarBatch.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBarBatch.Visible = False
        '
        'ToolStripStatusLabelSeparator
        '
        Me.ToolStripStatusLabelSeparator.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabelSeparator.Name = "ToolStripStatusLabelSeparator"
        Me.ToolStripStatusLabelSeparator.Size = New System.Drawing.Size(19, 17)
        Me.ToolStripStatusLabelSeparator.Text = "    "
        '
        'ToolStripProgressBarConversion
        '
        Me.ToolStripProgressBarConversion.Name = "ToolStripProgressBarConversion"
        Me.ToolStripProgressBarConversion.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBarConversion.Visible = False
        '
        'TimerClear
        '
        Me.TimerClear.Interval = 20000
        '
        'TimerConvert
        '
        Me.TimerConvert.Interval = 500
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuTopConvert, Me.MenuSettings, Me.MenuPriority, Me.MenuLog, Me.MenuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(894, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpenVideo, Me.MenuSetOutputFolder, Me.MenuSaveToInputFolder, Me.ToolStripSeparator1, Me.MenuExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(35, 20)
        Me.MenuFile.Text = "&File"
        '
        'MenuOpenVideo
        '
        Me.MenuOpenVideo.Image = My.Resources.Resources.AVFile
        Me.MenuOpenVideo.Name = "MenuOpenVideo"
        Me.MenuOpenVideo.Size = New System.Drawing.Size(173, 22)
        Me.MenuOpenVideo.Text = "&Open Video"
        '
        'MenuSetOutputFolder
        '
        Me.MenuSetOutputFolder.Image = My.Resources.Resources.Folder
        Me.MenuSetOutputFolder.Name = "MenuSetOutputFolder"
        Me.MenuSetOutputFolder.Size = New System.Drawing.Size(173, 22)
        Me.MenuSetOutputFolder.Text = "Set Output &Folder"
        '
        'MenuSaveToInputFolder
        '
        Me.MenuSaveToInputFolder.CheckOnClick = True
        Me.MenuSaveToInputFolder.Name = "MenuSaveToInputFolder"
        Me.MenuSaveToInputFolder.Size = New System.Drawing.Size(173, 22)
        Me.MenuSaveToInputFolder.Text = "Save to &Input Folder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'MenuExit
        '
        Me.MenuExit.Image = My.Resources.Resources._Exit
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(173, 22)
        Me.MenuExit.Text = "E&xit"
        '
        'MenuTopConvert
        '
        Me.MenuTopConvert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuConvert, Me.MenuCancel, Me.MenuEnableBatchConversion})
        Me.MenuTopConvert.Name = "MenuTopConvert"
        Me.MenuTopConvert.Size = New System.Drawing.Size(58, 20)
        Me.MenuTopConvert.Text = "&Convert"
        '
        'MenuConvert
        '
        Me.MenuConvert.Image = My.Resources.Resources.Convert
        Me.MenuConvert.Name = "MenuConvert"
        Me.MenuConvert.Size = New System.Drawing.Size(193, 22)
        Me.MenuConvert.Text = "&Convert"
        '
        'MenuCancel
        '
        Me.MenuCancel.Enabled = False
        Me.MenuCancel.Image = My.Resources.Resources.Cancel
        Me.MenuCancel.Name = "MenuCancel"
        Me.MenuCancel.Size = New System.Drawing.Size(193, 22)
        Me.MenuCancel.Text = "C&ancel"
        '
        'MenuEnableBatchConversion
        '
        Me.MenuEnableBatchConversion.CheckOnClick = True
        Me.MenuEnableBatchConversion.Name = "MenuEnableBatchConversion"
        Me.MenuEnableBatchConversion.Size = New System.Drawing.Size(193, 22)
        Me.MenuEnableBatchConversion.Text = "Enable &Batch Conversion"
        '
        'MenuSettings
        '
        Me.MenuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAutoSelectPlayer, Me.ToolStripSeparator2, Me.MenuSelectFLVPlayer, Me.MenuSelectOtherPlayer, Me.MenuSelectQuickTimePlayer, Me.MenuSelectWindowsMediaPlayer, Me.MenuSelectZunePlayer, Me.ToolStripSeparator3, Me.MenuSetFLVPlayerPath, Me.MenuSetOtherPlayerPath, Me.MenuSetQuickTimePlayerPath, Me.MenuSetWindowsMediaPlayerPath, Me.MenuSetZunePlayerPath, Me.ToolStripSeparator4, Me.MenuResetAllSettingsToDefaultValues})
        Me.MenuSettings.Name = "MenuSettings"
        Me.MenuSettings.Size = New System.Drawing.Size(58, 20)
        Me.MenuSettings.Text = "&Settings"
        '
        'MenuAutoSelectPlayer
        '
        Me.MenuAutoSelectPlayer.CheckOnClick = True
        Me.MenuAutoSelectPlayer.Name = "MenuAutoSelectPlayer"
        Me.MenuAutoSelectPlayer.Size = New System.Drawing.Size(243, 22)
        Me.MenuAutoSelectPlayer.Text = "&Auto Select Player"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(240, 6)
        '
        'MenuSelectFLVPlayer
        '
        Me.MenuSelectFLVPlayer.CheckOnClick = True
        Me.MenuSelectFLVPlayer.Name = "MenuSelectFLVPlayer"
        Me.MenuSelectFLVPlayer.Size = New System.Drawing.Size(243, 22)
        Me.MenuSelectFLVPlayer.Text = "Select &FLV Player"
        '
        'MenuSelectOtherPlayer
        '
        Me.MenuSelectOtherPlayer.CheckOnClick = True
        Me.MenuSelectOtherPlayer.Name = "MenuSelectOtherPlayer"
        Me.MenuSelectOtherPlayer.Size = New System.Drawing.Size(243, 22)
        Me.MenuSelectOtherPlayer.Text = "Select &Other Player"
        '
        'MenuSelectQuickTimePlayer
        '
        Me.MenuSelectQuickTimePlayer.CheckOnClick = True
        Me.MenuSelectQuickTimePlayer.Name = "MenuSelectQuickTimePlayer"
        Me.MenuSelectQuickTimePlayer.Size = New System.Drawing.Size(243, 22)
        Me.MenuSelectQuickTimePlayer.Text = "Select &QuickTime Player"
        '
        'MenuSelectWindowsMediaPlayer
        '
        Me.MenuSelectWindowsMediaPlayer.CheckOnClick = True
        Me.MenuSelectWindowsMediaPlayer.Name = "MenuSelectWindowsMediaPlayer"
        Me.MenuSelectWindowsMediaPlayer.Size = New System.Drawing.Size(243, 22)
        Me.MenuSelectWindowsMediaPlayer.Text = "Select &Windows Media Player"
        '
        'MenuSelectZunePlayer
        '
        Me.MenuSelectZunePlayer.CheckOnClick = True
        Me.MenuSelectZunePlayer.Name = "MenuSelectZunePlayer"
        Me.MenuSelectZunePlayer.Size = New System.Drawing.Size(243, 22)
        Me.MenuSelectZunePlayer.Text = "Select &Zune Player"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(240, 6)
        '
        'MenuSetFLVPlayerPath
        '
        Me.MenuSetFLVPlayerPath.Name = "MenuSetFLVPlayerPath"
        Me.MenuSetFLVPlayerPath.Size = New System.Drawing.Size(243, 22)
        Me.MenuSetFLVPlayerPath.Text = "Set FL&V Player Path"
        '
        'MenuSetOtherPlayerPath
        '
        Me.MenuSetOtherPlayerPath.Name = "MenuSetOtherPlayerPath"
        Me.MenuSetOtherPlayerPath.Size = New System.Drawing.Size(243, 22)
        Me.MenuSetOtherPlayerPath.Text = "Set Ot&her Player Path"
        '
        'MenuSetQuickTimePlayerPath
        '
        Me.MenuSetQuickTimePlayerPath.Name = "MenuSetQuickTimePlayerPath"
        Me.MenuSetQuickTimePlayerPath.Size = New System.Drawing.Size(243, 22)
        Me.MenuSetQuickTimePlayerPath.Text = "Set Quick&Time Player Path"
        '
        'MenuSetWindowsMediaPlayerPath
        '
        Me.MenuSetWindowsMediaPlayerPath.Name = "MenuSetWindowsMediaPlayerPath"
        Me.MenuSetWindowsMediaPlayerPath.Size = New System.Drawing.Size(243, 22)
        Me.MenuSetWindowsMediaPlayerPath.Text = "Set Windows &Media Player Path"
        '
        'MenuSetZunePlayerPath
        '
        Me.MenuSetZunePlayerPath.Name = "MenuSetZunePlayerPath"
        Me.MenuSetZunePlayerPath.Size = New System.Drawing.Size(243, 22)
        Me.MenuSetZunePlayerPath.Text = "Set Z&une Player Path"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(240, 6)
        '
        'MenuResetAllSettingsToDefaultValues
        '
        Me.MenuResetAllSettingsToDefaultValues.ForeColor = System.Drawing.Color.Maroon
        Me.MenuResetAllSettingsToDefaultValues.Name = "MenuResetAllSettingsToDefaultValues"
        Me.MenuResetAllSettingsToDefaultValues.Size = New System.Drawing.Size(243, 22)
        Me.MenuResetAllSettingsToDefaultValues.Text = "Reset &All Settings to Default Values"
        '
        'MenuPriority
        '
        Me.MenuPriority.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHigh, Me.MenuAboveNormal, Me.MenuNormal, Me.MenuBelowNormal})
        Me.MenuPriority.Name = "MenuPriority"
        Me.MenuPriority.Size = New System.Drawing.Size(53, 20)
        Me.MenuPriority.Text = "&Priority"
        '
        'MenuHigh
        '
        Me.MenuHigh.Name = "MenuHigh"
        Me.MenuHigh.Size = New System.Drawing.Size(141, 22)
        Me.MenuHigh.Text = "&High"
        '
        'MenuAboveNormal
        '
        Me.MenuAboveNormal.Name = "MenuAboveNormal"
        Me.MenuAboveNormal.Size = New System.Drawing.Size(141, 22)
        Me.MenuAboveNormal.Text = "&Above Normal"
        '
        'MenuNormal
        '
        Me.MenuNormal.Name = "MenuNormal"
        Me.MenuNormal.Size = New System.Drawing.Size(141, 22)
        Me.MenuNormal.Text = "&Normal"
        '
        'MenuBelowNormal
        '
        Me.MenuBelowNormal.Name = "MenuBelowNormal"
        Me.MenuBelowNormal.Size = New System.Drawing.Size(141, 22)
        Me.MenuBelowNormal.Text = "&Below Normal"
        '
        'MenuLog
        '
        Me.MenuLog.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuViewLog, Me.MenuClearLog})
        Me.MenuLog.Name = "MenuLog"
        Me.MenuLog.Size = New System.Drawing.Size(36, 20)
        Me.MenuLog.Text = "Lo&g"
        '
        'MenuViewLog
        '
        Me.MenuViewLog.Name = "MenuViewLog"
        Me.MenuViewLog.Size = New System.Drawing.Size(119, 22)
        Me.MenuViewLog.Text = "&View Log"
        '
        'MenuClearLog
        '
        Me.MenuClearLog.Name = "MenuClearLog"
        Me.MenuClearLog.Size = New System.Drawing.Size(119, 22)
        Me.MenuClearLog.Text = "&Clear Log"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuAbout})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(40, 20)
        Me.MenuHelp.Text = "&Help"
        '
        'MenuAbout
        '
        Me.MenuAbout.Image = My.Resources.Resources.About
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.Size = New System.Drawing.Size(103, 22)
        Me.MenuAbout.Text = "&About"
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelHeader.BackgroundImage = CType(resources.GetObject("PanelHeader.BackgroundImage"), System.Drawing.Image)
        Me.PanelHeader.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelHeader.Controls.Add(Me.LabelDescription)
        Me.PanelHeader.Controls.Add(Me.LabelHeader)
        Me.PanelHeader.Controls.Add(Me.PictureBoxHeader)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 24)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(894, 64)
        Me.PanelHeader.TabIndex = 8
        '
        'LabelDescription
        '
        Me.LabelDescription.AutoSize = True
        Me.LabelDescription.BackColor = System.Drawing.Color.Transparent
        Me.LabelDescription.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LabelDescription.Location = New System.Drawing.Point(87, 35)
        Me.LabelDescription.Name = "LabelDescription"
        Me.LabelDescription.Size = New System.Drawing.Size(238, 15)
        Me.LabelDescription.TabIndex = 1
        Me.LabelDescription.Text = "Converts video files between many formats."
        '
        'LabelHeader
        '
        Me.LabelHeader.AutoSize = True
        Me.LabelHeader.BackColor = System.Drawing.Color.Transparent
        Me.LabelHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelHeader.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHeader.ForeColor = System.Drawing.Color.White
        Me.LabelHeader.Location = New System.Drawing.Point(86, 8)
        Me.LabelHeader.Name = "LabelHeader"
        Me.LabelHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelHeader.Size = New System.Drawing.Size(170, 21)
        Me.LabelHeader.TabIndex = 0
        Me.LabelHeader.Text = "Best Video Converter"
        Me.LabelHeader.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBoxHeader
        '
        Me.PictureBoxHeader.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxHeader.Image = CType(resources.GetObject("PictureBoxHeader.Image"), System.Drawing.Image)
        Me.PictureBoxHeader.Location = New System.Drawing.Point(10, 8)
        Me.PictureBoxHeader.Name = "PictureBoxHeader"
        Me.PictureBoxHeader.Size = New System.Drawing.Size(48, 48)
        Me.PictureBoxHeader.TabIndex = 8
        Me.PictureBoxHeader.TabStop = False
        '
        'PanelSummary
        '
        Me.PanelSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelSummary.BackColor = System.Drawing.Color.White
        Me.PanelSummary.Controls.Add(Me.LabelTotalBytes)
        Me.PanelSummary.Controls.Add(Me.LabelTotalBytesDescription)
        Me.PanelSummary.Controls.Add(Me.LabelOutputBytesDescription)
        Me.PanelSummary.Controls.Add(Me.LabelOutputBytes)
        Me.PanelSummary.Controls.Add(Me.LabelInputBytesDescription)
        Me.PanelSummary.Controls.Add(Me.LabelBytesPerSecond)
        Me.PanelSummary.Controls.Add(Me.LabelBytesPerSecondDescription)
        Me.PanelSummary.Controls.Add(Me.LabelInputBytes)
        Me.PanelSummary.Controls.Add(Me.LabelFileEndTime)
        Me.PanelSummary.Controls.Add(Me.LabelFileEndTimeDescription)
        Me.PanelSummary.Controls.Add(Me.LabelFileElapsedTime)
        Me.PanelSummary.Controls.Add(Me.LabelFileStartTime)
        Me.PanelSummary.Controls.Add(Me.LabelFileElapsedTimeDescription)
        Me.PanelSummary.Controls.Add(Me.LabelFileStartTimeDescription)
        Me.PanelSummary.Controls.Add(Me.LabelTotalEndTime)
        Me.PanelSummary.Controls.Add(Me.LabelTotalEndTimeDescription)
        Me.PanelSummary.Controls.Add(Me.LabelTotalElapsedTime)
        Me.PanelSummary.Controls.Add(Me.LabelTotalStartTime)
        Me.PanelSummary.Controls.Add(Me.LabelTotalElapsedTimeDescription)
        Me.PanelSummary.Controls.Add(Me.LabelTotalStartTimeDescription)
        Me.PanelSummary.Controls.Add(Me.LabelSummary)
        Me.PanelSummary.Location = New System.Drawing.Point(9, 554)
        Me.PanelSummary.Name = "PanelSummary"
        Me.PanelSummary.Size = New System.Drawing.Size(621, 106)
        Me.PanelSummary.TabIndex = 9
        '
        'LabelTotalBytes
        '
        Me.LabelTotalBytes.AutoEllipsis = True
        Me.LabelTotalBytes.BackColor = System.Drawing.Color.White
        Me.LabelTotalBytes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelTotalBytes.Location = New System.Drawing.Point(526, 57)
        Me.LabelTotalBytes.Name = "LabelTotalBytes"
        Me.LabelTotalBytes.Size = New System.Drawing.Size(81, 15)
        Me.LabelTotalBytes.TabIndex = 22
        Me.LabelTotalBytes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelTotalBytesDescription
        '
        Me.LabelTotalBytesDescription.AutoSize = True
        Me.LabelTotalBytesDescription.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTotalBytesDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTotalBytesDescription.Location = New System.Drawing.Point(424, 57)
        Me.LabelTotalBytesDescription.Name = "LabelTotalBytesDescription"
        Me.LabelTotalBytesDescription.Size = New System.Drawing.Size(68, 15)
        Me.LabelTotalBytesDescription.TabIndex = 18
        Me.LabelTotalBytesDescription.Text = "Total Bytes:"
        Me.ToolTip1.SetToolTip(Me.LabelTotalBytesDescription, "Includes all input file sizes in batch mode")
        Me.LabelTotalBytesDescription.Visible = False
        '
        'LabelOutputBytesDescription
        '
        Me.LabelOutputBytesDescription.AutoSize = True
        Me.LabelOutputBytesDescription.Location = New System.Drawing.Point(424, 39)
        Me.LabelOutputBytesDescription.Name = "LabelOutputBytesDescription"
        Me.LabelOutputBytesDescription.Size = New System.Drawing.Size(79, 15)
        Me.LabelOutputBytesDescription.TabIndex = 17
        Me.LabelOutputBytesDescription.Text = "Output Bytes:"
        Me.ToolTip1.SetToolTip(Me.LabelOutputBytesDescription, "Size of output file")
        Me.LabelOutputBytesDescription.Visible = False
        '
        'LabelOutputBytes
        '
        Me.LabelOutputBytes.AutoEllipsis = True
        Me.LabelOutputBytes.BackColor = System.Drawing.Color.White
        Me.LabelOutputBytes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelOutputBytes.Location = New System.Drawing.Point(526, 39)
        Me.LabelOutputBytes.Name = "LabelOutputBytes"
        Me.LabelOutputBytes.Size = New System.Drawing.Size(81, 15)
        Me.LabelOutputBytes.TabIndex = 21
        Me.LabelOutputBytes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelInputBytesDescription
        '
        Me.LabelInputBytesDescription.AutoSize = True
        Me.LabelInputBytesDescription.Location = New System.Drawing.Point(424, 21)
        Me.LabelInputBytesDescription.Name = "LabelInputBytesDescription"
        Me.LabelInputBytesDescription.Size = New System.Drawing.Size(69, 15)
        Me.LabelInputBytesDescription.TabIndex = 16
        Me.LabelInputBytesDescription.Text = "Input Bytes:"
        Me.ToolTip1.SetToolTip(Me.LabelInputBytesDescription, "Size of input file")
        Me.LabelInputBytesDescription.Visible = False
        '
        'LabelBytesPerSecond
        '
        Me.LabelBytesPerSecond.AutoEllipsis = True
        Me.LabelBytesPerSecond.BackColor = System.Drawing.Color.White
        Me.LabelBytesPerSecond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelBytesPerSecond.Location = New System.Drawing.Point(526, 75)
        Me.LabelBytesPerSecond.Name = "LabelBytesPerSecond"
        Me.LabelBytesPerSecond.Size = New System.Drawing.Size(81, 15)
        Me.LabelBytesPerSecond.TabIndex = 23
        Me.LabelBytesPerSecond.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBytesPerSecondDescription
        '
        Me.LabelBytesPerSecondDescription.AutoSize = True
        Me.LabelBytesPerSecondDescription.Location = New System.Drawing.Point(424, 75)
        Me.LabelBytesPerSecondDescription.Name = "LabelBytesPerSecondDescription"
        Me.LabelBytesPerSecondDescription.Size = New System.Drawing.Size(82, 15)
        Me.LabelBytesPerSecondDescription.TabIndex = 19
        Me.LabelBytesPerSecondDescription.Text = "Bytes/Second:"
        Me.ToolTip1.SetToolTip(Me.LabelBytesPerSecondDescription, "Processing rate")
        Me.LabelBytesPerSecondDescription.Visible = False
        '
        'LabelInputBytes
        '
        Me.LabelInputBytes.AutoEllipsis = True
        Me.LabelInputBytes.BackColor = System.Drawing.Color.White
        Me.LabelInputBytes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelInputBytes.Location = New System.Drawing.Point(526, 21)
        Me.LabelInputBytes.Name = "LabelInputBytes"
        Me.LabelInputBytes.Size = New System.Drawing.Size(81, 15)
        Me.LabelInputBytes.TabIndex = 20
        Me.LabelInputBytes.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelFileEndTime
        '
        Me.LabelFileEndTime.AutoEllipsis = True
        Me.LabelFileEndTime.BackColor = System.Drawing.Color.White
        Me.LabelFileEndTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelFileEndTime.Location = New System.Drawing.Point(129, 75)
        Me.LabelFileEndTime.Name = "LabelFileEndTime"
        Me.LabelFileEndTime.Size = New System.Drawing.Size(81, 15)
        Me.LabelFileEndTime.TabIndex = 15
        Me.LabelFileEndTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelFileEndTimeDescription
        '
        Me.LabelFileEndTimeDescription.AutoSize = True
        Me.LabelFileEndTimeDescription.Location = New System.Drawing.Point(13, 75)
        Me.LabelFileEndTimeDescription.Name = "LabelFileEndTimeDescription"
        Me.LabelFileEndTimeDescription.Size = New System.Drawing.Size(81, 15)
        Me.LabelFileEndTimeDescription.TabIndex = 11
        Me.LabelFileEndTimeDescription.Text = "File End Time:"
        Me.LabelFileEndTimeDescription.Visible = False
        '
        'LabelFileElapsedTime
        '
        Me.LabelFileElapsedTime.AutoEllipsis = True
        Me.LabelFileElapsedTime.BackColor = System.Drawing.Color.White
        Me.LabelFileElapsedTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelFileElapsedTime.Location = New System.Drawing.Point(129, 57)
        Me.LabelFileElapsedTime.Name = "LabelFileElapsedTime"
        Me.LabelFileElapsedTime.Size = New System.Drawing.Size(81, 15)
        Me.LabelFileElapsedTime.TabIndex = 14
        Me.LabelFileElapsedTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelFileStartTime
        '
        Me.LabelFileStartTime.AutoEllipsis = True
        Me.LabelFileStartTime.BackColor = System.Drawing.Color.White
        Me.LabelFileStartTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelFileStartTime.Location = New System.Drawing.Point(129, 39)
        Me.LabelFileStartTime.Name = "LabelFileStartTime"
        Me.LabelFileStartTime.Size = New System.Drawing.Size(81, 15)
        Me.LabelFileStartTime.TabIndex = 13
        Me.LabelFileStartTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelFileElapsedTimeDescription
        '
        Me.LabelFileElapsedTimeDescription.AutoSize = True
        Me.LabelFileElapsedTimeDescription.Location = New System.Drawing.Point(13, 57)
        Me.LabelFileElapsedTimeDescription.Name = "LabelFileElapsedTimeDescription"
        Me.LabelFileElapsedTimeDescription.Size = New System.Drawing.Size(101, 15)
        Me.LabelFileElapsedTimeDescription.TabIndex = 10
        Me.LabelFileElapsedTimeDescription.Text = "File Elapsed Time:"
        Me.LabelFileElapsedTimeDescription.Visible = False
        '
        'LabelFileStartTimeDescription
        '
        Me.LabelFileStartTimeDescription.AutoSize = True
        Me.LabelFileStartTimeDescription.Location = New System.Drawing.Point(13, 39)
        Me.LabelFileStartTimeDescription.Name = "LabelFileStartTimeDescription"
        Me.LabelFileStartTimeDescription.Size = New System.Drawing.Size(85, 15)
        Me.LabelFileStartTimeDescription.TabIndex = 9
        Me.LabelFileStartTimeDescription.Text = "File Start Time:"
        Me.LabelFileStartTimeDescription.Visible = False
        '
        'LabelTotalEndTime
        '
        Me.LabelTotalEndTime.AutoEllipsis = True
        Me.LabelTotalEndTime.BackColor = System.Drawing.Color.White
        Me.LabelTotalEndTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelTotalEndTime.Location = New System.Drawing.Point(330, 75)
        Me.LabelTotalEndTime.Name = "LabelTotalEndTime"
        Me.LabelTotalEndTime.Size = New System.Drawing.Size(81, 15)
        Me.LabelTotalEndTime.TabIndex = 7
        Me.LabelTotalEndTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelTotalEndTimeDescription
        '
        Me.LabelTotalEndTimeDescription.AutoSize = True
        Me.LabelTotalEndTimeDescription.Location = New System.Drawing.Point(214, 75)
        Me.LabelTotalEndTimeDescription.Name = "LabelTotalEndTimeDescription"
        Me.LabelTotalEndTimeDescription.Size = New System.Drawing.Size(90, 15)
        Me.LabelTotalEndTimeDescription.TabIndex = 4
        Me.LabelTotalEndTimeDescription.Text = "Total End Time:"
        Me.LabelTotalEndTimeDescription.Visible = False
        '
        'LabelTotalElapsedTime
        '
        Me.LabelTotalElapsedTime.AutoEllipsis = True
        Me.LabelTotalElapsedTime.BackColor = System.Drawing.Color.White
        Me.LabelTotalElapsedTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelTotalElapsedTime.Location = New System.Drawing.Point(330, 57)
        Me.LabelTotalElapsedTime.Name = "LabelTotalElapsedTime"
        Me.LabelTotalElapsedTime.Size = New System.Drawing.Size(81, 15)
        Me.LabelTotalElapsedTime.TabIndex = 6
        Me.LabelTotalElapsedTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelTotalStartTime
        '
        Me.LabelTotalStartTime.AutoEllipsis = True
        Me.LabelTotalStartTime.BackColor = System.Drawing.Color.White
        Me.LabelTotalStartTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.LabelTotalStartTime.Location = New System.Drawing.Point(330, 39)
        Me.LabelTotalStartTime.Name = "LabelTotalStartTime"
        Me.LabelTotalStartTime.Size = New System.Drawing.Size(81, 15)
        Me.LabelTotalStartTime.TabIndex = 5
        Me.LabelTotalStartTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelTotalElapsedTimeDescription
        '
        Me.LabelTotalElapsedTimeDescription.AutoSize = True
        Me.LabelTotalElapsedTimeDescription.Location = New System.Drawing.Point(214, 57)
        Me.LabelTotalElapsedTimeDescription.Name = "LabelTotalElapsedTimeDescription"
        Me.LabelTotalElapsedTimeDescription.Size = New System.Drawing.Size(110, 15)
        Me.LabelTotalElapsedTimeDescription.TabIndex = 3
        Me.LabelTotalElapsedTimeDescription.Text = "Total Elapsed Time:"
        Me.LabelTotalElapsedTimeDescription.Visible = False
        '
        'LabelTotalStartTimeDescription
        '
        Me.LabelTotalStartTimeDescription.AutoSize = True
        Me.LabelTotalStartTimeDescription.Location = New System.Drawing.Point(214, 39)
        Me.LabelTotalStartTimeDescription.Name = "LabelTotalStartTimeDescription"
        Me.LabelTotalStartTimeDescription.Size = New System.Drawing.Size(94, 15)
        Me.LabelTotalStartTimeDescription.TabIndex = 2
        Me.LabelTotalStartTimeDescription.Text = "Total Start Time:"
        Me.LabelTotalStartTimeDescription.Visible = False
        '
        'LabelSummary
        '
        Me.LabelSummary.AutoSize = True
        Me.LabelSummary.BackColor = System.Drawing.Color.Transparent
        Me.LabelSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSummary.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSummary.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelSummary.Location = New System.Drawing.Point(6, 6)
        Me.LabelSummary.Name = "LabelSummary"
        Me.LabelSummary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSummary.Size = New System.Drawing.Size(60, 15)
        Me.LabelSummary.TabIndex = 0
        Me.LabelSummary.Text = "Summary"
        '
        'PanelPlayback
        '
        Me.PanelPlayback.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelPlayback.BackColor = System.Drawing.Color.White
        Me.PanelPlayback.Controls.Add(Me.RadioButtonBrowse)
        Me.PanelPlayback.Controls.Add(Me.RadioButtonOutput)
        Me.PanelPlayback.Controls.Add(Me.RadioButtonInput)
        Me.PanelPlayback.Controls.Add(Me.ButtonBrowsePlayback)
        Me.PanelPlayback.Controls.Add(Me.ButtonPlay)
        Me.PanelPlayback.Controls.Add(Me.LabelPlayback)
        Me.PanelPlayback.Location = New System.Drawing.Point(641, 554)
        Me.PanelPlayback.Name = "PanelPlayback"
        Me.PanelPlayback.Size = New System.Drawing.Size(244, 106)
        Me.PanelPlayback.TabIndex = 4
        '
        'RadioButtonBrowse
        '
        Me.RadioButtonBrowse.AutoSize = True
        Me.RadioButtonBrowse.Checked = True
        Me.RadioButtonBrowse.Location = New System.Drawing.Point(161, 35)
        Me.RadioButtonBrowse.Name = "RadioButtonBrowse"
        Me.RadioButtonBrowse.Size = New System.Drawing.Size(63, 19)
        Me.RadioButtonBrowse.TabIndex = 3
        Me.RadioButtonBrowse.TabStop = True
        Me.RadioButtonBrowse.Text = "Browse"
        Me.RadioButtonBrowse.UseVisualStyleBackColor = True
        '
        'RadioButtonOutput
        '
        Me.RadioButtonOutput.AutoSize = True
        Me.RadioButtonOutput.Location = New System.Drawing.Point(91, 35)
        Me.RadioButtonOutput.Name = "RadioButtonOutput"
        Me.RadioButtonOutput.Size = New System.Drawing.Size(63, 19)
        Me.RadioButtonOutput.TabIndex = 2
        Me.RadioButtonOutput.Text = "Output"
        Me.RadioButtonOutput.UseVisualStyleBackColor = True
        '
        'RadioButtonInput
        '
        Me.RadioButtonInput.AutoSize = True
        Me.RadioButtonInput.Location = New System.Drawing.Point(17, 35)
        Me.RadioButtonInput.Name = "RadioButtonInput"
        Me.RadioButtonInput.Size = New System.Drawing.Size(53, 19)
        Me.RadioButtonInput.TabIndex = 1
        Me.RadioButtonInput.Text = "Input"
        Me.RadioButtonInput.UseVisualStyleBackColor = True
        '
        'ButtonBrowsePlayback
        '
        Me.ButtonBrowsePlayback.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonBrowsePlayback.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonBrowsePlayback.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBrowsePlayback.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBrowsePlayback.Location = New System.Drawing.Point(171, 66)
        Me.ButtonBrowsePlayback.Name = "ButtonBrowsePlayback"
        Me.ButtonBrowsePlayback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonBrowsePlayback.Size = New System.Drawing.Size(53, 25)
        Me.ButtonBrowsePlayback.TabIndex = 4
        Me.ButtonBrowsePlayback.Text = "..."
        Me.ButtonBrowsePlayback.UseVisualStyleBackColor = True
        '
        'LabelPlayback
        '
        Me.LabelPlayback.AutoSize = True
        Me.LabelPlayback.BackColor = System.Drawing.Color.Transparent
        Me.LabelPlayback.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelPlayback.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPlayback.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelPlayback.Location = New System.Drawing.Point(6, 6)
        Me.LabelPlayback.Name = "LabelPlayback"
        Me.LabelPlayback.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelPlayback.Size = New System.Drawing.Size(55, 15)
        Me.LabelPlayback.TabIndex = 0
        Me.LabelPlayback.Text = "Playback"
        '
        'TimerTime
        '
        Me.TimerTime.Interval = 1000
        '
        'TimerPlayback
        '
        Me.TimerPlayback.Enabled = True
        Me.TimerPlayback.Interval = 1000
        '
        'MainForm
        '
        Me.AcceptButton = Me.ButtonConvert
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Lavender
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(894, 699)
        Me.Controls.Add(Me.PanelPlayback)
        Me.Controls.Add(Me.PanelSummary)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PanelAudio)
        Me.Controls.Add(Me.PanelVideo)
        Me.Controls.Add(Me.PanelInput)
        Me.Controls.Add(Me.PanelOutput)
        Me.Controls.Add(Me.PanelConvert)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Best Video Converter"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanelAudio.ResumeLayout(False)
        Me.PanelAudio.PerformLayout()
        Me.PanelVideo.ResumeLayout(False)
        Me.PanelVideo.PerformLayout()
        Me.PanelInput.ResumeLayout(False)
        Me.PanelInput.PerformLayout()
        Me.PanelOutput.ResumeLayout(False)
        Me.PanelOutput.PerformLayout()
        Me.PanelConvert.ResumeLayout(False)
        Me.PanelConvert.PerformLayout()
        CType(Me.PictureBoxNormalVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOutputSize.ResumeLayout(False)
        Me.PanelOutputSize.PerformLayout()
        CType(Me.NumericUpDownOutputHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownOutputWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.PanelHeader.PerformLayout()
        CType(Me.PictureBoxHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSummary.ResumeLayout(False)
        Me.PanelSummary.PerformLayout()
        Me.PanelPlayback.ResumeLayout(False)
        Me.PanelPlayback.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
