''' <summary>Input, output, formats and converting (jobs 9-20).</summary>
Public Class ConvertTests
    Inherits ProgramTest

    ''' <summary>
    ''' Reads the conversion status label that the assertions compare against, such as "Loaded:
    ''' clip.avi".
    ''' </summary>
    Private Shared Function Status() As String
        Return Ui.Get(Function() Ui.Main.ToolStripStatusLabelConversionStatus.Text)
    End Function

    Private Shared Sub OpenVideo(ByVal file As String)
        ' The path answer is set up before the click that needs it.
        Ui.AnswerPath(file)
        Ui.Run(Sub() Ui.Main.MenuOpenVideo.PerformClick())
    End Sub

    ''' <summary>Convert, past the demo message; waits for the end and returns the status.</summary>
    Private Shared Function ConvertAndWait() As String
        ' Clearing Answered lets Single below see only the messages raised by this conversion.
        ' Single fails if there are none or more than one.
        Ui.Answered.Clear()
        Ui.Answer("OK")
        Ui.Run(Sub() Ui.Main.ButtonConvert.PerformClick())
        Assert.Equal("The Demo Version only converts videos for the first two minutes", Ui.Answered.Single())
        ' Waits on the text before the first colon. "Converted: clip.avi to ".mp4"" gives
        ' "Converted" and ends the wait, while "Converting: ..." keeps it going. Text with no
        ' colon, like "Unable to locate ffmpeg.exe", is taken whole and also ends it.
        Ui.WaitUntil(Function() Not {"", "Loaded", "Converting"}.Contains(Ui.Main.ToolStripStatusLabelConversionStatus.Text.Split(":"c)(0)))
        Return Status()
    End Function

    Private Shared Function LogText() As String
        ' The log is closed before reading so all its lines are on disk, then reopened so later
        ' steps can still write to it.
        Ui.Run(Sub() Log.CloseLog())
        ' Single fails unless exactly one ConvertItLog.txt exists anywhere under the data folder.
        Dim text As String = File.ReadAllText(Directory.GetFiles(Path.Combine(Ui.Work, "data"), "ConvertItLog.txt", SearchOption.AllDirectories).Single())
        Ui.Run(Sub() Log.OpenLog())
        Return text
    End Function

    <Fact>
    Public Sub OpenVideoShowsFolderAndNameWithSuffix()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.Run(Sub()
                   Assert.Equal(folder, Ui.Main.TextBoxInputFolder.Text)
                   Assert.Equal("clip.avi", Ui.Main.TextBoxInputFileName.Text)
                   ' A new output name takes the input's base name plus "-1" and the default
                   ' format's extension.
                   Assert.Equal("clip-1.mp4", Ui.Main.TextBoxOutputFileName.Text)
               End Sub)
        Assert.Equal("Loaded: clip.avi", Status())
    End Sub

    <Fact>
    Public Sub SetOutputFolderShowsItAndAddsSuffixWhileNameIsTaken()
        Dim folder As String = Ui.Start()
        Dim other As String = Directory.CreateDirectory(Path.Combine(folder, "out")).FullName
        ' With clip-1.mp4 already in the chosen folder, the name gains another suffix:
        ' clip-1-1.mp4.
        File.WriteAllText(Path.Combine(other, "clip-1.mp4"), "taken")
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.AnswerPath(other)
        Ui.Run(Sub()
                   Ui.Main.MenuSetOutputFolder.PerformClick()
                   Assert.Equal(other, Ui.Main.TextBoxOutputFolder.Text)
                   Assert.Equal("clip-1-1.mp4", Ui.Main.TextBoxOutputFileName.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveToInputFolderFollowsInputAndOffRestoresOutputFolder()
        Dim folder As String = Ui.Start()
        Dim input As String = Directory.CreateDirectory(Path.Combine(folder, "in")).FullName
        OpenVideo(Ui.MakeClip(Path.Combine(input, "clip.avi")))
        Ui.Run(Sub()
                   Ui.Main.CheckBoxSaveToSourceFolder.Checked = True
                   Assert.Equal(input, Ui.Main.TextBoxOutputFolder.Text)
                   Assert.False(Ui.Main.ButtonBrowseOutput.Enabled)
                   Assert.True(Ui.Main.MenuSaveToInputFolder.Checked)
                   Ui.Main.CheckBoxSaveToSourceFolder.Checked = False
                   ' Unchecking restores the output folder that was set before, here folder, and
                   ' not the input folder.
                   Assert.Equal(folder, Ui.Main.TextBoxOutputFolder.Text)
                   Assert.True(Ui.Main.ButtonBrowseOutput.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryDefinedFormatGivesAnExtensionAndCustomUnlocksBoxes()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Dim extensions As New Dictionary(Of String, String) From {{"AVI", ".avi"}, {"Flash", ".flv"}, {"MP3", ".mp3"}, {"MP4", ".mp4"}, {"MPEG1", ".mpg"},
            {"QuickTime", ".mov"}, {"WAVE", ".wav"}, {"Windows", ".wmv"}, {"Zune", ".mp4"}, {"Custom", ".avi"}}
        Ui.Run(Sub()
                   For Each format As String In Ui.Main.ComboBoxDefinedFormat.Items
                       Ui.Main.ComboBoxDefinedFormat.SelectedItem = format
                       ' Items are keyed by their first word, so "MP4 (4:3 640x480)" looks up
                       ' "MP4" and "Custom Format" looks up "Custom". An item whose first word is
                       ' not listed throws and fails the test.
                       Dim expected As String = extensions(format.Split(" "c)(0))
                       ' Prefixing both sides with the format name makes a failed comparison show
                       ' which format gave the wrong name.
                       Assert.Equal(format & ": clip-1" & expected, format & ": " & Ui.Main.TextBoxOutputFileName.Text)
                   Next
               End Sub)
        ' Passes only if, after the last selection, the codec and extension boxes become enabled
        ' before the wait runs out.
        Ui.WaitUntil(Function() Ui.Main.ComboBoxCodec.Enabled AndAlso Ui.Main.ComboBoxExtension.Enabled, 5)
    End Sub

    <Fact>
    Public Sub ConvertOneFileKeepsTheTrialLimitAndLogsIt()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "long.avi"), 125))
        ' The returned process must still be running after the conversion. The Finally kills it
        ' even when an assertion fails.
        Dim otherEncoder As Process = Ui.OtherEncoder()
        Try
            Assert.Equal("Converted: long.avi to "".mp4""", ConvertAndWait())
            Assert.False(otherEncoder.HasExited)
        Finally
            otherEncoder.Kill()
        End Try
        Dim output As String = Path.Combine(folder, "long-1.mp4")
        Assert.Equal("480,360", Ui.Probe(output, "stream=width,height")(0))
        ' The duration is parsed with the invariant culture because the probe prints a period. The
        ' range brackets the two-minute limit from the demo message and allows a little overrun.
        Assert.InRange(Double.Parse(Ui.Probe(output, "format=duration")(0), Globalization.CultureInfo.InvariantCulture), 119.0, 120.5)
        Assert.Contains("Conversion complete for ""long.avi", LogText())
    End Sub

    <Fact>
    Public Sub StandardFormatConvertsToItsTarget()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.Run(Sub()
                   Ui.Main.RadioButtonEnableStandardFormat.Checked = True
                   Ui.Main.ComboBoxStandardFormat.SelectedItem = "PAL-VCD"
                   ' Switching to the defined format and back shows that the output extension
                   ' follows whichever radio button is active: .mp4, then .mpg for PAL-VCD.
                   Ui.Main.RadioButtonEnableDefinedFormat.Checked = True
                   Assert.Equal("clip-1.mp4", Ui.Main.TextBoxOutputFileName.Text)
                   Ui.Main.RadioButtonEnableStandardFormat.Checked = True
                   Assert.Equal("clip-1.mpg", Ui.Main.TextBoxOutputFileName.Text)
               End Sub)
        Assert.Equal("Converted: clip.avi to "".mpg""", ConvertAndWait())
        ' 352x288 is the PAL-VCD frame size.
        Assert.Equal("352,288", Ui.Probe(Path.Combine(folder, "clip-1.mpg"), "stream=width,height")(0))
    End Sub

    <Fact>
    Public Sub CustomFormatLeavesNotSetOptionsOut()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.Run(Sub()
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "Custom Format"
                   Ui.Main.ComboBoxCodec.Text = "mpeg4"
                   Ui.Main.ComboBoxExtension.SelectedItem = ".mov"
                   ' With every one of these set to Not Set, the conversion must still succeed.
                   ' The output must probe as 160x120 with one channel, the channel count coming
                   ' from Mono.
                   For Each box As ComboBox In {Ui.Main.ComboBoxBitrate, Ui.Main.ComboBoxFrameRate, Ui.Main.ComboBoxSize, Ui.Main.ComboBoxAspect, Ui.Main.ComboBoxAudioBitrate, Ui.Main.ComboBoxSamples}
                       box.SelectedItem = "Not Set"
                   Next
                   Ui.Main.RadioButtonMono.Checked = True
                   Ui.Main.CheckBoxDeInterlace.Checked = True
                   Ui.Main.CheckBoxSameQuality.Checked = True
               End Sub)
        Assert.Equal("Converted: clip.avi to "".mov""", ConvertAndWait())
        Assert.Equal({"160,120", "1"}, Ui.Probe(Path.Combine(folder, "clip-1.mov"), "stream=width,height,channels"))
    End Sub

    <Fact>
    Public Sub ConversionFfmpegCannotDoShowsFailure()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.Run(Sub()
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "Custom Format"
                   ' Picking the 4xm codec for a .mov output makes the encoder fail, which must
                   ' show as a failed status and a log entry.
                   Ui.Main.ComboBoxCodec.Text = "4xm"
                   Ui.Main.ComboBoxExtension.SelectedItem = ".mov"
               End Sub)
        Assert.Equal("Conversion Failed: clip.avi to "".mov""", ConvertAndWait())
        Assert.Contains("Conversion Failed: clip.avi", LogText())
        Dim encoder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ffmpeg.exe")
        Ui.WaitUntil(Function() Not Ui.Main.ButtonConvert.Enabled, 10)
        OpenVideo(Path.Combine(folder, "clip.avi"))
        ' Renaming ffmpeg.exe away leaves the next conversion unable to find the encoder. The
        ' Finally puts it back so later tests still have it.
        File.Move(encoder, encoder & ".away")
        Try
            Assert.Equal("Unable to locate ffmpeg.exe", ConvertAndWait())
        Finally
            File.Move(encoder & ".away", encoder)
        End Try
    End Sub

    <Fact>
    Public Sub VolumeGoesToTheEncoder()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.Run(Sub()
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "WAVE Sound (WAV)"
                   Ui.Main.TrackBarVolume.Value = 0
                   ' Setting Value does not raise Scroll, so the protected OnScroll is invoked by
                   ' reflection to make the form react as if the user had dragged the slider.
                   GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ui.Main.TrackBarVolume, {EventArgs.Empty})
               End Sub)
        Assert.Equal("Converted: clip.avi to "".wav""", ConvertAndWait())
        Dim samples() As Byte = File.ReadAllBytes(Path.Combine(folder, "clip-1.wav"))
        ' Over 100000 bytes rules out a header-only file. A run of 1000 zero bytes from the middle
        ' shows the audio was silenced by volume 0.
        Assert.True(samples.Length > 100000)
        Assert.All(samples.Skip(samples.Length \ 2).Take(1000), Sub(b) Assert.Equal(0, b))
    End Sub

    <Fact>
    Public Sub BatchConvertsEveryMediaFileAndSkipsWhatIsAlreadyTheTarget()
        Dim folder As String = Ui.Start()
        Dim empty As String = Directory.CreateDirectory(Path.Combine(folder, "empty")).FullName
        Dim batch As String = Directory.CreateDirectory(Path.Combine(folder, "batch")).FullName
        ' D.AVI checks that the extension match ignores case, and notes.txt checks that a
        ' non-media file is left alone.
        For Each clip As String In {"a.avi", "b.mov", "b.mp4", "c.mp4", "D.AVI"}
            Ui.MakeClip(Path.Combine(batch, clip))
        Next
        File.WriteAllText(Path.Combine(batch, "notes.txt"), "not a video")
        ' The answers follow the order the steps below need them: the empty folder, two OK
        ' prompts, the batch folder, then one OK.
        Ui.AnswerPath(empty)
        Ui.Answer("OK")
        Ui.Answer("OK")
        Ui.AnswerPath(batch)
        Ui.Answer("OK")
        Ui.Run(Sub()
                   Ui.Main.CheckBoxSaveToSourceFolder.Checked = True
                   Ui.Main.MenuEnableBatchConversion.PerformClick()
                   Assert.True(Ui.Main.CheckBoxBatchConvert.Checked)
                   Ui.Main.ButtonBrowseInput.PerformClick()
                   Ui.Main.MenuConvert.PerformClick()
                   ' Browse is still enabled after converting the empty folder, so the form is
                   ' ready for another folder.
                   Assert.True(Ui.Main.ButtonBrowseInput.Enabled)
                   Ui.Main.ButtonBrowseInput.PerformClick()
                   Ui.Main.MenuConvert.PerformClick()
                   Assert.Equal("Batch Conversion Complete", Ui.Main.ToolStripStatusLabelConversionStatus.Text)
               End Sub)
        ' Ordinal sorting puts upper-case D first. Only a.avi and D.AVI gained -1.mp4 outputs,
        ' while b.mov, b.mp4 and c.mp4 got none.
        Assert.Equal({"D-1.mp4", "D.AVI", "a-1.mp4", "a.avi", "b.mov", "b.mp4", "c.mp4", "notes.txt"}, Directory.GetFiles(batch).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal))
        Dim text As String = LogText()
        Assert.Contains("Batch Conversion Began.", text)
        Assert.Contains("Batch Conversion Complete, ", text)
    End Sub

    <Fact>
    Public Sub CancelEndsEncoderAndLogsIt()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "long.avi"), 125))
        Ui.Answer("OK")
        Ui.Run(Sub()
                   Ui.Main.RadioButtonUse2XInputSize.Checked = True
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "MP4 (4:3 640x480)"
                   Ui.Main.ButtonConvert.PerformClick()
               End Sub)
        ' The encoder runs once it has made the output file; Kill does not wait for it to end.
        Ui.WaitUntil(Function() File.Exists(Path.Combine(folder, "long-1.mp4")), 10)
        ' The process list is taken before cancelling, so encoders that have already exited by the
        ' time of the check are still counted.
        Dim encoders() As Process = Process.GetProcessesByName("ffmpeg")
        Ui.Run(Sub() Ui.Main.MenuCancel.PerformClick())
        Ui.WaitUntil(Function() encoders.All(Function(encoder) encoder.HasExited), 10)
        Assert.Contains("Conversion Cancelled for long.avi", LogText())
        ' After cancel, input browsing is available again.
        Ui.Run(Sub() Assert.True(Ui.Main.ButtonBrowseInput.Enabled))
    End Sub

    <Fact>
    Public Sub RecycleMovesSourceToTrashAfterGoodConversion()
        Dim folder As String = Ui.Start()
        OpenVideo(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        Ui.Answered.Clear()
        Ui.Answer("OK")
        Ui.Run(Sub() Ui.Main.CheckBoxRecycleAfterConversion.Checked = True)
        ' Checking the recycle box raises exactly one message, answered OK beforehand.
        Assert.Equal("Replace Orignal File With New.", Ui.Answered.Single())
        Assert.Equal("Converted: clip.avi to "".mp4""", ConvertAndWait())
        Assert.False(File.Exists(Path.Combine(folder, "clip.avi")))
        ' The source must be under Trash/files in the work folder's data directory, the location
        ' TrashFileSystem builds from LocalApplicationData in this run.
        Assert.True(File.Exists(Path.Combine(Ui.Work, "data", "Trash", "files", "clip.avi")))
        Assert.Contains("Recycled File: clip.avi.", LogText())
    End Sub

End Class
