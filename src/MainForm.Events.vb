' Handles the main window's life cycle and the user's actions for converting and playing media
' files. GetSettings copies persisted values into private fields. ApplySettings reads only those
' fields, so GetSettings must run first; ApplySettings then pushes the values into controls,
' replaces missing folders and player paths, and disables menus for players that are absent.
' Browse, convert, cancel and play clicks drive the conversion object held in _Avc, whose
' Converting, Complete and ErrorState events update the status strip and restore the controls. The
' handlers share the _Cancelled, _Completed and _BatchConvert flags: the convert click clears the
' first two, while cancel, completion and batch errors set _Completed so the completion work runs
' once.
Imports System.IO
Imports System.Text
Imports System.Threading

Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Form Methods "

    ''' <summary>
    ''' Runs for every close request, including Application.Exit calls, and the prompt is always
    ''' shown first, so a close that the close reason will cancel still asks the question.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' This routine aborts all pending activities and closes the application

        Dim quitAnswer As DialogResult
        ' Yes is the default button, but the answer alone does not decide closing; the close
        ' reason and _EnableExit are weighed below.
        quitAnswer = System.Windows.Forms.MessageBox.Show("Do you want to Quit", "Select an option", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1, _
                    MessageBoxOptions.DefaultDesktopOnly, False)

        'Diaplay Dialog results 
        If quitAnswer = DialogResult.Yes Then
            ' Only when the user confirms and DemoVersion is set, a web page is opened through the
            ' shell before shutdown continues.
            If DemoVersion Then
                System.Diagnostics.Process.Start("http://www.videoconverter.example/best-video-converter.htm")
            End If
        End If
        ' Closing is cancelled when the answer to the Quit prompt is No, for Application.Exit calls,
        ' and for user closes while _EnableExit is False.
        If quitAnswer = DialogResult.No _
            Or e.CloseReason = System.Windows.Forms.CloseReason.ApplicationExitCall _
            Or (e.CloseReason = System.Windows.Forms.CloseReason.UserClosing And _EnableExit = False) Then
            ' Cancelling keeps the form open and skips all cleanup below; for example, a user
            ' click on the close box while _EnableExit is False stays open even after answering
            ' Yes.
            e.Cancel = True
        Else

            'Terminate ffmpeg
            Do Until CancelConvert()
                ' CancelConvert is polled until it returns True, with messages pumped between
                ' calls so the window keeps painting; the form cannot finish closing until it
                ' does.
                Application.DoEvents()
            Loop
            ' The log is closed and settings are saved only on the path that really closes the
            ' form.
            Log.CloseLog()
            SaveSettings()
            ' _Avc, launcher and the form are disposed only when a conversion object exists.
            If _Avc IsNot Nothing Then
                _Avc.Dispose()
                launcher.Dispose()
                Me.Dispose()
            End If
        End If
    End Sub

#End Region

#Region " Subs and Functions "

    ''' <summary>
    ''' Fills the form's fields from My.Settings; nothing here touches controls, so the values reach
    ''' the screen only through ApplySettings.
    ''' </summary>
    Private Sub GetSettings()

        ' Reload rereads the stored values and discards any unsaved in-memory changes to
        ' My.Settings.
        My.Settings.Reload()
        _Aspect = My.Settings.Aspect
        _AudioBitrate = My.Settings.AudioBitrate
        _AudioCodec = My.Settings.AudioCodec
        _AutoSelectPlayer = My.Settings.AutoSelectPlayer
        _BatchConvert = My.Settings.BatchConvert
        _Bitrate = My.Settings.Bitrate
        _Codec = My.Settings.Codec
        _Convert = My.Settings.Convert
        _DefaultPlayer = My.Settings.DefaultPlayer
        _DeInterlace = My.Settings.DeInterlace
        _EnableDefinedFormat = My.Settings.EnableDefinedFormat
        _EnableStandardFormat = My.Settings.EnableStandardFormat
        _EstimateFactor = My.Settings.EstimateFactor
        _Extension = My.Settings.Extension
        ' Unlike the other players, this path is not read from settings; it always points next to
        ' the executable, and CheckIfMediaPlayersExist later tests whether the file is there.
        _FLVPlayer = My.Application.Info.DirectoryPath & "\FLVPlayer.exe"
        _FrameRate = My.Settings.FrameRate
        _LastOpenFolder = My.Settings.LastOpenFolder
        _LastPlaybackFolder = My.Settings.LastPlaybackFolder
        _LastSaveFolder = My.Settings.LastSaveFolder
        _Mono = My.Settings.Mono
        _OpenOutputFolderAfterConversion = My.Settings.OpenOutputFolderAfterConversion
        _OtherPlayerPath = My.Settings.OtherPlayerPath
        _OutputHeight = My.Settings.OutputHeight
        _OutputWidth = My.Settings.OutputWidth
        _PlayFileAfterConversion = My.Settings.PlayFileAfterConversion
        _Priority = My.Settings.Priority
        _Quality = My.Settings.Quality
        ' Stored player paths may hold variables such as %ProgramFiles%; expanding them here lets
        ' the later File.Exists checks work on real paths.
        _QuickTimePath = Environment.ExpandEnvironmentVariables(My.Settings.QuickTimePath)
        _RecycleInputFileAfterConversion = My.Settings.RecycleInputFileAfterConversion
        _Samples = My.Settings.Samples
        ' The field and the setting have different names (SaveToInputFolder); both mean the output
        ' goes to the input file's folder.
        _SaveToSourceFolder = My.Settings.SaveToInputFolder
        _Size = My.Settings.Size
        _Stereo = My.Settings.Stereo
        _Use1XInputSize = My.Settings.Use1XInputSize
        _Use1Dot5XInputSize = My.Settings.Use1Dot5XInputSize
        _Use2XInputSize = My.Settings.Use2XInputSize
        _UseCustomSize = My.Settings.UseCustomSize
        _WindowsMediaPlayerPath = Environment.ExpandEnvironmentVariables(My.Settings.WindowsMediaPlayerPath)
        _ZunePlayerPath = Environment.ExpandEnvironmentVariables(My.Settings.ZunePath)

    End Sub

    ''' <summary>
    ''' Copies the fields into menus and controls in a fixed order: folders are replaced before the
    ''' save-to-source block reads them, and player paths are resolved before their existence is
    ''' checked at the end.
    ''' </summary>
    Private Sub ApplySettings()

        ' This routine applies all saved settings

        ' Select Auto Select Player option is selected

        MenuAutoSelectPlayer.Checked = _AutoSelectPlayer

        'Select Aspect Ratio
        'Select Audio Bitrate

        ComboBoxAspect.Text = _Aspect
        ComboBoxAudioBitrate.Text = CStr(_AudioBitrate)
        ComboBoxAudioCodec.Text = _AudioCodec

        'Select Batch Convert
        CheckBoxBatchConvert.Checked = _BatchConvert
        ' In batch mode there is no single input file, so the file name box is greyed and
        ' play-after-conversion is disabled.
        If _BatchConvert = True Then
            TextBoxInputFileName.BackColor = System.Drawing.Color.WhiteSmoke
            CheckBoxPlayAfterConversion.Enabled = False
        Else
            TextBoxInputFileName.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
        End If

        ' Select Bitrate and Codec
        ComboBoxBitrate.Text = CStr(_Bitrate)
        ComboBoxCodec.Text = _Codec

        'Select Defined Format
        ComboBoxDefinedFormat.Text = _Convert

        'Select Default Player
        'Only Apply if Select Player is not Auto
        If _AutoSelectPlayer = False Then
            ' Runs only when the player is not auto-selected; MediaPlayer.None and any unknown
            ' value both fall back to checking the Windows Media Player menu item.
            Select Case _DefaultPlayer
                Case MediaPlayer.FlvPlayer
                    MenuSelectFLVPlayer.Checked = True
                Case MediaPlayer.None
                    MenuSelectWindowsMediaPlayer.Checked = True
                Case MediaPlayer.Other
                    MenuSelectOtherPlayer.Checked = True
                Case MediaPlayer.QuickTime
                    MenuSelectQuickTimePlayer.Checked = True
                Case MediaPlayer.WindowsMedia
                    MenuSelectWindowsMediaPlayer.Checked = True
                Case MediaPlayer.Zune
                    MenuSelectZunePlayer.Checked = True
                Case Else
                    MenuSelectWindowsMediaPlayer.Checked = True
            End Select

        End If


        'Apply DeInterlace option
        CheckBoxDeInterlace.Checked = _DeInterlace

        'Apply Enable Defined Format option
        RadioButtonEnableDefinedFormat.Checked = _EnableDefinedFormat
        ' PanelOutputSize is assigned twice and the later assignment from _EnableStandardFormat
        ' decides; for example, with both flags False the panel ends up enabled.
        ComboBoxDefinedFormat.Enabled = _EnableDefinedFormat
        PanelOutputSize.Enabled = _EnableDefinedFormat

        'Apply Enable Standard Format Option
        RadioButtonEnableStandardFormat.Checked = _EnableStandardFormat
        ComboBoxStandardFormat.Enabled = _EnableStandardFormat
        PanelOutputSize.Enabled = Not _EnableStandardFormat

        'Select Extension and Frame Rate
        ComboBoxExtension.Text = _Extension
        ComboBoxFrameRate.Text = CStr(_FrameRate)

        'Apply last open folder
        If String.IsNullOrEmpty(_LastOpenFolder) _
            Or IO.Directory.Exists(_LastOpenFolder) = False Then
            ' A missing or deleted folder is replaced with the profile's video folder; _IsVista
            ' picks the "Videos" name, otherwise "My Videos". The save and playback folders below
            ' follow the same rule.
            If _IsVista Then
                _LastOpenFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\Videos")
            Else
                _LastOpenFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\My Videos")
            End If
        End If
        TextBoxInputFolder.Text = _LastOpenFolder

        'Apply last save folder
        If String.IsNullOrEmpty(_LastSaveFolder) _
            Or IO.Directory.Exists(_LastSaveFolder) = False Then
            If _IsVista Then
                _LastSaveFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\Videos")
            Else
                _LastSaveFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\My Videos")
            End If
        End If
        ' This text may be replaced again in the save-to-source block further down.
        TextBoxOutputFolder.Text = _LastSaveFolder

        'Apply last playback folder
        If String.IsNullOrEmpty(_LastPlaybackFolder) _
            Or IO.Directory.Exists(_LastPlaybackFolder) = False Then
            ' The playback folder is only corrected in the field; no control shows it here, and
            ' ButtonPlayBrowse_Click repeats the check.
            If _IsVista Then
                _LastPlaybackFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\Videos")
            Else
                _LastPlaybackFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\My Videos")
            End If
        End If

        ' Apply Audio Mono option
        RadioButtonMono.Checked = _Mono

        ' Apply Open Output Folder After Conversion
        CheckBoxOpenOutputFolderAfterConversion.Checked = _OpenOutputFolderAfterConversion

        'Apply output height and width
        NumericUpDownOutputHeight.Value = _OutputHeight
        NumericUpDownOutputWidth.Value = _OutputWidth


        'Apply Play after conversion
        CheckBoxPlayAfterConversion.Checked = _PlayFileAfterConversion

        ' Select Priority
        Select Case _Priority
            Case "High"
                MenuHigh.Checked = True
            Case "AboveNormal"
                MenuAboveNormal.Checked = True
            Case "Normal"
                MenuNormal.Checked = True
            Case "BelowNormal"
                MenuBelowNormal.Checked = True
            ' An unknown priority string checks the BelowNormal menu item.
            Case Else
                MenuBelowNormal.Checked = True
        End Select
        ' SetPriority receives the stored string unchanged, even when it matched no case above and
        ' the menu fell back to BelowNormal.
        SetPriority(_Priority)

        'Apply Same Quality
        CheckBoxSameQuality.Checked = _Quality

        'Apply Recycle Input File After Conversion
        CheckBoxRecycleAfterConversion.Checked = _RecycleInputFileAfterConversion

        'Select Samples
        ComboBoxSamples.Text = CStr(_Samples)

        'Apply Save To Source File Folder
        CheckBoxSaveToSourceFolder.Checked = _SaveToSourceFolder
        ' When saving to the source folder, the output folder mirrors the input folder text
        ' already resolved above, and browsing for an output folder is locked.
        If _SaveToSourceFolder = True Then
            TextBoxOutputFolder.Text = TextBoxInputFolder.Text
            TextBoxOutputFolder.BackColor = System.Drawing.Color.WhiteSmoke
            ButtonBrowseOutput.Enabled = False
        Else
            TextBoxOutputFolder.Text = _LastSaveFolder
            TextBoxOutputFolder.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
            ButtonBrowseOutput.Enabled = True
        End If
        ' For example, a Size of 640 by 480 is shown as "640X480".
        ComboBoxSize.Text = _Size.Width.ToString & "X" & _Size.Height.ToString
        ' Replaces missing player paths before CheckIfMediaPlayersExist, which depends on them,
        ' runs below.
        SetMediaPlayerPaths()

        'Select Audio Stereo
        RadioButtonStereo.Checked = _Stereo

        'Select XInputSize Option
        RadioButtonUse1XInputSize.Checked = _Use1XInputSize
        RadioButtonUse1Dot5InputSize.Checked = _Use1Dot5XInputSize
        RadioButtonUse2XInputSize.Checked = _Use2XInputSize
        RadioButtonUseCustomSize.Checked = _UseCustomSize

        'Check if custom size is selected
        ' if it is selected then the size controls are enabled
        'else they are disabled
        If _UseCustomSize = True Then
            NumericUpDownOutputHeight.Enabled = True
            NumericUpDownOutputWidth.Enabled = True
        Else
            NumericUpDownOutputHeight.Enabled = False
            NumericUpDownOutputWidth.Enabled = False
        End If

        ' Must follow SetMediaPlayerPaths so that the existence checks see the fallback paths.
        CheckIfMediaPlayersExist()

        ' PerformClick raises the Click handlers of RadioButtonBrowse as if the user had clicked
        ' it.
        RadioButtonBrowse.PerformClick()
    End Sub

    ''' <summary>
    ''' Each of the three paths is kept only if it names an existing file; otherwise a default
    ''' install location is chosen. On 64-bit, _QuickTimePath tries ProgramFiles(x86) before
    ''' ProgramFiles, _ZunePlayerPath tries them in the reverse order, and _WindowsMediaPlayerPath
    ''' takes the x86 location without testing it.
    ''' </summary>
    Private Sub SetMediaPlayerPaths()

        If String.IsNullOrEmpty(_QuickTimePath) Or IO.File.Exists(_QuickTimePath) = False Then
            If _Is64Bit Then
                _QuickTimePath = Environment.ExpandEnvironmentVariables("%ProgramFiles(x86)%\QuickTime\QuickTimePlayer.exe")
                If IO.File.Exists(_QuickTimePath) = False Then
                    _QuickTimePath = Environment.ExpandEnvironmentVariables("%ProgramFiles%\QuickTime\QuickTimePlayer.exe")
                End If
            Else
                _QuickTimePath = Environment.ExpandEnvironmentVariables("%ProgramFiles%\QuickTime\QuickTimePlayer.exe")
            End If
        End If
        If String.IsNullOrEmpty(_WindowsMediaPlayerPath) Or IO.File.Exists(_WindowsMediaPlayerPath) = False Then
            If _Is64Bit Then
                _WindowsMediaPlayerPath = Environment.ExpandEnvironmentVariables("%ProgramFiles(x86)%\Windows Media Player\wmplayer.exe")
            Else
                _WindowsMediaPlayerPath = Environment.ExpandEnvironmentVariables("%ProgramFiles%\Windows Media Player\wmplayer.exe")
            End If
        End If
        If String.IsNullOrEmpty(_ZunePlayerPath) Or IO.File.Exists(_ZunePlayerPath) = False Then
            If _Is64Bit Then
                _ZunePlayerPath = Environment.ExpandEnvironmentVariables("%ProgramFiles%\Zune\Zune.exe")
                If IO.File.Exists(_ZunePlayerPath) = False Then
                    _ZunePlayerPath = Environment.ExpandEnvironmentVariables("%ProgramFiles(x86)%\Zune\Zune.exe")
                End If
            Else
                _ZunePlayerPath = Environment.ExpandEnvironmentVariables("%ProgramFiles%\Zune\Zune.exe")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets each presence flag and menu Enabled state from File.Exists, which returns False for a
    ''' null or empty path, so an unset _OtherPlayerPath disables that menu.
    ''' </summary>
    Private Sub CheckIfMediaPlayersExist()

        'Test if FLVPlayer Exists
        If File.Exists(_FLVPlayer) = True Then
            _FlvPlayerPresent = True
            MenuSelectFLVPlayer.Enabled = True
        Else
            _FlvPlayerPresent = False
            MenuSelectFLVPlayer.Enabled = False
        End If

        'Test if Other Player Exists
        If File.Exists(_OtherPlayerPath) = True Then
            _OtherPlayerPresent = True
            MenuSelectOtherPlayer.Enabled = True
        Else
            _OtherPlayerPresent = False
            MenuSelectOtherPlayer.Enabled = False
        End If

        'Test if QuickTime Player Exists
        If File.Exists(_QuickTimePath) = True Then
            _QuickTimePlayerPresent = True
            MenuSelectQuickTimePlayer.Enabled = True
        Else
            _QuickTimePlayerPresent = False
            MenuSelectQuickTimePlayer.Enabled = False
        End If

        'Test if Windows Media Player Exists
        If File.Exists(_WindowsMediaPlayerPath) = True Then
            _WindowsMediaPlayerPresent = True
            MenuSelectWindowsMediaPlayer.Enabled = True
        Else
            _WindowsMediaPlayerPresent = False
            MenuSelectWindowsMediaPlayer.Enabled = False
        End If

        'Test if Zune Player Exists
        If File.Exists(_ZunePlayerPath) = True Then
            _ZunePlayerPresent = True
            MenuSelectZunePlayer.Enabled = True
        Else
            _ZunePlayerPresent = False
            MenuSelectZunePlayer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Updates the progress bar and status text to the screen
    ''' </summary>
    Private Sub _Avc_Converting(sender As Object, e As ConvertingEventArgs) Handles _Avc.Converting

        ' The status text is written only for single-file conversions that are neither cancelled
        ' nor finished; in batch mode this handler only moves the progress bar.
        If Not _BatchConvert Then
            If Not _Cancelled Then
                If Not _Completed Then
                    ToolStripStatusLabelCount.Text = String.Empty
                    ToolStripStatusLabelIcon.Visible = True
                    ToolStripStatusLabelConversionStatus.Text = "Converting: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                End If
            End If
        End If
        If Not _Cancelled Then
            ' Progress stops updating once _Cancelled is set; e.Progress must lie within the bar's
            ' Minimum..Maximum or setting Value throws.
            ToolStripProgressBarConversion.Value = e.Progress
            Application.DoEvents()
        End If
    End Sub

    '''<summary>
    ''' Handles the conversion complete event 
    ''' <para>
    ''' This handles when the conversion process is completed; plays the file; etc.
    ''' </para>
    ''' </summary>
    Private Sub _Avc_Complete(sender As Object, e As CompleteEventArgs) Handles _Avc.Complete
        ' _Completed makes the body run at most once per conversion; because ButtonCancel_Click
        ' sets _Completed first, a Complete event that arrives after a cancel does nothing.
        If e.Complete And Not _Completed Then
            _Completed = True

            ' This loops until the encoder the converter started has exited, checking every 50 ms
            ' while still pumping messages, so nothing below runs while it is still writing.
            Do While (_Avc.EncoderRunning)
                Thread.Sleep(50)
                Application.DoEvents()
            Loop

            ' Everything up to the timer block applies only to single-file conversion; in batch
            ' mode this handler only sets _Completed.
            If Not _BatchConvert Then
                Dim OutputFile As String
                ' The output path is built from the two text boxes, not from _OutputFile.
                OutputFile = TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text

                ' The bar is hidden and reset to an empty block style, ready for the next run.
                ToolStripProgressBarConversion.Visible = False
                ToolStripProgressBarConversion.Style = ProgressBarStyle.Blocks
                ToolStripProgressBarConversion.Value = 0
                Application.DoEvents()

                If Not _Cancelled Then
                    _FileEndTime = Date.Now
                    ' The time from _FileStartTime to now is shown only for runs that were not
                    ' cancelled.
                    _FileElapsedTime = _FileEndTime.Subtract(_FileStartTime)

                    Dim Msg As New StringBuilder

                    ' Hours appear only when nonzero, seconds are padded to two digits and minutes
                    ' are not; for example, 4 minutes 7 seconds becomes "4:07".
                    If _FileElapsedTime.Hours > 0 Then
                        Msg.Append(_FileElapsedTime.Hours.ToString("##") & ":")
                    End If
                    Msg.Append(_FileElapsedTime.Minutes.ToString("#0") & ":" & _FileElapsedTime.Seconds.ToString("00"))
                    _FileFormattedElapsedTime = Msg.ToString

                    LabelFileElapsedTime.Text = _FileFormattedElapsedTime
                    LabelFileEndTime.Text = _FileEndTime.ToLongTimeString
                End If

                Dim PlayerToUse As MediaPlayer
                ' Setting _EnableExit lets user closes pass FormClosing once a conversion has
                ' ended.
                _EnableExit = True

                ' A zero-byte output counts as a failure: the status says so and the failure is
                ' logged; any other size reports success.
                If IsZeroByteFile(OutputFile) Then
                    EnableControls(True, False, "Conversion Failed: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """")
                    Log.AppendLog("Conversion Failed: " & Path.GetFileName(_InputFile))
                Else
                    EnableControls(True, False, "Converted: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """")
                End If

                ' The folder opened is _LastSaveFolder, not the text in TextBoxOutputFolder.
                If _OpenOutputFolderAfterConversion Then
                    DisplayOutputFolder(_LastSaveFolder)
                End If

                ' With auto-selection, a None result shows a message instead of playing; without
                ' it, _DefaultPlayer is used without checking whether it supports the file, unlike
                ' ButtonPlay_Click.
                If _PlayFileAfterConversion Then
                    If _AutoSelectPlayer Then
                        PlayerToUse = AutoSelectPlayer(_LastSaveFolder & "\" & OutputFile)
                        If PlayerToUse = MediaPlayer.None Then
                            MessageBox.Show("Unablde to play file. No suitable player is installed.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            PlayFile(OutputFile, AutoSelectPlayer(_LastSaveFolder & "\" & OutputFile))
                        End If
                    Else
                        PlayFile(OutputFile, _DefaultPlayer)
                    End If

                End If

                ' Wait two seconds while keeping the screen responsive
                Dim RollOverTime As Date
                RollOverTime = Date.Now

                Do Until Date.Now.Subtract(RollOverTime).TotalSeconds >= 2
                    Application.DoEvents()
                Loop

                ' After the pause, the display switches to the output view and the conversion
                ' object is disposed.
                RadioButtonOutput.PerformClick()
                If _Avc IsNot Nothing Then _Avc.Dispose()
            End If

            'start the clear display timer
            If Not _BatchConvert Then
                ' Convert stays disabled until a browse click enables it again; TimerClear is
                ' started and TimerTime stopped only for single-file runs.
                ButtonConvert.Enabled = False
                TimerClear.Start()
                TimerTime.Stop()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Boolean conversion messages are replaced with a friendly status and are not logged; every
    ''' other message is shown as it is and logged. EnableControls gets True as its second argument
    ''' in batch mode and False otherwise.
    ''' </summary>
    Private Sub _Avc_ErrorState(sender As Object, e As ErrorStateEventArgs) Handles _Avc.ErrorState
        If e.ErrorState Then

            If e.ErrorMessage.Contains("to type 'Boolean' is not valid") Then
                If _BatchConvert Then
                    EnableControls(True, True, "Conversion type is not valid.")
                Else
                    EnableControls(True, False, "Conversion type is not valid.")
                End If
            Else
                If _BatchConvert Then
                    EnableControls(True, True, e.ErrorMessage)
                Else
                    EnableControls(True, False, e.ErrorMessage)
                End If

                Log.AppendLog("AudioVideoConverter Error: " & e.ErrorMessage)
            End If
            ' Batch mode marks the item completed and keeps _Avc; single-file mode disposes it.
            If _BatchConvert Then
                _Completed = True
            Else
                If _Avc IsNot Nothing Then _Avc.Dispose()
            End If

            ' Ends the same way as a completed single-file conversion: the clock stops, Convert is
            ' disabled and the clear timer starts.
            TimerTime.Stop()
            ButtonConvert.Enabled = False
            TimerClear.Start()
        End If

    End Sub
