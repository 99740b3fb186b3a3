' Event handlers for the main form's menus, option buttons, number boxes, timers and volume
' slider, plus the routine that starts converting a single file. Almost every user-driven handler
' returns at once until _Initialized is set, so control changes made while the form is being
' filled in do not write into the shared fields. Several menu items forward to the matching button
' with PerformClick, so the button handlers remain the one path for browsing, converting and
' cancelling. The handlers write form-level fields such as _BatchConvert, _DefaultPlayer,
' _Priority, the output-size flags and _OutputFile, which conversion code and the timers read.
' ConvertFile records the start time, sets _Completed to False and starts TimerTime, which then
' reports elapsed time and output size on each tick, while TimerPlayback keeps the playback
' controls locked until _Completed turns True.
Imports System.IO
Imports System.Text

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region " EnableComboBoxes Subroutine "
    ''' <summary>
    ''' Turns on the thirteen custom-encoding controls only when the defined-format box shows
    ''' exactly "Custom Format", and turns them all off for any other text, including an empty one.
    ''' TimerEnableComboBoxes calls this on every tick, so the controls follow the combo box without
    ''' a change handler.
    ''' </summary>
    Private Sub EnableComboBoxes()
        If ComboBoxDefinedFormat.Text = "Custom Format" Then
            ComboBoxAspect.Enabled = True
            ComboBoxExtension.Enabled = True
            ComboBoxCodec.Enabled = True
            ComboBoxBitrate.Enabled = True
            ComboBoxAudioCodec.Enabled = True
            ComboBoxAudioBitrate.Enabled = True
            ComboBoxSamples.Enabled = True
            ComboBoxFrameRate.Enabled = True
            ComboBoxSize.Enabled = True
            CheckBoxSameQuality.Enabled = True
            CheckBoxDeInterlace.Enabled = True
            RadioButtonMono.Enabled = True
            RadioButtonStereo.Enabled = True
        Else
            ComboBoxAspect.Enabled = False
            ComboBoxExtension.Enabled = False
            ComboBoxCodec.Enabled = False
            ComboBoxBitrate.Enabled = False
            ComboBoxAudioCodec.Enabled = False
            ComboBoxAudioBitrate.Enabled = False
            ComboBoxSamples.Enabled = False
            ComboBoxFrameRate.Enabled = False
            ComboBoxSize.Enabled = False
            CheckBoxSameQuality.Enabled = False
            CheckBoxDeInterlace.Enabled = False
            RadioButtonMono.Enabled = False
            RadioButtonStereo.Enabled = False
        End If
    End Sub
#End Region
#Region " All Menu Items "
#Region " File ToolStripMenuItem_Click Events "
    ''' <summary>
    ''' The menu item has no logic of its own and forwards to the browse button. PerformClick does
    ''' nothing when the button cannot be selected, so this item is dead while that button is
    ''' disabled.
    ''' </summary>
    Private Sub MenuOpenVideo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuOpenVideo.Click
        If Not _Initialized Then Exit Sub
        ButtonBrowseInput.PerformClick()
    End Sub
    ''' <summary>
    ''' While save-to-source-folder is on, ButtonBrowseOutput is disabled, so this item has no
    ''' effect until that option is turned off.
    ''' </summary>
    Private Sub MenuSetOutputFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSetOutputFolder.Click
        If Not _Initialized Then Exit Sub
        ButtonBrowseOutput.PerformClick()
    End Sub
    ''' <summary>
    ''' Reads the menu's Checked state as the new setting and copies it into the matching check box
    ''' and into _SaveToSourceFolder, so all three agree. When the option is on, the output box is
    ''' greyed and browsing is blocked. When it is off, the output box goes back to the normal
    ''' window colour and to the last folder the user saved to.
    ''' </summary>
    Private Sub MenuSaveToInputFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSaveToInputFolder.Click
        If Not _Initialized Then Exit Sub
        If MenuSaveToInputFolder.Checked Then
            CheckBoxSaveToSourceFolder.Checked = True
            _SaveToSourceFolder = True
            TextBoxOutputFolder.BackColor = Color.WhiteSmoke
            ' The input folder text is copied only at the moment of the toggle. Later changes to
            ' the input folder are not followed here.
            TextBoxOutputFolder.Text = TextBoxInputFolder.Text
            ButtonBrowseOutput.Enabled = False
        Else
            CheckBoxSaveToSourceFolder.Checked = False
            _SaveToSourceFolder = False
            TextBoxOutputFolder.BackColor = SystemColors.Window
            TextBoxOutputFolder.Text = _LastSaveFolder
            ButtonBrowseOutput.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Batch mode works on a folder instead of one file. Entering it clears both the file name box
    ''' and _InputFile, and it disables play-after-conversion. The check box, the field and the menu
    ''' caption are changed together so they stay consistent.
    ''' </summary>
    Private Sub MenuEnableBatchConversion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuEnableBatchConversion.Click
        If Not _Initialized Then Exit Sub
        If MenuEnableBatchConversion.Checked Then
            'Then enable Batch Conversion
            CheckBoxBatchConvert.Checked = True
            TextBoxInputFileName.Text = ""
            TextBoxInputFileName.BackColor = Color.WhiteSmoke
            CheckBoxPlayAfterConversion.Enabled = False
            _InputFile = ""
            _BatchConvert = True
            ' Or evaluates both sides. This is harmless here because Directory.Exists returns
            ' False for an empty path. An empty or missing folder falls back to the Videos folder
            ' under the user's profile, which is the expansion of %UserProfile%\Videos.
            If String.IsNullOrEmpty(TextBoxInputFolder.Text) Or Not Directory.Exists(TextBoxInputFolder.Text) Then
                TextBoxInputFolder.Text = Environment.ExpandEnvironmentVariables("%UserProfile%\Videos")
            End If
            ' Stores the chosen folder so the next browse dialog opens there.
            _LastOpenFolder = TextBoxInputFolder.Text
            ' The Open item is renamed and given a folder image so that, in batch mode, it stands
            ' for picking the input folder. The ampersand sets S as its access key.
            MenuOpenVideo.Text = "&Set Input Folder"
            MenuOpenVideo.Image = My.Resources.Folder
        Else
            'If selected batch conversion is disabled
            TextBoxInputFileName.Text = Path.GetFileName(_InputFile)
            TextBoxInputFileName.BackColor = SystemColors.Window
            CheckBoxBatchConvert.Checked = False
            CheckBoxPlayAfterConversion.Enabled = True
            _BatchConvert = False
            MenuOpenVideo.Text = "&Open Video"
            MenuOpenVideo.Image = My.Resources.AVFile
        End If
    End Sub
    Private Sub MenuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuExit.Click
        If Not _Initialized Then Exit Sub
        Me.Close()
    End Sub
