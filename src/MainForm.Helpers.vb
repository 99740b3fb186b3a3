' Helpers for the main form. They match a media file's extension against the media players, both
' to check support and to pick an installed player automatically. They also reset, show or toggle
' the status and summary controls around a conversion, format byte counts, stop running ffmpeg
' processes and compute an output frame size. Most of these read shared form fields: the
' player-present flags, the defined/standard format flags, the size-mode flags and the
' input/output paths. EnableControls switches the whole form between an idle state (True) and a
' busy state (False); CancelConvert only kills ffmpeg processes and touches no controls.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.ComponentModel
Imports System.IO

Partial Friend Class MainForm
    Inherits Form

    ''' <summary>
    ''' Returns a value indicating whether the file's container is supported.
    ''' </summary>
    Private Shared Function IsFileSupported(ByVal fileName As String, ByVal player As MediaPlayer) As Boolean
        Dim extension As String
        ' The result starts False, so an extension that matches no Case below, including the empty
        ' extension of a file named without one, reports unsupported for every player.
        Dim isSupported As Boolean = False

        ' Lower-casing lets names like "Clip.MOV" or "song.Mp3" match the lower-case Case labels.
        extension = Path.GetExtension(fileName).ToLower

        Select Case extension
            Case ".aif", ".aifc"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".aiff"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.QuickTime Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".asf"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            ' Extensions grouped in one Case share exactly the same player rules.
            Case ".au", ".avi"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.QuickTime Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".dvr-ms"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.Zune Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".flv"
                If player = MediaPlayer.FlvPlayer Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".m4a", ".m4b", ".m4v"
                If player = MediaPlayer.Zune Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mlv"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mov"
                If player = MediaPlayer.QuickTime Then
                    isSupported = True
                ElseIf player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.Zune Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mp2"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mp3"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.QuickTime Then
                    isSupported = True
                ElseIf player = MediaPlayer.Zune Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mp4"
                If player = MediaPlayer.QuickTime Then
                    isSupported = True
                ElseIf player = MediaPlayer.Zune Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mpa", ".mpe"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mpeg", ".mpg"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.QuickTime Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".mpv2", ".mqv"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.QuickTime And extension = ".mqv" Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".qt", ".snd"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".wav"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.QuickTime Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".wm"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                Else
                    isSupported = False
                End If
            Case ".wma", ".wmv"
                If player = MediaPlayer.WindowsMedia Then
                    isSupported = True
                ElseIf player = MediaPlayer.Zune Then
                    isSupported = True
                Else
                    isSupported = False
                End If
        End Select

        ' Check to see if this is a zero byte file.
        If IsZeroByteFile(fileName) Then
            ' The zero-byte test runs after the extension table and overrides it, so an empty
            ' ".mp3" is unsupported even for a player the table accepts.
            isSupported = False
        End If

        Return isSupported
    End Function

    ''' <summary>
    ''' For each extension, checks the player-present flags in a fixed preference order and returns
    ''' the first installed player, or MediaPlayer.None if none is installed. For example, ".mov"
    ''' tries QuickTime, then Zune, then Windows Media. An unlisted extension assigns nothing, so
    ''' the result is the enum's zero value. Unlike IsFileSupported, this does not check for
    ''' zero-byte files.
    ''' </summary>
    Private Function AutoSelectPlayer(ByVal fileName As String) As MediaPlayer
        Dim extension As String
        Dim selectedPlayer As MediaPlayer

        ' Same lower-casing as in IsFileSupported, so mixed-case extensions reach the Case labels.
        extension = Path.GetExtension(fileName).ToLower

        Select Case extension
            Case ".aif", ".aifc"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".aiff"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".asf"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".au", ".avi"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".dvr-ms"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _ZunePlayerPresent Then
                    selectedPlayer = MediaPlayer.Zune
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".flv"
                If _FlvPlayerPresent Then
                    selectedPlayer = MediaPlayer.FlvPlayer
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".m4a", ".m4b", ".m4v"
                If _ZunePlayerPresent Then
                    selectedPlayer = MediaPlayer.Zune
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mlv"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            ' ".mov" is the only extension here where QuickTime and Zune are both tried before
            ' Windows Media.
            Case ".mov"
                If _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                ElseIf _ZunePlayerPresent Then
                    selectedPlayer = MediaPlayer.Zune
                ElseIf _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mp2"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mp3"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                ElseIf _ZunePlayerPresent Then
                    selectedPlayer = MediaPlayer.Zune
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mp4"
                If _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                ElseIf _ZunePlayerPresent Then
                    selectedPlayer = MediaPlayer.Zune
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mpa", ".mpe"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mpeg", ".mpg"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".mpv2"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            ' ".mqv" has its own Case here, so its only candidate is QuickTime.
            Case ".mqv"
                If _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".qt", ".snd"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".wav"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _QuickTimePlayerPresent Then
                    selectedPlayer = MediaPlayer.QuickTime
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".wm"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                Else
                    selectedPlayer = MediaPlayer.None
                End If
            Case ".wma", ".wmv"
                If _WindowsMediaPlayerPresent Then
                    selectedPlayer = MediaPlayer.WindowsMedia
                ElseIf _ZunePlayerPresent Then
                    selectedPlayer = MediaPlayer.Zune
                Else
                    selectedPlayer = MediaPlayer.None
                End If
        End Select

        Return selectedPlayer
    End Function

    Private Sub ClearDisplay(ByVal clearFileNames As Boolean)
        ' Each progress bar is reset to Blocks style at 0 and then hidden, so it is empty and
        ' determinate the next time it is shown.
        ToolStripProgressBarConversion.Style = ProgressBarStyle.Blocks
        ToolStripProgressBarConversion.Value = 0
        ToolStripProgressBarConversion.Visible = False

        ToolStripProgressBarBatch.Style = ProgressBarStyle.Blocks
        ToolStripProgressBarBatch.Value = 0
        ToolStripProgressBarBatch.Visible = False

        ToolStripStatusLabelIcon.Visible = False
        ToolStripStatusLabelConversionStatus.Text = ""
        ToolStripStatusLabelCount.Text = ""

        ' Value labels are blanked and their description labels hidden, which leaves the
        ' statistics area empty.
        LabelBytesPerSecond.Text = ""
        LabelBytesPerSecondDescription.Visible = False
        LabelFileElapsedTime.Text = ""
        LabelFileElapsedTimeDescription.Visible = False
        LabelFileEndTime.Text = ""
        LabelFileEndTimeDescription.Visible = False
        LabelFileStartTime.Text = ""
        LabelFileStartTimeDescription.Visible = False
        LabelTotalBytesDescription.Visible = False
        LabelInputBytes.Text = ""
        LabelInputBytesDescription.Visible = False
        LabelOutputBytes.Text = ""
        LabelOutputBytesDescription.Visible = False
        LabelTotalBytes.Text = ""
        LabelTotalBytesDescription.Visible = False
        LabelTotalElapsedTime.Text = ""
        LabelTotalElapsedTimeDescription.Visible = False
        LabelTotalEndTime.Text = ""
        LabelTotalEndTimeDescription.Visible = False
        LabelTotalStartTime.Text = ""
        LabelTotalStartTimeDescription.Visible = False


        ' Only when asked, the input and output paths are cleared from both the text boxes and the
        ' backing fields. With no file to play, the Input and Output playback choices are
        ' disabled.
        If clearFileNames Then
            TextBoxInputFileName.Text = ""
            _InputFile = ""
            TextBoxOutputFileName.Text = ""
            _OutputFile = ""
            RadioButtonOutput.Enabled = False
            RadioButtonInput.Enabled = False
            RadioButtonBrowse.Enabled = True
            ' PerformClick raises the Browse button's click handler, so the playback-source
            ' selection is reset exactly as if the user had clicked it.
            RadioButtonBrowse.PerformClick()
            ButtonPlay.Enabled = True

            ButtonBrowsePlayback.Enabled = True
            ' DoEvents lets the cleared form repaint before control returns to the caller.
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Makes the per-file summary rows visible with empty value labels. The total
    ''' (start/end/elapsed) rows are shown only for a batch; for a single file they keep whatever
    ''' visibility they had.
    ''' </summary>
    Private Sub ShowSummary(ByVal batch As Boolean)
        LabelBytesPerSecond.Text = ""
        LabelBytesPerSecondDescription.Visible = True
        LabelFileElapsedTime.Text = ""
        LabelFileElapsedTimeDescription.Visible = True
        LabelFileEndTime.Text = ""
        LabelFileEndTimeDescription.Visible = True
        LabelFileStartTime.Text = ""
        LabelFileStartTimeDescription.Visible = True
        LabelTotalBytesDescription.Visible = True
        LabelInputBytes.Text = ""
        LabelInputBytesDescription.Visible = True
        LabelOutputBytes.Text = ""
        LabelOutputBytesDescription.Visible = True
        LabelTotalBytes.Text = ""
        LabelTotalBytesDescription.Visible = True

        If batch Then
            LabelTotalElapsedTime.Text = ""
            LabelTotalElapsedTimeDescription.Visible = True
            LabelTotalEndTime.Text = ""
            LabelTotalEndTimeDescription.Visible = True
            LabelTotalStartTime.Text = ""
            LabelTotalStartTimeDescription.Visible = True
        End If

        ' Pumps pending messages so the newly visible labels are painted right away.
        Application.DoEvents()
    End Sub

    Private Shared Sub DisplayOutputFolder(ByVal folder As String)
        ' A folder that does not exist is ignored silently, with no message shown.
        If Not Directory.Exists(folder) Then
            Exit Sub
        End If

        Dim errorMessage As String = ""

        Try
            Dim startInfo As New ProcessStartInfo
            ' Explorer is located through %windir%, so the path follows the running Windows
            ' installation.
            startInfo.FileName = System.Environment.ExpandEnvironmentVariables("%windir%\explorer.exe")
            ' Wrapping the path in double quotes keeps a folder with spaces, such as C:\My Videos,
            ' as a single Explorer argument.
            startInfo.Arguments = Chr(34) + folder + Chr(34)
            startInfo.WindowStyle = ProcessWindowStyle.Normal

            Process.Start(startInfo)
        Catch ex As Win32Exception
            ' The four caught exception types only record their message. Any other exception
            ' propagates; Finally still runs, but with an empty message it shows nothing.
            errorMessage = ex.Message
        Catch ex As ObjectDisposedException
            errorMessage = ex.Message
        Catch ex As InvalidOperationException
            errorMessage = ex.Message
        Catch ex As ArgumentException
            errorMessage = ex.Message
        Finally
            ' The message box is shown only when one of the catches above recorded an error.
            If Not String.IsNullOrEmpty(errorMessage) Then
                MessageBox.Show("Unable to open folder: " + errorMessage, My.Application.Info.Title, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' enabled = True restores the idle state; False puts the form into the busy state. Most inputs
    ''' follow enabled, while Cancel (button and menu) takes the opposite value. Controls that
    ''' depend on an installed player, on the active format mode or on save-to-source stay disabled
    ''' whatever enabled is. statusMessage goes to the status strip.
    ''' </summary>
    Private Sub EnableControls(ByVal enabled As Boolean, ByVal batch As Boolean, ByVal statusMessage As String)
        TimerPlayback.Enabled = enabled
        ' _EnableExit follows the same idle/busy state as the controls.
        _EnableExit = enabled
        ButtonBrowseInput.Enabled = enabled
        ' When saving to the source folder there is no separate output folder to choose, so output
        ' browsing stays off even when idle.
        If _SaveToSourceFolder Then
            ButtonBrowseOutput.Enabled = False
        Else
            ButtonBrowseOutput.Enabled = enabled
        End If
        ' Cancel is the inverse of everything else, so it is usable only while the form is busy.
        ButtonCancel.Enabled = Not enabled
        ButtonConvert.Enabled = enabled
        ButtonPlay.Enabled = enabled
        ButtonBrowsePlayback.Enabled = enabled

        CheckBoxBatchConvert.Enabled = enabled
        CheckBoxRecycleAfterConversion.Enabled = enabled
        CheckBoxOpenOutputFolderAfterConversion.Enabled = enabled
        CheckBoxPlayAfterConversion.Enabled = enabled
        CheckBoxSaveToSourceFolder.Enabled = enabled
        ' Each format combo box follows enabled only while its own format mode is active;
        ' otherwise it stays disabled.
        If _EnableDefinedFormat Then
            ComboBoxDefinedFormat.Enabled = enabled
        Else
            ComboBoxDefinedFormat.Enabled = False
        End If
        If _EnableStandardFormat Then
            ComboBoxStandardFormat.Enabled = enabled
        Else
            ComboBoxStandardFormat.Enabled = False
        End If

        MenuCancel.Enabled = Not enabled
        MenuConvert.Enabled = enabled
        MenuEnableBatchConversion.Enabled = enabled
        MenuExit.Enabled = enabled
        MenuOpenVideo.Enabled = enabled
        MenuSaveToInputFolder.Enabled = enabled
        MenuSetOutputFolder.Enabled = enabled

        MenuAutoSelectPlayer.Enabled = enabled
        ' Each player-selection menu item follows enabled only when that player is present. The
        ' Set…Path items below stay available regardless, so a path can still be entered for a
        ' player that was not found.
        If _FlvPlayerPresent Then
            MenuSelectFLVPlayer.Enabled = enabled
        Else
            MenuSelectFLVPlayer.Enabled = False
        End If
        If _OtherPlayerPresent Then
            MenuSelectOtherPlayer.Enabled = enabled
        Else
            MenuSelectOtherPlayer.Enabled = False
        End If
        If _QuickTimePlayerPresent Then
            MenuSelectQuickTimePlayer.Enabled = enabled
        Else
            MenuSelectQuickTimePlayer.Enabled = False
        End If
        If _WindowsMediaPlayerPresent Then
            MenuSelectWindowsMediaPlayer.Enabled = enabled
        Else
            MenuSelectWindowsMediaPlayer.Enabled = False
        End If
        If _ZunePlayerPresent Then
            MenuSelectZunePlayer.Enabled = enabled
        Else
            MenuSelectZunePlayer.Enabled = False
        End If
        MenuSetFLVPlayerPath.Enabled = enabled
        MenuSetOtherPlayerPath.Enabled = enabled
        MenuSetQuickTimePlayerPath.Enabled = enabled
        MenuSetWindowsMediaPlayerPath.Enabled = enabled
        MenuSetZunePlayerPath.Enabled = enabled
        MenuResetAllSettingsToDefaultValues.Enabled = enabled

        PanelOutput.Enabled = enabled
        RadioButtonInput.Enabled = enabled
        RadioButtonOutput.Enabled = enabled
        RadioButtonBrowse.Enabled = enabled

        RadioButtonEnableDefinedFormat.Enabled = enabled
        RadioButtonEnableStandardFormat.Enabled = enabled

        ' Size and volume controls follow enabled only in defined-format mode and are forced off
        ' in standard-format mode. If neither flag is set, they keep their current state.
        If _EnableDefinedFormat Then
            LabelOutputSize.Enabled = enabled
            RadioButtonUse1Dot5InputSize.Enabled = enabled
            RadioButtonUse2XInputSize.Enabled = enabled
            RadioButtonUseCustomSize.Enabled = enabled
            RadioButtonUse1XInputSize.Enabled = enabled
            ' The width and height boxes apply only to a custom size, so they stay disabled unless
            ' the custom-size radio is checked.
            If RadioButtonUseCustomSize.Checked Then
                NumericUpDownOutputHeight.Enabled = enabled
                NumericUpDownOutputWidth.Enabled = enabled
            Else
                NumericUpDownOutputHeight.Enabled = False
                NumericUpDownOutputWidth.Enabled = False
            End If
            TrackBarVolume.Enabled = enabled
            LabelVolume.Enabled = enabled
            PictureBoxNormalVolume.Enabled = enabled
        ElseIf _EnableStandardFormat Then
            LabelOutputSize.Enabled = False
            RadioButtonUse1Dot5InputSize.Enabled = False
            RadioButtonUse2XInputSize.Enabled = False
            RadioButtonUseCustomSize.Enabled = False
            RadioButtonUse1XInputSize.Enabled = False
            NumericUpDownOutputHeight.Enabled = False
            NumericUpDownOutputWidth.Enabled = False
            TrackBarVolume.Enabled = False
            LabelVolume.Enabled = False
            PictureBoxNormalVolume.Enabled = False
        End If

        If enabled Then
            ' On return to idle, clicking Browse runs its handler, resetting the playback source
            ' the same way ClearDisplay does.
            RadioButtonBrowse.PerformClick()
        End If

        ' These two buttons are set again after PerformClick, so the final value is enabled
        ' whatever the Browse handler did to them.
        ButtonBrowsePlayback.Enabled = enabled
        ButtonPlay.Enabled = enabled

        ' The batch bar is reset to 0 of 100 and shown only while busy. In batch mode,
        ' play-after-conversion and the Input/Output playback choices stay disabled even when
        ' enabled is True, overriding the earlier assignments, and Browse is checked.
        If batch Then
            ToolStripProgressBarBatch.Style = ProgressBarStyle.Blocks
            ToolStripProgressBarBatch.Value = 0
            ToolStripProgressBarBatch.Maximum = 100
            ToolStripProgressBarBatch.Visible = Not enabled

            CheckBoxPlayAfterConversion.Enabled = False
            RadioButtonInput.Enabled = False
            RadioButtonOutput.Enabled = False
            RadioButtonBrowse.Checked = True
        End If

        ' The per-file bar always gets a 0–100 range and is visible only while busy.
        ToolStripProgressBarConversion.Style = ProgressBarStyle.Blocks
        ToolStripProgressBarConversion.Value = 0
        ToolStripProgressBarConversion.Maximum = 100
        ToolStripProgressBarConversion.Visible = Not enabled

        ' The status icon is shown only with a non-empty message; Nothing and "" both hide it. The
        ' count label is always cleared.
        If Not String.IsNullOrEmpty(statusMessage) Then
            ToolStripStatusLabelIcon.Visible = True
        Else
            ToolStripStatusLabelIcon.Visible = False
        End If
        ToolStripStatusLabelConversionStatus.Text = statusMessage
        ToolStripStatusLabelCount.Text = ""
    End Sub

    ''' <summary>
    ''' Counts running processes whose name exactly equals processName (an ordinal, case-sensitive
    ''' comparison). Process names have no ".exe" suffix, so "ffmpeg" matches ffmpeg.exe. Returns 0
    ''' when none is running.
    ''' </summary>
    Private Shared Function InstanceNumber(ByVal processName As String) As Integer
        Dim count As Integer = 0

        For Each ps As Process In Process.GetProcesses
            If ps.ProcessName.Equals(processName) Then
                count = count + 1
            End If
        Next

        Return count
    End Function

    ''' <summary>
    ''' Scans every process without stopping early, so with several matches it returns the Id of the
    ''' last one in enumeration order. Returns 0 when none match.
    ''' </summary>
    Private Shared Function GetProcessId(ByVal processName As String) As Integer
        Dim processId As Integer = 0
        For Each ps As Process In Process.GetProcesses
            If ps.ProcessName.Equals(processName) Then
                processId = ps.Id
            End If
        Next
        Return processId
    End Function

    ''' <summary>
    ''' Uses binary multiples and two decimals, formatted with the current culture. For example,
    ''' 1536 gives 1536/1024 = "1.50 KB", 1048576 gives "1.00 MB", 500 gives "500 bytes", and any
    ''' negative count gives "".
    ''' </summary>
    Private Shared Function FormatBytes(ByVal bytes As Long) As String
        Dim formattedBytes As String
        Dim dividedBytes As Double

        ' Because the checks are ordered from largest to smallest, each ElseIf only sees values
        ' below the previous threshold.
        If bytes >= 1073741824 Then ' 1 GB
            dividedBytes = bytes / 1073741824.0
            formattedBytes = String.Format("{0:N2}", dividedBytes) & " GB"
        ElseIf (bytes >= 1048576) And (bytes <= 1073741823) Then ' 1 MB - 1023
            dividedBytes = bytes / 1048576.0
            formattedBytes = String.Format("{0:N2}", dividedBytes) & " MB"
        ElseIf (bytes >= 1024) And (bytes <= 1048575) Then ' 1 KB - 1023
            dividedBytes = bytes / 1024.0
            formattedBytes = String.Format("{0:N2}", dividedBytes) & " KB"
        ElseIf (bytes >= 0) And (bytes <= 1023) Then ' less that 1 KB
            formattedBytes = String.Format("{0:N0}", bytes) & " bytes"
        Else
            formattedBytes = ""
        End If

        Return formattedBytes
    End Function

    ''' <summary>
    ''' Kills processes named "ffmpeg" one at a time until none are left. This affects every such
    ''' process on the machine, not only ones this form started. Any caught exception ends the loop
    ''' early, and the function returns True in every case, so the result does not show whether all
    ''' processes were stopped.
    ''' </summary>
    Private Shared Function CancelConvert() As Boolean
        Try
            ' Terminates the FFMPEG process.
            ' This is better than aborting, since an Abort exception can be avoided.
            '
            While Not InstanceNumber("ffmpeg") = 0
                ' Between the count and this lookup the process may have exited, leaving 0; the
                ' guard then skips the kill and the loop simply counts again.
                Dim i As Integer = GetProcessId("ffmpeg")
                If i > 0 Then
                    ' Kill does not wait for the process to exit, so the loop keeps polling and
                    ' may look up the same process again until it is gone.
                    Process.GetProcessById(i).Kill()
                End If
            End While
        Catch ex As ArgumentException
            ' This exception occurs when the FFMPEG process ends just as
            ' FFMPEG is called with a request to check its status.
        Catch ex As NotSupportedException
            ' This exception occurs when an attempt is made to request the status
            ' of a remote FFMPEG process.
            Log.AppendLog("Kill Process: " + ex.Message)
        Catch ex As InvalidOperationException
            ' Unlike ArgumentException, which is swallowed silently, these failures are written to
            ' the log.
            Log.AppendLog("Kill Process: " + ex.Message)
        Catch ex As Win32Exception
            Log.AppendLog("Kill Process: " + ex.Message)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Takes a "WIDTHxHEIGHT" size and returns the output size for the first size-mode flag that is
    ''' set, checked in the order 1x, 1.5x, 2x, custom; if none is set it returns "". For example,
    ''' "320x240" gives "320x240", "480x360" or "640x480", and custom mode ignores the input and
    ''' reads the two numeric boxes.
    ''' </summary>
    Private Function SetSize(ByVal size As String) As String
        Dim sizeArray() As String
        Dim width As Integer
        Dim height As Integer
        Dim sizeText As String

        ' The split is on lower-case "x" only. A size such as "320X240", or one with no separator,
        ' leaves a single element, and reading sizeArray(1) then throws; non-numeric parts make
        ' CType throw.
        sizeArray = Split(size, "x")
        width = CType(sizeArray(0), Integer)
        height = CType(sizeArray(1), Integer)

        sizeText = ""
        If _Use1XInputSize Then
            sizeText = size
        ElseIf _Use1Dot5XInputSize Then
            ' Math.Round uses banker's rounding, so 321 × 1.5 = 481.5 rounds to 482 but 323 × 1.5
            ' = 484.5 rounds to 484.
            sizeText = Math.Round(width * 1.5).ToString + "x" + Math.Round(height * 1.5).ToString
        ElseIf _Use2XInputSize Then
            sizeText = (width * 2).ToString + "x" + (height * 2).ToString
        ElseIf _UseCustomSize Then
            ' The numeric box values are converted to whole pixels before being joined as "WxH".
            sizeText = Convert.ToInt32(NumericUpDownOutputWidth.Value).ToString & "x" & Convert.ToInt32(NumericUpDownOutputHeight.Value).ToString
        End If

        Return sizeText
    End Function

#Region "Public Properties"

    'Returns the file's formatted elapsed time
    Public ReadOnly Property FileFormattedElapsedTime() As String
        Get
            ' Returns the stored text unchanged; the formatting happens wherever
            ' _FileFormattedElapsedTime is assigned.
            Return _FileFormattedElapsedTime
        End Get
    End Property

    'Returns the output file's size in bytes
    Public ReadOnly Property OutputFileBytes() As Long
        Get
            ' Returns the stored count as is; it is not recomputed from the file on disk.
            Return _OutputFileBytes
        End Get
    End Property

#End Region
End Class
