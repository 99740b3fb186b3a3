''' <summary>Start, main window, About, exit, settings and priority (jobs 1, 3-8).</summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub ContinueHidesTrialScreenAndOpensLoadedMainWindow()
        Ui.Start()
        Ui.Run(Sub()
                   ' Continue hides the trial screen and shows the main window loaded with 41
                   ' defined formats, 10 standard formats and the defaults MP4 480x360 at 1X.
                   Assert.False(App.MyProject.Forms.launcher.Visible)
                   Assert.True(Ui.Main.Visible)
                   Assert.Equal("Best Video Converter Version 1.0", Ui.Main.Text)
                   Assert.Equal("Best Video Converter", Ui.Main.LabelHeader.Text)
                   Assert.Equal(41, Ui.Main.ComboBoxDefinedFormat.Items.Count)
                   Assert.Equal(10, Ui.Main.ComboBoxStandardFormat.Items.Count)
                   Assert.Equal("MP4 (4:3 480x360)", Ui.Main.ComboBoxDefinedFormat.Text)
                   Assert.True(Ui.Main.RadioButtonUse1XInputSize.Checked)
               End Sub)
        Ui.Quit()
        ' The log is read after Quit has closed it; "Opened Log" shows that the start opened it.
        Dim logFile As String = Directory.GetFiles(Path.Combine(Ui.Work, "data"), "ConvertItLog.txt", SearchOption.AllDirectories).Single()
        Assert.Contains("Opened Log", File.ReadAllText(logFile))
    End Sub

    <Fact>
    Public Sub AboutOpensFromMenuAndFromHeaderTitle()
        Ui.Start()
        Ui.Answered.Clear()
        Ui.Answer("OK")
        Ui.Run(Sub() Ui.Main.MenuAbout.PerformClick())
        Ui.Answer("OK")
        ' Label has no PerformClick, so its protected OnClick is called through reflection to
        ' raise the header's Click.
        Ui.Run(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ui.Main.LabelHeader, {EventArgs.Empty}))
        ' Each OK closes one About box, whose text is recorded, so two entries mean both ways
        ' opened it.
        Assert.Equal({"About Best Video Converter", "About Best Video Converter"}, Ui.Answered)
    End Sub

    <Fact>
    Public Sub ExitAsksToQuitAndNoKeepsTheWindow()
        Ui.Start()
        Ui.Answered.Clear()
        ' No answers the Quit prompt; the prompt's text is recorded and the window must stay
        ' visible.
        Ui.Answer("No")
        Ui.Run(Sub() Ui.Main.MenuExit.PerformClick())
        Assert.Equal({"Do you want to Quit"}, Ui.Answered)
        Ui.Run(Sub() Assert.True(Ui.Main.Visible))
    End Sub

    <Fact>
    Public Sub SettingsSetOnScreenAreThereAfterRestart()
        ' A new user, with nothing stored yet: a check box saves the settings, the others as they were.
        For Each store As FileInfo In Directory.CreateDirectory(Path.Combine(Ui.Work, "data")).GetFiles("user.config", SearchOption.AllDirectories)
            store.Delete()
        Next
        ' Kept settings are read again from the store instead of being set back to their defaults.
        Ui.Start(keepSettings:=True)
        Ui.Run(Sub() Ui.Main.CheckBoxPlayAfterConversion.Checked = True)
        Ui.Quit()
        Ui.Start(keepSettings:=True)
        Ui.Run(Sub()
                   Assert.True(Ui.Main.CheckBoxPlayAfterConversion.Checked)
                   ' The format and codec return as defaults, showing that saving from the check
                   ' box also wrote the settings left untouched.
                   Assert.Equal("MP4 (4:3 480x360)", Ui.Main.ComboBoxDefinedFormat.Text)
                   Assert.Equal("mpeg4", Ui.Main.ComboBoxCodec.Text)
               End Sub)
        ' Without keepSettings the start resets to defaults before several settings are changed on
        ' screen.
        Ui.Start()
        Ui.Run(Sub()
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "Flash (4:3 640x480)"
                   Ui.Main.RadioButtonUse2XInputSize.Checked = True
                   Ui.Main.CheckBoxPlayAfterConversion.Checked = True
                   Ui.Main.ComboBoxSize.Text = "320x240"
                   Ui.Main.MenuSelectZunePlayer.PerformClick()
                   ' What the exit saves, which Yes at the Quit prompt cannot reach under Mono.
                   Ui.Call("SaveSettings")
               End Sub)
        Ui.Quit()
        Ui.Start(keepSettings:=True)
        Ui.Run(Sub()
                   Assert.Equal("Flash (4:3 640x480)", Ui.Main.ComboBoxDefinedFormat.Text)
                   Assert.True(Ui.Main.RadioButtonUse2XInputSize.Checked)
                   Assert.True(Ui.Main.CheckBoxPlayAfterConversion.Checked)
                   ' The size is compared in lower case, so only its value matters, not its case.
                   Assert.Equal("320x240", Ui.Main.ComboBoxSize.Text.ToLower())
                   Assert.True(Ui.Main.MenuSelectZunePlayer.Checked)
                   ' Zune must come back checked, with auto-select cleared.
                   Assert.False(Ui.Main.MenuAutoSelectPlayer.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub ResetPutsDefaultsOnScreenAndInStore()
        Dim folder As String = Ui.Start()
        Ui.Run(Sub()
                   Ui.Main.ComboBoxDefinedFormat.SelectedItem = "WAVE Sound (WAV)"
                   Ui.Main.RadioButtonUseCustomSize.Checked = True
                   Ui.Main.MenuHigh.PerformClick()
               End Sub)
        ' Yes answers the confirmation that the reset raises.
        Ui.Answer("Yes")
        Ui.Run(Sub()
                   Ui.Main.MenuResetAllSettingsToDefaultValues.PerformClick()
                   Assert.Equal("MP4 (4:3 480x360)", Ui.Main.ComboBoxDefinedFormat.Text)
                   Assert.True(Ui.Main.RadioButtonUse1XInputSize.Checked)
                   Assert.True(Ui.Main.MenuNormal.Checked)
                   Assert.Equal("", Ui.Main.TextBoxInputFileName.Text)
                   ' Reload reads the store again, so these checks show the defaults were saved
                   ' and not only shown on screen.
                   App.MySettings.Default.Reload()
                   Assert.Equal("", App.MySettings.Default.LastOpenFolder)
                   Assert.Equal("Normal", App.MySettings.Default.Priority)
               End Sub)
    End Sub

    <Fact>
    Public Sub PriorityMenuChecksOneItemAndSetsRunningEncoder()
        Ui.Start()
        ' This ffmpeg was started outside the program, and the priority menu must still change its
        ' priority class.
        Dim encoder As Process = Ui.OtherEncoder()
        Try
            Ui.Run(Sub() Ui.Main.MenuBelowNormal.PerformClick())
            ' Refresh drops cached process data, so PriorityClass is read again.
            encoder.Refresh()
            Assert.Equal(ProcessPriorityClass.BelowNormal, encoder.PriorityClass)
            Ui.Run(Sub()
                       Ui.Main.MenuHigh.PerformClick()
                       Assert.Equal({False, False, False, True}, {Ui.Main.MenuBelowNormal.Checked, Ui.Main.MenuNormal.Checked, Ui.Main.MenuAboveNormal.Checked, Ui.Main.MenuHigh.Checked})
                       ' The private _Priority field must hold the name of the item that was
                       ' checked.
                       Assert.Equal("High", Ui.Field("_Priority"))
                   End Sub)
            encoder.Refresh()
            Assert.Equal(ProcessPriorityClass.High, encoder.PriorityClass)
        Finally
            ' Kill runs even after a failure, since the encoder would otherwise keep running for
            ' its full minute.
            encoder.Kill()
        End Try
    End Sub

End Class