#End Region
#Region "Actions ToolStripMenuItem_Click Events"
    ''' <summary>
    ''' Convert and Cancel forward to their buttons, so the button handlers and their enabled state
    ''' decide what happens.
    ''' </summary>
    Private Sub MenuConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuConvert.Click
        If Not _Initialized Then Exit Sub
        ButtonConvert.PerformClick()
    End Sub
    Private Sub MenuCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuCancel.Click
        If Not _Initialized Then Exit Sub
        ButtonCancel.PerformClick()
    End Sub
#End Region
#Region "Log ToolStripMenuItem_Click Events"
    ''' <summary>
    ''' Viewing and clearing the log are both passed straight to the Log object.
    ''' </summary>
    Private Sub MenuViewLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuViewLog.Click
        If Not _Initialized Then Exit Sub
        Log.ViewLog()
    End Sub
    Private Sub MenuClearLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuClearLog.Click
        If Not _Initialized Then Exit Sub
        Log.ClearLog()
    End Sub
#End Region
#Region "Help ToolStripMenuItem_Click Events"
    ''' <summary>
    ''' ShowDialog is modal, so the main form waits until the About dialog is closed.
    ''' </summary>
    Private Sub MenuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAbout.Click
        If Not _Initialized Then Exit Sub
        AboutDialog.ShowDialog()
    End Sub
#End Region
#Region " Process Priority Events "
    ''' <summary>
    ''' Each priority handler stores a name in _Priority, passes it to SetPriority and then checks
    ''' only its own item, so exactly one of the four priority items is ticked afterwards. The four
    ''' strings are spelled like the BelowNormal, Normal, AboveNormal and High members of
    ''' ProcessPriorityClass.
    ''' </summary>
    Private Sub MenuBelowNormal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuBelowNormal.Click
        If Not _Initialized Then Exit Sub
        'Set Priority Below Normal
        _Priority = "BelowNormal"
        SetPriority(_Priority)
        MenuBelowNormal.Checked = True
        MenuNormal.Checked = False
        MenuAboveNormal.Checked = False
        MenuHigh.Checked = False
    End Sub
    Private Sub MenuNormal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuNormal.Click
        If Not _Initialized Then Exit Sub
        'Set Priority Normal
        _Priority = "Normal"
        SetPriority(_Priority)
        MenuBelowNormal.Checked = False
        MenuNormal.Checked = True
        MenuAboveNormal.Checked = False
        MenuHigh.Checked = False
    End Sub
    Private Sub MenuAboveNormal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAboveNormal.Click
        If Not _Initialized Then Exit Sub
        'Set priority AboveNormal
        _Priority = "AboveNormal"
        SetPriority(_Priority)
        MenuBelowNormal.Checked = False
        MenuNormal.Checked = False
        MenuAboveNormal.Checked = True
        MenuHigh.Checked = False
    End Sub
    Private Sub MenuHigh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuHigh.Click
        If Not _Initialized Then Exit Sub
        'Set Priority High
        _Priority = "High"
        SetPriority(_Priority)
        MenuBelowNormal.Checked = False
        MenuNormal.Checked = False
        MenuAboveNormal.Checked = False
        MenuHigh.Checked = True
    End Sub
