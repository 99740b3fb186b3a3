' Converts every media file in one folder, one after another, and maps format names to output file
' extensions. BatchConvert gathers matching files from the top level of the folder. For each file
' it either skips it or picks a free output name and starts ConvertFormat. It then polls with
' DoEvents until the shared flag _Completed or _Cancelled is set, updating progress, timing and
' byte labels along the way. It reads _OutputExtension, _SaveToSourceFolder and the format flags
' without setting them, so they must hold the current choices before it is called.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text
Imports System.Threading

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timing and byte counters are reset here, but _TotalOutputBytes is only added to, so its
    ''' total carries whatever value it held when the method started.
    ''' </summary>
    Private Sub BatchConvert(ByVal folder As String)
        ' This method batch converts audio/video files in a specific folder.
        _Completed = False

        If Directory.Exists(folder) Then
            Log.AppendLog("Batch Conversion Began.")

            EnableControls(False, True, "")
            ShowSummary(True)
            _TotalStartTime = Date.Now
            LabelTotalStartTime.Text = _TotalStartTime.ToLongTimeString
            _FileBytes = 0
            _TotalInputBytes = 0
            _TotalElapsedTime = TimeSpan.Zero
            Dim folderInfo As New DirectoryInfo(folder)
            Dim files As New Collection(Of String)

            ' GetFiles with "*.*" lists only the folder's top level, and lower-casing each
            ' extension lets ".MP4" and ".mp4" both match.
            For Each fi In folderInfo.GetFiles("*.*")
                If _
                fi.Extension.ToLower = ".mov" Or
                fi.Extension.ToLower = ".flv" Or
                fi.Extension.ToLower = ".mpg" Or
                fi.Extension.ToLower = ".avi" Or
                fi.Extension.ToLower = ".mpeg" Or
                fi.Extension.ToLower = ".m4v" Or
                fi.Extension.ToLower = ".mp4" Or
                fi.Extension.ToLower = ".wav" Or
                fi.Extension.ToLower = ".mp3" Or
                fi.Extension.ToLower = ".wmv" Then
                    files.Add(fi.FullName)
                End If
            Next

            ' An empty list ends the batch here, after the summary and start time have already
            ' been shown, so the controls are re-enabled before leaving.
            If files.Count = 0 Then
                MessageBox.Show("There are no files to convert in the current folder.",
                                My.Application.Info.Title,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                EnableControls(True, True, "")
                Exit Sub
            End If

            ' Value is raised before each file is handled, so the count label shows a 1-based
            ' position: the third of ten files reads "3/10".
            ToolStripProgressBarBatch.Maximum = files.Count

            For Each currentFile In files
                _FileElapsedTime = TimeSpan.Zero
                _FileEndTime = Date.Now
                _FileStartTime = Date.Now
                LabelFileElapsedTime.Text = ""
                LabelFileEndTime.Text = ""
                LabelFileStartTime.Text = _FileStartTime.ToLongTimeString

                ToolStripProgressBarBatch.Value += 1
                _InputFile = currentFile

                ' A file is skipped only when saving to the source folder and either its extension
                ' already matches the output extension or a same-named output file exists there.
                If _
                (Path.GetExtension(_InputFile).ToLower = _OutputExtension.ToLower Or
                 File.Exists(Path.GetDirectoryName(_InputFile) & "\" & Path.GetFileNameWithoutExtension(_InputFile) & _OutputExtension)) And _
                    _SaveToSourceFolder _
                    Then
                    ' Setting _OutputFileBytes to zero means a skipped file adds nothing when the
                    ' output total is updated after the branch.
                    ToolStripStatusLabelIcon.Visible = True
                    ToolStripStatusLabelConversionStatus.Text = "Skipping: " & Path.GetFileName(_InputFile)

                    ToolStripStatusLabelCount.Text =
                        ToolStripProgressBarBatch.Value.ToString & "/" & ToolStripProgressBarBatch.Maximum.ToString

                    TextBoxInputFileName.Text = Path.GetFileName(_InputFile)
                    TextBoxOutputFileName.Text = "Skipped"
                    _OutputFileBytes = 0

                    ' The short sleep followed by DoEvents keeps the "Skipping" status on screen
                    ' briefly before the next file replaces it.
                    Thread.Sleep(500)
                    Application.DoEvents()
                Else
                    ' The input size counts only for files that are actually converted, so skipped
                    ' files never enter _TotalInputBytes.
                    Dim infoFile As New FileInfo(currentFile)
                    _FileBytes = infoFile.Length
                    _TotalInputBytes += _FileBytes
                    LabelInputBytes.Text = FormatBytes(_FileBytes)
                    LabelTotalBytes.Text = FormatBytes(_TotalInputBytes)

                    'Update the UI for the next conversion.
                    Application.DoEvents()

                    ToolStripStatusLabelIcon.Visible = True

                    ToolStripStatusLabelConversionStatus.Text =
                        "Converting: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"

                    ToolStripStatusLabelCount.Text =
                        ToolStripProgressBarBatch.Value.ToString & "/" & ToolStripProgressBarBatch.Maximum.ToString

                    TextBoxInputFileName.Text = Path.GetFileName(_InputFile)

                    ' Starts each file at "-1" and adds "-1" until the output name is free. For
                    ' example, if "clip-1.mp4" exists, the name becomes "clip-1-1.mp4".
                    FileNameAdd = "-1"
                    ' This free-name check looks in TextBoxOutputFolder.Text, while the skip test
                    ' above looks in the input file's own folder.
                    While _
                    File.Exists(TextBoxOutputFolder.Text & "\" & Path.GetFileNameWithoutExtension(_InputFile) &
                                FileNameAdd & _OutputExtension)
                        FileNameAdd &= "-1"
                    End While

                    TextBoxOutputFileName.Text =
                        Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension

                    Application.DoEvents()
                    ' _Completed is cleared just before the conversion starts, so the wait loop
                    ' below ends only when this conversion sets it again.
                    _Completed = False
                    TimerTime.Start()

                    ' If neither format flag is set, no conversion starts here, and the loop below
                    ' ends only when _Completed or _Cancelled is set by other code.
                    If _EnableDefinedFormat Then
                        ConvertFormat(ComboBoxDefinedFormat.Text)
                    ElseIf _EnableStandardFormat Then
                        ConvertFormat(ComboBoxStandardFormat.Text)
                    End If

                    ' DoEvents lets the form's handlers run, including whatever sets _Completed or
                    ' _Cancelled, and the 25 ms sleep stops the loop from spinning the CPU.
                    Do Until _Completed = True
                        Application.DoEvents()
                        Thread.Sleep(25)

                        ' Exit For leaves the whole file loop, not just this Do loop, so after a
                        ' cancel the per-file dispose, timer stop and time labels are skipped.
                        If _Cancelled Then Exit For
                    Loop

                    If _Avc IsNot Nothing Then _Avc.Dispose()
                    TimerTime.Stop()
                End If

                _FileEndTime = Date.Now
                _FileElapsedTime = _FileEndTime.Subtract(_FileStartTime)

                ' Hours appear only when nonzero. For example, 1 h 5 min 7 s formats as "1:5:07",
                ' and 65 seconds formats as "1:05", because minutes use "#0" and seconds use "00".
                ' TimeSpan.Hours leaves out whole days.
                Dim formattedFileTime As New StringBuilder

                If _FileElapsedTime.Hours > 0 Then
                    formattedFileTime.Append(_FileElapsedTime.Hours.ToString("##") & ":")
                End If

                formattedFileTime.Append(_FileElapsedTime.Minutes.ToString("#0") & ":" & _FileElapsedTime.Seconds.ToString("00"))
                _FileFormattedElapsedTime = formattedFileTime.ToString()
                LabelFileElapsedTime.Text = _FileFormattedElapsedTime
                LabelFileEndTime.Text = _FileEndTime.ToLongTimeString
                ' The output size is added even for skipped files, where it is zero.
                _TotalOutputBytes += _OutputFileBytes
            Next

            Application.DoEvents()

            ' A cancelled batch leaves the total time and the completion log entry unwritten.
            If Not _Cancelled Then
                _TotalEndTime = Date.Now
                _TotalElapsedTime = _TotalEndTime.Subtract(_TotalStartTime)

                Dim formattedTotalTime As New StringBuilder

                If _TotalElapsedTime.Hours > 0 Then
                    formattedTotalTime.Append(_TotalElapsedTime.Hours.ToString("##") & ":")
                End If

                formattedTotalTime.Append(_TotalElapsedTime.Minutes.ToString("#0") & ":" & _TotalElapsedTime.Seconds.ToString("00"))

                ' This label is given the formatted elapsed duration, not a clock time, and the
                ' log line below reuses its text.
                LabelTotalEndTime.Text = formattedTotalTime.ToString()

                Log.AppendLog(
                    "Batch Conversion Complete, " & FormatBytes(_TotalInputBytes) & " (Input), " &
                    FormatBytes(_TotalOutputBytes) & " (Output), Time: " & LabelTotalEndTime.Text)
            End If

            ' The timer is stopped and _Avc disposed again here because a cancel jumps past the
            ' per-file cleanup inside the loop.
            TimerTime.Stop()

            If _Avc IsNot Nothing Then
                _Avc.Dispose()
            End If

            If _Cancelled Then
                EnableControls(True, True, "Batch Conversion Cancelled")
                Log.AppendLog("Batch Conversion Cancelled.")
            Else
                EnableControls(True, True, "Batch Conversion Complete")
            End If

            ' The input and output names are cleared for batch runs or cancels, so no single-file
            ' selection is left over afterwards.
            If _BatchConvert Or _Cancelled Then
                TextBoxInputFileName.Text = ""
                _InputFile = ""
                TextBoxOutputFileName.Text = ""
                _OutputFile = ""
            End If

            ' Convert stays disabled until new input is chosen, and TimerClear handles any later
            ' clearing of the status display.
            ButtonConvert.Enabled = False
            TimerClear.Start()

            If _OpenOutputFolderAfterConversion Then
                DisplayOutputFolder(_LastSaveFolder)
            End If
        Else
            MessageBox.Show("Please select a folder with files to convert.",
                            My.Application.Info.Title,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Maps a format display name to the extension of its output file by exact string match. The
    ''' "Custom Format" case returns the extension combo box's text as it stands. An empty name
    ''' returns the word "None" and any unknown name returns "Error", so callers get sentinel
    ''' strings rather than an exception.
    ''' </summary>
    Private Function ReturnConversionExtension(ByVal formatType As String) As String

        Select Case formatType
            Case "AVI (MPEG4 DivX HQ 320x240)", "AVI (MPEG4 DivX 320x240)"
                Return ".avi"

            Case "Flash (4:3 480x360)",
                 "Flash (4:3 640x480)",
                 "Flash (16:9 640x360)",
                 "Flash (15:8 480x272)",
                 "Flash (15:8 750x400)",
                 "Flash (Custom Size)",
                 "Flash (Input Size/Aspect Ratio)"
                Return ".flv"

            Case "MP3 Sound (MP3)"
                Return ".mp3"

            Case "MP4 (4:3 480x360)",
                 "MP4 (4:3 640x480)",
                 "MP4 (15:8 480x272)",
                 "MP4 (15:8 750x400)",
                 "MP4 (16:9 640x360)",
                 "MP4 (Custom Size)",
                 "MP4 (Input Size/Aspect Ratio)"
                Return ".mp4"

            Case "MPEG1 (4:3 480x360)",
                 "MPEG1 (4:3 640x480)",
                 "MPEG1 (15:8 480x272)",
                 "MPEG1 (15:8 750x400)",
                 "MPEG1 (16:9 640x360)",
                 "MPEG1 (Custom Size)",
                 "MPEG1 (Input Size/Aspect Ratio)"
                Return ".mpg"

            Case "QuickTime MOV (4:3 480x360)",
                 "QuickTime MOV (4:3 640x480)",
                 "QuickTime MOV (15:8 480x272)",
                 "QuickTime MOV (15:8 750x400)",
                 "QuickTime MOV (16:9 640x360)",
                 "QuickTime MOV (Custom Size)",
                 "QuickTime MOV (Input Size/Aspect Ratio)"
                Return ".mov"

            Case "WAVE Sound (WAV)"
                Return ".wav"

            Case "Windows Media WMV (4:3 480x360)",
                 "Windows Media WMV (4:3 640x480)",
                 "Windows Media WMV (15:8 480x272)",
                 "Windows Media WMV (15:8 750x400)",
                 "Windows Media WMV (16:9 640x360)",
                 "Windows Media WMV (Custom Size)",
                 "Windows Media WMV (Input Size/Aspect Ratio)"
                Return ".wmv"

            ' The Zune format shares ".mp4" with the MP4 group, and the DV and DV50 broadcast
            ' formats share ".avi" with the AVI group.
            Case "Zune MPEG-4 Video 320x240"
                Return ".mp4"

            Case "Custom Format"
                Return ComboBoxExtension.Text

            Case "NTSC-VCD", "NTSC-SVCD", "NTSC-DVD"
                Return ".mpg"

            Case "NTSC-DV", "NTSC-DV50"
                Return ".avi"

            Case "PAL-VCD", "PAL-SVCD", "PAL-DVD"
                Return ".mpg"

            Case "PAL-DV", "PAL-DV50"
                Return ".avi"

            ' "None" and "Error" are plain return strings, so a caller that uses the result
            ' directly as an extension would build a file name ending in that word.
            Case "" : Return "None"

            Case Else : Return "Error"
        End Select
    End Function

End Class
