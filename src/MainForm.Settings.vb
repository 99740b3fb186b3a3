Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes back every setting GetSettings reads, from the state on screen, and saves them.
    ''' </summary>
    Private Sub SaveSettings()
        With My.Settings
            .Aspect = ComboBoxAspect.Text
            ' IsNumeric guards each CInt: text such as "Not Set" fails the check, and the stored
            ' setting keeps its earlier value instead of throwing.
            If IsNumeric(ComboBoxAudioBitrate.Text) Then .AudioBitrate = CInt(ComboBoxAudioBitrate.Text)
            .AudioCodec = ComboBoxAudioCodec.Text
            .AutoSelectPlayer = _AutoSelectPlayer
            .BatchConvert = _BatchConvert
            If IsNumeric(ComboBoxBitrate.Text) Then .Bitrate = CInt(ComboBoxBitrate.Text)
            .Codec = ComboBoxCodec.Text
            .Convert = ComboBoxDefinedFormat.Text
            .DefaultPlayer = _DefaultPlayer
            .DeInterlace = CheckBoxDeInterlace.Checked
            .EnableDefinedFormat = _EnableDefinedFormat
            .EnableStandardFormat = _EnableStandardFormat
            .EstimateFactor = _EstimateFactor
            .Extension = ComboBoxExtension.Text
            ' Val reads the number with a period as the decimal separator in any culture, so
            ' "29.97" gives 29.97 before CSng narrows it. Non-numeric text leaves FrameRate
            ' unchanged.
            If IsNumeric(ComboBoxFrameRate.Text) Then .FrameRate = CSng(Val(ComboBoxFrameRate.Text))
            .LastOpenFolder = _LastOpenFolder
            .LastPlaybackFolder = _LastPlaybackFolder
            .LastSaveFolder = _LastSaveFolder
            .Mono = RadioButtonMono.Checked
            .OpenOutputFolderAfterConversion = _OpenOutputFolderAfterConversion
            .OtherPlayerPath = _OtherPlayerPath
            .OutputHeight = NumericUpDownOutputHeight.Value
            .OutputWidth = NumericUpDownOutputWidth.Value
            .PlayFileAfterConversion = _PlayFileAfterConversion
            .Priority = _Priority
            .Quality = CheckBoxSameQuality.Checked
            .QuickTimePath = _QuickTimePath
            .RecycleInputFileAfterConversion = _RecycleInputFileAfterConversion
            If IsNumeric(ComboBoxSamples.Text) Then .Samples = CInt(ComboBoxSamples.Text)
            .SaveToInputFolder = _SaveToSourceFolder
            ' Lower-casing first lets "640X480" split like "640x480" into 640 and 480. Text of any
            ' other shape, such as "Not Set", leaves Size as it was.
            Dim sizeParts() As String = ComboBoxSize.Text.ToLower.Split("x"c)
            If sizeParts.Length = 2 AndAlso IsNumeric(sizeParts(0)) AndAlso IsNumeric(sizeParts(1)) Then
                .Size = New Size(CInt(sizeParts(0)), CInt(sizeParts(1)))
            End If
            .Stereo = RadioButtonStereo.Checked
            .Use1XInputSize = _Use1XInputSize
            .Use1Dot5XInputSize = _Use1Dot5XInputSize
            .Use2XInputSize = _Use2XInputSize
            .UseCustomSize = _UseCustomSize
            .WindowsMediaPlayerPath = _WindowsMediaPlayerPath
            .ZunePath = _ZunePlayerPath
            ' Save raises SettingsSaving, and the MySettings handler for it reassigns every loaded
            ' value so that defaults are written out too.
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Stores the default value of every setting, so GetSettings and ApplySettings then show them.
    ''' </summary>
    Private Sub SetDefaultSettings()
        ' DefaultValue holds the setting's text form. The converter for the property's type turns
        ' it into a typed value, parsing with the invariant culture so the result does not depend
        ' on the user's locale.
        For Each setting As Configuration.SettingsProperty In My.Settings.Properties
            My.Settings(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Gives a running ffmpeg the named priority; the next conversion takes it from _Priority.
    ''' </summary>
    Private Sub SetPriority(ByVal priority As String)
        ' Every process named ffmpeg is changed, not only ones this form started. When none is
        ' running, the loop does nothing.
        For Each ffmpegProcess As Process In Process.GetProcessesByName("ffmpeg")
            AudioVideoConverter.SetPriority(priority, ffmpegProcess)
        Next
    End Sub

    Private Sub LabelHeader_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelHeader.Click
        ' The header acts as a shortcut to the About menu item.
        MenuAbout.PerformClick()
    End Sub

End Class