#End Region
#Region " Select Default Player Events "
    ''' <summary>
    ''' Checking auto-select clears all five player items and sets _DefaultPlayer to None.
    ''' Unchecking it does not leave the choice empty: Windows Media becomes the checked item and
    ''' the default player.
    ''' </summary>
    Private Sub MenuAutoSelectPlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuAutoSelectPlayer.Click
        If Not _Initialized Then Exit Sub
        If MenuAutoSelectPlayer.Checked Then
            MenuSelectFLVPlayer.Checked = False
            MenuSelectOtherPlayer.Checked = False
            MenuSelectQuickTimePlayer.Checked = False
            MenuSelectWindowsMediaPlayer.Checked = False
            MenuSelectZunePlayer.Checked = False
            _AutoSelectPlayer = True
            _DefaultPlayer = MediaPlayer.None
        Else
            'Set windows media player as the system default player
            MenuSelectFLVPlayer.Checked = False
            MenuSelectOtherPlayer.Checked = False
            MenuSelectQuickTimePlayer.Checked = False
            MenuSelectWindowsMediaPlayer.Checked = True
            MenuSelectZunePlayer.Checked = False
            _DefaultPlayer = MediaPlayer.WindowsMedia
            _AutoSelectPlayer = False
        End If
    End Sub
    ''' <summary>
    ''' Each player handler acts only when its item becomes checked. It clears auto-select and the
    ''' other four items and stores its player in _DefaultPlayer. Unchecking an item leaves
    ''' _DefaultPlayer and the other items unchanged.
    ''' </summary>
    Private Sub MenuSelectFLVPlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSelectFLVPlayer.Click
        If Not _Initialized Then Exit Sub
        If MenuSelectFLVPlayer.Checked Then
            'Set FLV player as the default player
            MenuAutoSelectPlayer.Checked = False
            _AutoSelectPlayer = False
            MenuSelectOtherPlayer.Checked = False
            MenuSelectQuickTimePlayer.Checked = False
            MenuSelectWindowsMediaPlayer.Checked = False
            MenuSelectZunePlayer.Checked = False
            _DefaultPlayer = MediaPlayer.FlvPlayer
        End If
    End Sub
    Private Sub MenuSelectOtherPlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSelectOtherPlayer.Click
        If Not _Initialized Then Exit Sub
        If MenuSelectOtherPlayer.Checked Then
            'Set other player as the default player
            MenuAutoSelectPlayer.Checked = False
            _AutoSelectPlayer = False
            MenuSelectFLVPlayer.Checked = False
            MenuSelectQuickTimePlayer.Checked = False
            MenuSelectWindowsMediaPlayer.Checked = False
            MenuSelectZunePlayer.Checked = False
            _DefaultPlayer = MediaPlayer.Other
        End If
    End Sub
    Private Sub MenuSelectQuickTimePlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSelectQuickTimePlayer.Click
        If Not _Initialized Then Exit Sub
        If MenuSelectQuickTimePlayer.Checked Then
            'Set QuickTime as the default player
            MenuAutoSelectPlayer.Checked = False
            _AutoSelectPlayer = False
            MenuSelectOtherPlayer.Checked = False
            MenuSelectFLVPlayer.Checked = False
            MenuSelectWindowsMediaPlayer.Checked = False
            MenuSelectZunePlayer.Checked = False
            _DefaultPlayer = MediaPlayer.QuickTime
        End If
    End Sub
    Private Sub MenuSelectWindowsMediaPlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSelectWindowsMediaPlayer.Click
        If Not _Initialized Then Exit Sub
        If MenuSelectWindowsMediaPlayer.Checked Then
            'Set windows media player as the system default player
            MenuAutoSelectPlayer.Checked = False
            _AutoSelectPlayer = False
            MenuSelectOtherPlayer.Checked = False
            MenuSelectQuickTimePlayer.Checked = False
            MenuSelectFLVPlayer.Checked = False
            MenuSelectZunePlayer.Checked = False
            _DefaultPlayer = MediaPlayer.WindowsMedia
        End If
    End Sub
    Private Sub MenuSelectZunePlayer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSelectZunePlayer.Click
        If Not _Initialized Then Exit Sub
        If MenuSelectZunePlayer.Checked Then
            'Set Zune Player as the system default player
            MenuAutoSelectPlayer.Checked = False
            _AutoSelectPlayer = False
            MenuSelectOtherPlayer.Checked = False
            MenuSelectQuickTimePlayer.Checked = False
            MenuSelectFLVPlayer.Checked = False
            MenuSelectWindowsMediaPlayer.Checked = False
            _DefaultPlayer = MediaPlayer.Zune
        End If
    End Sub