#End Region

#Region " Control Events "

    ''' <summary>
    ''' This routine occurs when a user clicks the Cancel Button,
    ''' Stops the conversion process and clears the screen
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click

        ' Both flags are set before _Avc is told to cancel, so Converting events that arrive
        ' during cancellation stop moving the bar and the Complete handler skips its work.
        _Cancelled = True
        _Completed = True
        _Avc.CancelConvert()
        Application.DoEvents()
        TimerTime.Stop()
        ' Only single-file cancellations are written to the log.
        If _BatchConvert Then
            EnableControls(True, True, "Cancelled")
        Else
            EnableControls(True, False, "Cancelled")
            Log.AppendLog("Conversion Cancelled for " & Path.GetFileName(_InputFile))
        End If
        Application.DoEvents()
        ' The form's own CancelConvert is called once here, while FormClosing repeats it until it
        ' returns True.
        CancelConvert()
        ClearDisplay(True)
        ' Clearing both names means a new file must be browsed; otherwise ButtonConvert_Click
        ' would pass an empty _InputFile to ConvertFile.
        _InputFile = String.Empty
        _OutputFile = String.Empty
        If _Avc IsNot Nothing Then _Avc.Dispose()

    End Sub

    ''' <summary>
    ''' The demo message only informs the user; conversion goes ahead either way.
    ''' </summary>
    Private Sub ButtonConvert_Click(sender As System.Object, e As System.EventArgs) Handles ButtonConvert.Click

        If DemoVersion Then
            MessageBox.Show("The Demo Version only converts videos for the first two minutes")
        End If

        ' Both flags are reset so that the progress and completion handlers act on this run.
        _Cancelled = False
        _Completed = False

        If _BatchConvert Then
            ' Batch mode converts the folder in _LastOpenFolder, and single mode converts the file
            ' chosen by the browse button.
            BatchConvert(_LastOpenFolder)
        Else
            ConvertFile(_InputFile)
        End If

    End Sub

    Private Sub ButtonBrowseInput_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowseInput.Click

        ' The suffix always starts as "-1", so the proposed name carries it even without a clash;
        ' each clash adds another "-1". For example, input clip.avi with clip-1.mp4 already
        ' present gives clip-1-1.mp4.
        FileNameAdd = "-1"

        ClearDisplay(False)

        ButtonConvert.Enabled = True
        ' Stopping TimerClear keeps a pending clear from wiping the new selection.
        TimerClear.Stop()

        If _BatchConvert Then
            With FolderBrowserDialog1
                .Description = "Browse for Folder for Batch Video Conversions"
                .SelectedPath = _LastOpenFolder
                .ShowNewFolderButton = True
                If .ShowDialog = DialogResult.OK Then
                    _LastOpenFolder = .SelectedPath
                    TextBoxInputFolder.Text = .SelectedPath
                    ' The output folder follows the input folder only when saving to the source
                    ' folder.
                    If _SaveToSourceFolder Then
                        _LastSaveFolder = .SelectedPath
                        TextBoxOutputFolder.Text = .SelectedPath
                    End If

                End If
            End With
        Else

            With OpenFileDialog1
                .AutoUpgradeEnabled = True
                .CheckFileExists = True
                .CheckPathExists = True
                .InitialDirectory = _LastOpenFolder
                .FileName = ""
                .Title = "Select File To Convert"
                .Filter = _
                    "All Files (*.*)|*.*|" & _
                    "AVI (*.avi)|*.avi|" & _
                    "FLV (*.flv)|*.flv|" & _
                    "MP3 (*.mp3)|*.mp3|" & _
                    "MOV (*.mov)|*.mov|" & _
                    "MPEG (*.mpeg, mpg)|*.mpeg; *.mpg|" & _
                    "MPEG4 (*.m4v, *.mp4)|*.m4v; *.mp4|" & _
                    "WAVE (*.wav)|*.wav"

                If .ShowDialog = DialogResult.OK Then
                    _InputFile = .FileName
                    _OutputFile = String.Empty
                    _LastOpenFolder = Path.GetDirectoryName(.FileName)

                    TextBoxInputFolder.Text = _LastOpenFolder
                    TextBoxInputFileName.Text = Path.GetFileName(_InputFile)

                    ' Probes the output folder shown at this moment and lengthens the suffix until
                    ' no file of that name exists.
                    While File.Exists(TextBoxOutputFolder.Text & "\" & Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension) = True
                        FileNameAdd = FileNameAdd & "-1"
                    End While

                    TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension

                    ToolStripStatusLabelIcon.Visible = True

                    ToolStripStatusLabelConversionStatus.Text = "Loaded: " & Path.GetFileName(.FileName)
                    ToolStripStatusLabelCount.Text = String.Empty
                    If _SaveToSourceFolder Then
                        _LastSaveFolder = Path.GetDirectoryName(.FileName)
                        TextBoxOutputFolder.Text = Path.GetDirectoryName(.FileName)
                    End If
                    ' Waits two seconds while pumping messages so the "Loaded" status stays
                    ' visible, then switches to the input view.
                    Dim RollOverTime As Date
                    RollOverTime = Date.Now

                    Do Until Date.Now.Subtract(RollOverTime).TotalSeconds >= 2
                        Application.DoEvents()
                    Loop

                    RadioButtonInput.PerformClick()
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' Uses the same suffix rule as the input browse; with no input file loaded, the base name is
    ''' empty, so the proposed name is only "-1" followed by _OutputExtension.
    ''' </summary>
    Private Sub ButtonBrowseOutput_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowseOutput.Click

        FileNameAdd = "-1"

        ClearDisplay(False)

        ButtonConvert.Enabled = True
        TimerClear.Stop()

        With FolderBrowserDialog1
            .Description = "Browse for Folder to Save Video Conversions"
            .SelectedPath = _LastSaveFolder
            .ShowNewFolderButton = True
            If .ShowDialog = DialogResult.OK Then
                _LastSaveFolder = .SelectedPath
                TextBoxOutputFolder.Text = .SelectedPath
                While File.Exists(TextBoxOutputFolder.Text & "\" & Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension) = True
                    FileNameAdd = FileNameAdd & "-1"
                End While
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension
            End If
        End With

    End Sub


    ''' <summary>
    ''' Nothing happens unless _PlaybackFile exists; the player comes from AutoSelectPlayer in auto
    ''' mode and from _DefaultPlayer otherwise, and it is then checked with IsFileSupported.
    ''' </summary>
    Private Sub ButtonPlay_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlay.Click

        If File.Exists(_PlaybackFile) Then
            Dim PlayerToUse As MediaPlayer
            PlayerToUse = AutoSelectPlayer(_PlaybackFile)

            'Check if required player exists. If it does, is it selected
            If _AutoSelectPlayer = True Then
                If PlayerToUse = MediaPlayer.None Then
                    MessageBox.Show("Unable to play file. No suitable player is installed.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                PlayerToUse = _DefaultPlayer
            End If

            ' Play the file if it is playable
            If IsFileSupported(_PlaybackFile, PlayerToUse) Then
                PlayFile(_PlaybackFile, PlayerToUse)
            Else
                MessageBox.Show("This file cannot be played by the currently selected player.", _
                        My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' OpenFileDialog1 is shared with the input browse, so the folder, title, filter and file name
    ''' are set again on every use.
    ''' </summary>
    Private Sub ButtonPlayBrowse_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowsePlayback.Click

        With OpenFileDialog1

            .CheckFileExists = True
            .CheckPathExists = True
            If Directory.Exists(_LastPlaybackFolder) Then
                .InitialDirectory = _LastPlaybackFolder
            Else
                ' OS major version 6 or above is used as the test here instead of _IsVista, with
                ' the same choice of folder name.
                If Environment.OSVersion.Version.Major >= 6 Then
                    _LastPlaybackFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\Videos")
                    .InitialDirectory = _LastPlaybackFolder
                Else
                    _LastPlaybackFolder = Environment.ExpandEnvironmentVariables("%UserProfile%\My Videos")
                    .InitialDirectory = _LastPlaybackFolder
                End If

            End If
            .FileName = ""
            .Title = "Select File To Playback"
            .Filter = _
                "All Files (*.*)|*.*|" & _
                "AVI (*.avi)|*.avi|" & _
                "FLV (*.flv)|*.flv|" & _
                "MP3 (*.mp3)|*.mp3|" & _
                "MOV (*.mov)|*.mov|" & _
                "MPEG (*.mpeg, mpg)|*.mpeg; *.mpg|" & _
                "MPEG4 (*.m4v, *.mp4)|*.m4v; *.mp4|" & _
                "WAVE (*.wav)|*.wav"

            If .ShowDialog = DialogResult.OK Then
                _LastPlaybackFolder = Path.GetDirectoryName(.FileName)
                ' Choosing a file only records it and shows its path; ButtonPlay_Click does the
                ' playing.
                _PlaybackFile = .FileName
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = .FileName
            End If
        End With

    End Sub


    Private Sub CheckBoxBatchConvert_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxBatchConvert.CheckedChanged
        ' Changes raised while _Initialized is False are ignored, so setting the box from code
        ' before then does not change the batch state.
        If _Initialized Then

            If CheckBoxBatchConvert.Checked Then
                MenuEnableBatchConversion.Checked = True
                TextBoxInputFileName.Text = String.Empty
                TextBoxInputFileName.BackColor = System.Drawing.Color.WhiteSmoke
                CheckBoxPlayAfterConversion.Enabled = False
                _InputFile = String.Empty
                _BatchConvert = True

                ' An empty or missing input folder falls back to %UserProfile%\Videos whatever the
                ' OS version.
                If String.IsNullOrEmpty(TextBoxInputFolder.Text) Or Directory.Exists(TextBoxInputFolder.Text) = False Then
                    TextBoxInputFolder.Text = Environment.ExpandEnvironmentVariables("%UserProfile%\Videos")
                End If
                _LastOpenFolder = TextBoxInputFolder.Text
                MenuOpenVideo.Text = "&Set Input Folder"
                MenuOpenVideo.Image = My.Resources.Folder
            Else
                MenuEnableBatchConversion.Checked = False
                ' _InputFile is cleared when batch mode is turned on, so after switching on and
                ' then off the file name box is empty.
                TextBoxInputFileName.Text = Path.GetFileName(_InputFile)
                TextBoxInputFileName.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
                CheckBoxPlayAfterConversion.Enabled = True
                _BatchConvert = False
                MenuOpenVideo.Text = "&Open Video"
                MenuOpenVideo.Image = My.Resources.AVFile

            End If
        End If
    End Sub

#End Region

End Class
