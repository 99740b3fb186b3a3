''' <summary>Playback, players, output folder and log (jobs 21-25), through the stand-ins.</summary>
Public Class PlayerTests
    Inherits ProgramTest

    ''' <summary>Browse (...) for the file, then Play, answering what Play asks with those buttons.</summary>
    Private Shared Sub Play(ByVal file As String, ParamArray buttons() As String)
        Ui.AnswerPath(file)
        Ui.Run(Sub()
                   Ui.Main.RadioButtonBrowse.PerformClick()
                   Ui.Main.ButtonBrowsePlayback.PerformClick()
               End Sub)
        Ui.WaitUntil(Function() Ui.Main.ButtonPlay.Enabled, 5)
        For Each button As String In buttons
            Ui.Answer(button)
        Next
        Ui.Run(Sub() Ui.Main.ButtonPlay.PerformClick())
    End Sub

    <Fact>
    Public Sub PlayAutoSelectsThePlayerForTheFileType()
        ' Start gives each test a new folder and sets it as the last open, save and playback
        ' folder, so clips made there belong to this test alone.
        Dim folder As String = Ui.Start()
        Dim clip As String = Ui.MakeClip(Path.Combine(folder, "clip.avi"))
        Dim flash As String = Ui.MakeClip(Path.Combine(folder, "clip.flv"))
        ' The queued path answers the file dialog that the next click opens, and the click also
        ' checks the Input radio button, so the first Play uses clip.avi.
        Ui.AnswerPath(clip)
        Ui.Run(Sub()
                   Ui.Main.ButtonBrowseInput.PerformClick()
                   Assert.True(Ui.Main.RadioButtonInput.Checked)
               End Sub)
        ' Play is enabled only after the pick has been handled, so the test polls on the program's
        ' thread every 200 ms for up to 5 seconds.
        Ui.WaitUntil(Function() Ui.Main.ButtonPlay.Enabled, 5)
        Ui.Run(Sub() Ui.Main.ButtonPlay.PerformClick())
        ' No buttons are queued here because auto-select finds a player for .flv and raises no
        ' message.
        Play(flash)
        Ui.Run(Sub()
                   ' Changing the format after loading changes only the target extension in the
                   ' status line, and the loaded input stays clip.avi.
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "WAVE Sound (WAV)"
                   Assert.Equal("Loaded to Convert: clip.avi to "".wav""", Ui.Main.ToolStripStatusLabelConversionStatus.Text)
               End Sub)
        ' The handed log is read again on each poll, since launching is asynchronous; each file
        ' must reach the player that matches its extension.
        Ui.WaitUntil(Function() Ui.HandedTo("wmplayer.exe").Contains(clip) AndAlso Ui.HandedTo("FLVPlayer.exe").Contains(flash), 10)
    End Sub

    <Fact>
    Public Sub PlayTellsWhenNoPlayerSuitsOrTheChosenOneCannot()
        Dim folder As String = Ui.Start()
        Dim unknown As String = Path.Combine(folder, "clip.xyz")
        ' Text in a file with an extension no player handles gives Play something it has to
        ' refuse.
        File.WriteAllText(unknown, "not media")
        ' Clearing first leaves only this test's messages, which are compared in order at the end.
        Ui.Answered.Clear()
        ' Two OKs are queued because the unknown file raises two messages in turn: that no player
        ' suits it, then that the selected player cannot play it.
        Play(unknown, "OK", "OK")
        ' Choosing the FLV player ends auto-select, so the .avi is checked against that player
        ' only and raises the third message.
        Ui.Run(Sub() Ui.Main.MenuSelectFLVPlayer.PerformClick())
        Play(Ui.MakeClip(Path.Combine(folder, "clip.avi")), "OK")
        Assert.Equal({"Unable to play file. No suitable player is installed.",
                      "This file cannot be played by the currently selected player.",
                      "This file cannot be played by the currently selected player."}, Ui.Answered)
        ' The handed log is shared by the whole run, so only this test's folder is looked at;
        ' neither refused file may reach wmplayer.exe.
        Assert.Empty(Ui.HandedTo("wmplayer.exe").Where(Function(f) f.StartsWith(folder)))
    End Sub

    <Fact>
    Public Sub SettingsMenuSelectsOnePlayerAndSetsAPlayerPath()
        Dim folder As String = Ui.Start()
        Dim player As String = Path.Combine(folder, "player.exe")
        ' Copying host-program gives the path dialog an executable file to pick as the other
        ' player.
        File.Copy(Path.Combine(Ui.Stubs, "host-program"), player)
        Ui.AnswerPath(player)
        Ui.Run(Sub()
                   Assert.True(Ui.Main.MenuSelectQuickTimePlayer.Enabled)
                   ' The Other entry stays disabled until a path is set through the dialog that
                   ' the next click opens.
                   Assert.False(Ui.Main.MenuSelectOtherPlayer.Enabled)
                   Ui.Main.MenuSetOtherPlayerPath.PerformClick()
                   Assert.True(Ui.Main.MenuSelectOtherPlayer.Enabled)
                   Ui.Main.MenuSelectOtherPlayer.PerformClick()
                   Ui.Main.MenuSelectQuickTimePlayer.PerformClick()
                   ' The six flags are auto, FLV, Other, QuickTime, Windows Media and Zune; only
                   ' the last player clicked stays checked, and a specific choice clears
                   ' auto-select.
                   Assert.Equal({False, False, False, True, False, False},
                                {Ui.Main.MenuAutoSelectPlayer.Checked, Ui.Main.MenuSelectFLVPlayer.Checked, Ui.Main.MenuSelectOtherPlayer.Checked,
                                 Ui.Main.MenuSelectQuickTimePlayer.Checked, Ui.Main.MenuSelectWindowsMediaPlayer.Checked, Ui.Main.MenuSelectZunePlayer.Checked})
                   ' Auto-select in turn clears the player chosen before it.
                   Ui.Main.MenuAutoSelectPlayer.PerformClick()
                   Assert.True(Ui.Main.MenuAutoSelectPlayer.Checked)
                   Assert.False(Ui.Main.MenuSelectQuickTimePlayer.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub AfterConversionResultPlaysAndOutputFolderOpens()
        Dim folder As String = Ui.Start()
        Ui.AnswerPath(Ui.MakeClip(Path.Combine(folder, "clip.avi")))
        ' Answers are used in queue order, so this OK waits for the first dialog with an OK button
        ' that comes after the file dialog.
        Ui.Answer("OK")
        Ui.Run(Sub()
                   Ui.Main.ButtonBrowseInput.PerformClick()
                   Ui.Main.CheckBoxPlayAfterConversion.Checked = True
                   Ui.Main.CheckBoxOpenOutputFolderAfterConversion.Checked = True
                   Ui.Main.ButtonConvert.PerformClick()
               End Sub)
        ' The default MP4 format writes clip-1.mp4 into the test folder; the wait uses the
        ' 90-second default because a real ffmpeg conversion runs first.
        Ui.WaitUntil(Function() Ui.HandedTo("QuickTimePlayer.exe").Contains(Path.Combine(folder, "clip-1.mp4")) AndAlso Ui.HandedTo("explorer.exe").Contains(folder))
    End Sub

    <Fact>
    Public Sub ClearLogKeepsOldLogAsBackupAndLargeLogRollsOverAtStart()
        Ui.Start()
        ' XDG_DATA_HOME points under Work/data, so the log is looked up there, and Single fails
        ' unless there is exactly one.
        Dim logFile As String = Directory.GetFiles(Path.Combine(Ui.Work, "data"), "ConvertItLog.txt", SearchOption.AllDirectories).Single()
        Ui.Run(Sub()
                   Log.AppendLog("before clearing")
                   Ui.Main.MenuClearLog.PerformClick()
                   ' After CloseLog, AppendLog and ViewLog both return False rather than reopening
                   ' the log.
                   Log.CloseLog()
                   Assert.False(Log.AppendLog("after closing"))
                   Assert.False(Log.ViewLog())
               End Sub)
        Assert.Contains("before clearing", File.ReadAllText(logFile & ".bak"))
        Assert.DoesNotContain("before clearing", File.ReadAllText(logFile))
        ' 49153 bytes takes the log past 49152 (48 × 1024), so the next OpenLog moves the whole
        ' file into .bak, which is then larger than that limit.
        File.AppendAllText(logFile, New String("x"c, 49153))
        Ui.Run(Sub() Log.OpenLog())
        Assert.True(New FileInfo(logFile & ".bak").Length > 49152)
        File.Delete(logFile & ".bak")
        ' A directory in the place of .bak makes the backup fail, and ClearLog reports this with
        ' False, after which appending also fails.
        Directory.CreateDirectory(logFile & ".bak")
        Try
            Ui.Run(Sub()
                       Assert.False(Log.ClearLog())
                       Assert.False(Log.AppendLog("after a failed clear"))
                   End Sub)
        Finally
            ' The directory is removed even when an assertion fails, so later log opens in the run
            ' are not blocked.
            Directory.Delete(logFile & ".bak")
        End Try
        Ui.Quit()
        ' Quit closes the log; after the rollover the live log holds only what was written since,
        ' well under 1000 bytes.
        Assert.True(New FileInfo(logFile).Length < 1000)
    End Sub

End Class