#End Region
#Region " Locate Player Events "
    ''' <summary>
    ''' Lets the user point at a player executable through the shared OpenFileDialog1. Every
    ''' property is set again before the dialog is shown because the other locate handlers reuse the
    ''' same dialog.
    ''' </summary>
    Private Sub MenuSetFLVPlayerPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSetFLVPlayerPath.Click
        If Not _Initialized Then Exit Sub
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            ' File.Exists returns False for a null or empty path, so an unset player path opens
            ' the dialog in Program Files.
            If File.Exists(_FLVPlayer) Then
                .InitialDirectory = Path.GetDirectoryName(_FLVPlayer)
            Else
                .InitialDirectory = _
                    Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If
            ' Clears the file name so a name picked for another player does not appear in the box.
            .FileName = ""
            .Title = "Locate FLV Player .exe"
            .Filter = "Exe Files (*.exe)|*.exe"
            ' With CheckFileExists set, OK only comes back with an existing file. Cancelling
            ' changes nothing. Storing the path only enables the select item; it does not make
            ' this player the default.
            If .ShowDialog = DialogResult.OK Then
                _FLVPlayer = .FileName
                _FlvPlayerPresent = True
                MenuSelectFLVPlayer.Enabled = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same flow as the FLV locator. The result goes to _OtherPlayerPath and enables
    ''' MenuSelectOtherPlayer.
    ''' </summary>
    Private Sub MenuSetOtherPlayerPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSetOtherPlayerPath.Click
        If Not _Initialized Then Exit Sub
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            If File.Exists(_OtherPlayerPath) Then
                .InitialDirectory = Path.GetDirectoryName(_OtherPlayerPath)
            Else
                .InitialDirectory = _
                    Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If
            .FileName = ""
            .Title = "Locate Other Player .exe"
            .Filter = "Exe Files (*.exe)|*.exe"
            If .ShowDialog = DialogResult.OK Then
                _OtherPlayerPath = .FileName
                _OtherPlayerPresent = True
                MenuSelectOtherPlayer.Enabled = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same flow as the FLV locator. The result goes to _QuickTimePath and enables the QuickTime
    ''' select item.
    ''' </summary>
    Private Sub MenuSetQuickTimePlayerPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSetQuickTimePlayerPath.Click
        If Not _Initialized Then Exit Sub
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            If File.Exists(_QuickTimePath) Then
                .InitialDirectory = Path.GetDirectoryName(_QuickTimePath)
            Else
                .InitialDirectory = _
                    Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If
            .FileName = ""
            .Title = "Locate QuickTimePlayer.exe"
            .Filter = "Exe Files (*.exe)|*.exe"
            If .ShowDialog = DialogResult.OK Then
                _QuickTimePath = .FileName
                _QuickTimePlayerPresent = True
                MenuSelectQuickTimePlayer.Enabled = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same flow as the FLV locator. The result goes to _WindowsMediaPlayerPath and enables the
    ''' Windows Media select item.
    ''' </summary>
    Private Sub MenuSetWindowsMediaPlayerPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSetWindowsMediaPlayerPath.Click
        If Not _Initialized Then Exit Sub
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            If File.Exists(_WindowsMediaPlayerPath) Then
                .InitialDirectory = Path.GetDirectoryName(_WindowsMediaPlayerPath)
            Else
                .InitialDirectory = _
                    Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If
            .FileName = ""
            .Title = "Locate wmplayer.exe"
            .Filter = "Exe Files (*.exe)|*.exe"
            If .ShowDialog = DialogResult.OK Then
                _WindowsMediaPlayerPath = .FileName
                _WindowsMediaPlayerPresent = True
                MenuSelectWindowsMediaPlayer.Enabled = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same flow as the FLV locator. The result goes to _ZunePlayerPath and enables the Zune select
    ''' item.
    ''' </summary>
    Private Sub MenuSetZunePlayerPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSetZunePlayerPath.Click
        If Not _Initialized Then Exit Sub
        With OpenFileDialog1
            .CheckFileExists = True
            .CheckPathExists = True
            If File.Exists(_ZunePlayerPath) Then
                .InitialDirectory = Path.GetDirectoryName(_ZunePlayerPath)
            Else
                .InitialDirectory = _
                    Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If
            .FileName = ""
            .Title = "Locate Zune.exe"
            .Filter = "Exe Files (*.exe)|*.exe"
            If .ShowDialog = DialogResult.OK Then
                _ZunePlayerPath = .FileName
                _ZunePlayerPresent = True
                MenuSelectZunePlayer.Enabled = True
            End If
        End With
    End Sub
#End Region
#Region " Reset All Settings to Default - Events "
    ''' <summary>
    ''' The confirmation uses Button2 as its default, so pressing Enter answers No and nothing is
    ''' reset. Any answer other than Yes leaves every setting as it was.
    ''' </summary>
    Private Sub MenuResetAllSettingsToDefaultValues_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuResetAllSettingsToDefaultValues.Click
        If Not _Initialized Then Exit Sub
        Dim MessageBoxYesNo As DialogResult = _
        MessageBox.Show("This will return all settings to the way they were when this software was first installed. Are you sure this is what you want to do?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If MessageBoxYesNo = System.Windows.Forms.DialogResult.Yes Then
            ' The input and output names, folders and both file fields are blanked first, so the
            ' settings calls below start with no file loaded.
            TextBoxInputFileName.Text = ""
            _InputFile = ""
            TextBoxInputFolder.Text = ""
            TextBoxOutputFileName.Text = ""
            _OutputFile = ""
            TextBoxOutputFolder.Text = ""
            'Hide progress controls
            ToolStripStatusLabelIcon.Visible = False
            ToolStripStatusLabelConversionStatus.Text = ""
            ToolStripStatusLabelCount.Text = ""
            ' Each progress bar is set back to Blocks, zeroed and hidden, so a bar left in marquee
            ' style or part-filled does not reappear at the next conversion.
            ToolStripProgressBarConversion.Style = ProgressBarStyle.Blocks
            ToolStripProgressBarConversion.Value = 0
            ToolStripProgressBarConversion.Visible = False
            ToolStripProgressBarBatch.Style = ProgressBarStyle.Blocks
            ToolStripProgressBarBatch.Value = 0
            ToolStripProgressBarBatch.Visible = False
            ' The three calls run in a fixed order: SetDefaultSettings, then GetSettings, then
            ' ApplySettings.
            SetDefaultSettings()
            GetSettings()
            ApplySettings()
        End If
    End Sub
#End Region
#End Region
#Region " Numeric Updown Events "
    ''' <summary>
    ''' The guard stops the values loaded into the number boxes during start-up from overwriting the
    ''' width and height fields. After that, every change is copied straight into the field.
    ''' </summary>
    Private Sub NumericUpDownOutputWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDownOutputWidth.ValueChanged
        If _Initialized Then
            _OutputWidth = NumericUpDownOutputWidth.Value
        End If
    End Sub
    Private Sub NumericUpDownOutputHeight_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDownOutputHeight.ValueChanged
        If _Initialized Then
            _OutputHeight = NumericUpDownOutputHeight.Value
        End If
    End Sub
#End Region
#Region " Radio Button Events "
    ''' <summary>
    ''' Choosing the input as the playback source locks the browse button and copies the current
    ''' _InputFile. The copy is not refreshed if _InputFile changes later; the option has to be
    ''' chosen again.
    ''' </summary>
    Private Sub RadioButtonInput_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonInput.CheckedChanged
        If _Initialized And RadioButtonInput.Checked Then
            ButtonBrowsePlayback.Enabled = False
            _PlaybackFile = _InputFile
        End If
    End Sub
    Private Sub RadioButtonOutput_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonOutput.CheckedChanged
        If _Initialized And RadioButtonOutput.Checked = True Then
            ButtonBrowsePlayback.Enabled = False
            _PlaybackFile = _OutputFile
        End If
    End Sub
    ''' <summary>
    ''' Choosing Browse only enables the button. _PlaybackFile keeps its previous value until a file
    ''' is browsed for.
    ''' </summary>
    Private Sub RadioButtonBrowse_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonBrowse.CheckedChanged
        If _Initialized And RadioButtonBrowse.Checked Then
            ButtonBrowsePlayback.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when this button is cleared; the Checked test makes only the
    ''' selection do any work. Switching to defined formats turns on the size and volume controls,
    ''' and the custom width and height boxes are enabled only if custom size is already chosen.
    ''' </summary>
    Private Sub RadioButtonEnableDefinedFormat_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonEnableDefinedFormat.CheckedChanged
        If _Initialized And RadioButtonEnableDefinedFormat.Checked Then
            _EnableDefinedFormat = True
            _EnableStandardFormat = False
            ComboBoxDefinedFormat.Enabled = True
            ComboBoxStandardFormat.Enabled = False
            LabelOutputSize.Enabled = True
            RadioButtonUse1Dot5InputSize.Enabled = True
            RadioButtonUse2XInputSize.Enabled = True
            RadioButtonUseCustomSize.Enabled = True
            RadioButtonUse1XInputSize.Enabled = True
            If RadioButtonUseCustomSize.Checked Then
                NumericUpDownOutputHeight.Enabled = True
                NumericUpDownOutputWidth.Enabled = True
            Else
                NumericUpDownOutputHeight.Enabled = False
                NumericUpDownOutputWidth.Enabled = False
            End If
            LabelVolume.Enabled = True
            TrackBarVolume.Enabled = True
            PictureBoxNormalVolume.Enabled = True
            'Set default output file name
            If _BatchConvert Then
                'If batch converting
                _OutputExtension = _
                ReturnConversionExtension(ComboBoxDefinedFormat.Text)
                ' With no input file loaded, the status label and the output name are left as they
                ' were. For example, clip.avi with an extension of ".mp4" shows Loaded to Convert:
                ' clip.avi to ".mp4".
                If Not String.IsNullOrEmpty(_InputFile) Then
                    ToolStripStatusLabelIcon.Visible = True
                    ToolStripStatusLabelConversionStatus.Text _
                    = "Loaded to Convert: " & _
                    Path.GetFileName(_InputFile) & " to " & """" & _
                    _OutputExtension & """"
                    'Change the output file extension
                    TextBoxOutputFileName.Text = _
                    Path.GetFileNameWithoutExtension(_InputFile) & _
                    _OutputExtension
                End If
            Else
                'Not batch converting
                _OutputExtension = _
                    ReturnConversionExtension(ComboBoxDefinedFormat.Text)
                If Not String.IsNullOrEmpty(_InputFile) Then
                    ToolStripStatusLabelIcon.Visible = True
                    ToolStripStatusLabelConversionStatus.Text _
                    = "Loaded to Convert: " & _
                    Path.GetFileName(_InputFile) & " to " & """" & _
                    _OutputExtension & """"
                    'Change the output file extension
                    TextBoxOutputFileName.Text = _
                    Path.GetFileNameWithoutExtension(_InputFile) & _
                    _OutputExtension
                End If
            End If
            ' The output path is rebuilt only when an output name is present. For example,
            ' "C:\Out" and "clip-1.mp4" give "C:\Out\clip-1.mp4". An empty name leaves _OutputFile
            ' unchanged.
            If Not String.IsNullOrEmpty(TextBoxOutputFileName.Text) Then
                ' The name written a few lines above is replaced by one with FileNameAdd placed
                ' between the base name and the extension. With an empty _InputFile the base name
                ' part is empty, because Path.GetFileNameWithoutExtension("") returns "".
                TextBoxOutputFileName.Text = _
                    Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _
                    _OutputExtension
                _OutputFile = _
                    TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' The mirror of the defined-format handler. It disables the size option buttons, the width and
    ''' height boxes and the volume controls, but it leaves the _Use*InputSize flags and
    ''' _AudioVolume unchanged.
    ''' </summary>
    Private Sub RadioButtonEnableStandardFormat_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonEnableStandardFormat.CheckedChanged
        If _Initialized And RadioButtonEnableStandardFormat.Checked Then
            _EnableDefinedFormat = False
            _EnableStandardFormat = True
            ComboBoxDefinedFormat.Enabled = False
            ComboBoxStandardFormat.Enabled = True
            LabelOutputSize.Enabled = False
            RadioButtonUse1Dot5InputSize.Enabled = False
            RadioButtonUse2XInputSize.Enabled = False
            RadioButtonUseCustomSize.Enabled = False
            RadioButtonUse1XInputSize.Enabled = False
            NumericUpDownOutputHeight.Enabled = False
            NumericUpDownOutputWidth.Enabled = False
            LabelVolume.Enabled = False
            TrackBarVolume.Enabled = False
            PictureBoxNormalVolume.Enabled = False
            'Set default output file name
            If _BatchConvert Then
                'If batch converting
                _OutputExtension = _
                    ReturnConversionExtension( _
                        ComboBoxStandardFormat.Text)
                If Not String.IsNullOrEmpty(_InputFile) Then
                    ToolStripStatusLabelIcon.Visible = True
                    ToolStripStatusLabelConversionStatus.Text _
                    = "Loaded to Convert: " & _
                    Path.GetFileName(_InputFile) & " to " & """" & _
                    _OutputExtension & """"
                    'Change the output file extension
                    TextBoxOutputFileName.Text = _
                    Path.GetFileNameWithoutExtension(_InputFile) & _
                    _OutputExtension
                End If
            Else
                'Not batch converting
                _OutputExtension = _
                    ReturnConversionExtension(ComboBoxStandardFormat.Text)
                If Not String.IsNullOrEmpty(_InputFile) Then
                    ToolStripStatusLabelIcon.Visible = True
                    ToolStripStatusLabelConversionStatus.Text _
                    = "Loaded to Convert: " & _
                    Path.GetFileName(_InputFile) & " to " & """" & _
                    _OutputExtension & """"
                    'Change the output file extension
                    TextBoxOutputFileName.Text = _
                    Path.GetFileNameWithoutExtension(_InputFile) & _
                    _OutputExtension
                End If
            End If
            ' As in the defined-format handler, the full output path is rebuilt only when an
            ' output name exists. The folder text and the name are joined with a single backslash.
            If Not String.IsNullOrEmpty(TextBoxOutputFileName.Text) Then
                TextBoxOutputFileName.Text = _
                    Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _
                    _OutputExtension
                _OutputFile = _
                    TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each size option sets its own flag and clears the other three, so exactly one of the four
    ''' flags is True. Only the custom size option enables the width and height boxes. The Checked
    ''' test skips the event raised when an option is cleared.
    ''' </summary>
    Private Sub RadioButtonUse1XInputSize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonUse1XInputSize.CheckedChanged
        If _Initialized And (RadioButtonUse1XInputSize.Checked = True) Then
            _Use1XInputSize = True
            _Use1Dot5XInputSize = False
            _Use2XInputSize = False
            _UseCustomSize = False
            NumericUpDownOutputHeight.Enabled = False
            NumericUpDownOutputWidth.Enabled = False
        End If
    End Sub
    Private Sub RadioButtonUse1Dot5InputSize_CheckedChanged(ByVal sender As _
    Object, ByVal e As EventArgs) Handles RadioButtonUse1Dot5InputSize.CheckedChanged
        If _Initialized And (RadioButtonUse1Dot5InputSize.Checked = True) Then
            _Use1XInputSize = False
            _Use1Dot5XInputSize = True
            _Use2XInputSize = False
            _UseCustomSize = False
            NumericUpDownOutputHeight.Enabled = False
            NumericUpDownOutputWidth.Enabled = False
        End If
    End Sub
    Private Sub RadioButtonUse2XInputSize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonUse2XInputSize.CheckedChanged
        If _Initialized And (RadioButtonUse2XInputSize.Checked = True) Then
            _Use1XInputSize = False
            _Use1Dot5XInputSize = False
            _Use2XInputSize = True
            _UseCustomSize = False
            NumericUpDownOutputHeight.Enabled = False
            NumericUpDownOutputWidth.Enabled = False
        End If
    End Sub
    Private Sub RadioButtonUseCustomSize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonUseCustomSize.CheckedChanged
        If _Initialized And (RadioButtonUseCustomSize.Checked = True) Then
            _Use1XInputSize = False
            _Use1Dot5XInputSize = False
            _Use2XInputSize = False
            _UseCustomSize = True
            NumericUpDownOutputHeight.Enabled = True
            NumericUpDownOutputWidth.Enabled = True
        End If
    End Sub
#End Region
#Region " Timer Events "
    ''' <summary>
    ''' Runs on every tick. Until _Completed is True, all playback controls stay locked. After that,
    ''' each control is enabled only if the file it depends on still exists, so deleting a file on
    ''' disk disables its option at the next tick.
    ''' </summary>
    Private Sub TimerPlayback_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerPlayback.Tick
        If Not _Completed Then
            RadioButtonBrowse.Enabled = False
            RadioButtonInput.Enabled = False
            RadioButtonOutput.Enabled = False
            ButtonPlay.Enabled = False
            ButtonBrowsePlayback.Enabled = False
        Else
            'If files are completed conversion halted
            RadioButtonBrowse.Enabled = True
            ButtonBrowsePlayback.Enabled = True
            ' ButtonPlay follows _PlaybackFile, which is set by the input and output option
            ' handlers.
            If File.Exists(_PlaybackFile) Then
                ButtonPlay.Enabled = True
            Else
                ButtonPlay.Enabled = False
            End If
            If File.Exists(_InputFile) Then
                RadioButtonInput.Enabled = True
            Else
                RadioButtonInput.Enabled = False
            End If
            If File.Exists(_OutputFile) Then
                RadioButtonOutput.Enabled = True
            Else
                RadioButtonOutput.Enabled = False
            End If
            ' When neither the input nor the output file exists, PerformClick selects the Browse
            ' option. That raises its CheckedChanged handler and leaves browsing as the only
            ' source available.
            If Not File.Exists(_InputFile) AndAlso Not File.Exists(_OutputFile) Then
                RadioButtonBrowse.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the time elapsed since _FileStartTime, and in batch mode since _TotalStartTime. For
    ''' example, 1 h 5 m 7 s is shown as "1:5:07" and 4 m 9 s as "4:09". TimeSpan.Hours only runs
    ''' from 0 to 23, so whole days are not shown.
    ''' </summary>
    Private Sub TimerTime_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerTime.Tick
        Dim formattedtime As StringBuilder
        'Elapsed Time Current File
        _FileElapsedTime = DateTime.Now.Subtract(_FileStartTime)
        formattedtime = New StringBuilder
        If _FileElapsedTime.Hours > 0 Then formattedtime.Append _
            (_FileElapsedTime.Hours.ToString("##") & ":")
        formattedtime.Append _
            (_FileElapsedTime.Minutes.ToString("#0") & ":" & _
            _FileElapsedTime.Seconds.ToString("00"))
        _FileFormattedElapsedTime = formattedtime.ToString()
        'Set Time Label
        LabelFileElapsedTime.Text = _FileFormattedElapsedTime
        'Elapsed Time Total Conversion
        If _BatchConvert Then
            _TotalElapsedTime = DateTime.Now.Subtract(_TotalStartTime)
            formattedtime = New StringBuilder
            If _TotalElapsedTime.Hours > 0 _
            Then formattedtime.Append _
                (_TotalElapsedTime.Hours.ToString("##") & ":")
            formattedtime.Append _
                (_TotalElapsedTime.Minutes.ToString("#0") & ":" & _
                _TotalElapsedTime.Seconds.ToString("00"))
            _TotalFormattedElapsedTime = formattedtime.ToString()
            'Set Time Label
            LabelTotalElapsedTime.Text = _TotalFormattedElapsedTime
        End If
        'Estimated Bytes per Second
        Dim estimatedBytesPerSecond As Long = 0
        'Current File Output Size
        If File.Exists(_OutputFile) Then
            Dim finfo As FileInfo = New FileInfo(_OutputFile)
            _OutputFileBytes = finfo.Length
            LabelOutputBytes.Text = FormatBytes(_OutputFileBytes)
        End If
        ' The rate is the output bytes divided by the elapsed seconds, times _EstimateFactor. For
        ' example, 2,000,000 bytes after 4 s with a factor of 1 gives 500,000. The division uses
        ' Double, so zero seconds gives Infinity rather than an error. CLng then raises
        ' OverflowException, which the ArithmeticException catch handles by blanking the rate
        ' label.
        If _OutputFileBytes > 0 Then
            Try
                'Bytes per second shows how fast converter is working
                estimatedBytesPerSecond = _
                    CLng(_OutputFileBytes / _FileElapsedTime.TotalSeconds * _
                    _EstimateFactor)
                'Set the Label
                LabelBytesPerSecond.Text = _
                    FormatBytes(estimatedBytesPerSecond)
            Catch ex As DivideByZeroException
                LabelBytesPerSecond.Text = ""
                Exit Sub
            Catch ex As ArithmeticException
                LabelBytesPerSecond.Text = ""
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Polls the defined-format box on every tick so the custom controls follow it. This is the
    ''' only caller of EnableComboBoxes in this code.
    ''' </summary>
    Private Sub TimerEnableComboBoxes_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerEnableComboBoxes.Tick
        EnableComboBoxes()
    End Sub
    ''' <summary>
    ''' Acts once: it clears the display, re-enables Convert and then stops its own timer, so it
    ''' fires a single time per start.
    ''' </summary>
    Private Sub TimerClear_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerClear.Tick
        ClearDisplay(False)
        ButtonConvert.Enabled = True
        TimerClear.Stop()
    End Sub
#End Region
#Region " TrackBar Events "
    ''' <summary>
    ''' Scroll is raised only when the user moves the slider with the mouse or keyboard. Setting
    ''' Value from code does not update _AudioVolume.
    ''' </summary>
    Private Sub TrackBarVolume_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBarVolume.Scroll
        'Set Audio Volume
        _AudioVolume = TrackBarVolume.Value
    End Sub
#End Region
    ''' <summary>
    ''' Starts converting one file. It resets the total byte count and total elapsed time and hides
    ''' the summary. The total input bytes start equal to this file's size, so the input and total
    ''' labels first show the same value. The start time is recorded before TimerTime starts, so the
    ''' first tick measures from here. Setting _Completed to False makes TimerPlayback lock the
    ''' playback controls until the conversion finishes. Whichever format mode is enabled decides
    ''' which combo box text is passed to ConvertFormat.
    ''' </summary>
    Private Sub ConvertFile(ByVal fileName As String)
        If File.Exists(fileName) Then
            _TotalInputBytes = 0
            _TotalOutputBytes = 0
            _TotalElapsedTime = TimeSpan.Zero
            ShowSummary(False)
            'Get Input Size
            Dim finfo As FileInfo = New FileInfo(fileName)
            _FileBytes = finfo.Length 'Size of Current File
            _TotalInputBytes = _FileBytes ' Total Bytes starts with first file
            LabelInputBytes.Text = FormatBytes(_FileBytes)
            LabelTotalBytes.Text = FormatBytes(_TotalInputBytes)
            'Get File Start Time
            _FileStartTime = DateTime.Now
            LabelFileStartTime.Text = _FileStartTime.ToLongTimeString
            'Set conversion to false
            _Completed = False
            EnableControls(False, False, "")
            TimerTime.Start()
            'Enable Selected Conversion Format
            'Defined Format Has Been Selected
            If _EnableDefinedFormat = True Then
                ConvertFormat(ComboBoxDefinedFormat.Text)
            ElseIf _EnableStandardFormat = True Then
                ConvertFormat(ComboBoxStandardFormat.Text)
            End If
        Else
            ' File.Exists returns False for a null, empty or missing path. In that case only this
            ' message appears, and none of the counters, timers or controls are changed.
            MessageBox.Show( _
                "Please select a file to convert.", My.Application.Info.Title, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub
End Class
