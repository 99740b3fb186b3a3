' Keeps the form's output settings in step with its check boxes and format lists, and fills those
' lists with their fixed choices. The three list handlers set _OutputExtension, then rebuild the
' output file name from three parts: the input file's base name, the shared FileNameAdd suffix and
' that extension. They then join the name to the output folder to form _OutputFile. The
' save-to-source handler switches the output folder between the input folder and _LastSaveFolder,
' and picks a suffix that matches no existing file; the list handlers later reuse that suffix. The
' play, recycle and open-folder boxes copy their state into fields and My.Settings and save the
' settings on each change. LoadComboBoxes clears each list before filling it, so calling it again
' reloads the lists instead of adding duplicate entries.
Imports System.Globalization.CultureInfo
Imports System.IO
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Event Procedures"

    ''' <summary>
    ''' Handles the save-to-input-folder box. Checking it ties the output folder to the input
    ''' folder: the text box is greyed, and the browse button and menu item are disabled. Unchecking
    ''' it restores _LastSaveFolder and enables both again. In either direction the menu item's
    ''' check mark is set to match the box, so the two controls never disagree after this handler
    ''' runs.
    ''' </summary>
    Private Sub CheckBoxSaveToSourceFolder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSaveToSourceFolder.CheckedChanged

        ' Nothing happens until _Initialized is True, so setting this box while the form loads
        ' changes no folder, field or name.
        If _Initialized = True Then
            If CheckBoxSaveToSourceFolder.Checked = True Then
                MenuSaveToInputFolder.Checked = True
                _SaveToSourceFolder = True
                TextBoxOutputFolder.BackColor = System.Drawing.Color.WhiteSmoke
                ' The input folder must be copied here before the suffix search below, because
                ' that search looks for existing files in TextBoxOutputFolder.Text.
                TextBoxOutputFolder.Text = TextBoxInputFolder.Text
                ButtonBrowseOutput.Enabled = False
                MenuSetOutputFolder.Enabled = False
            Else
                MenuSaveToInputFolder.Checked = False
                _SaveToSourceFolder = False
                TextBoxOutputFolder.BackColor = System.Drawing.Color.FromKnownColor(KnownColor.Window)
                ' _LastSaveFolder is only read here; whatever it holds at this moment becomes the
                ' visible output folder.
                TextBoxOutputFolder.Text = _LastSaveFolder
                ButtonBrowseOutput.Enabled = True
                MenuSetOutputFolder.Enabled = True
            End If

            ' With no input file loaded there is no base name to test against, so the output name
            ' box is left as it is.
            If TextBoxInputFileName.Text = "" Then Exit Sub
            FileNameAdd = "-1" ' always start with self rename
            ' Each existing match adds another "-1". For example, with input clip.avi, extension
            ' .mp4 and clip-1.mp4 already in the folder, the next test is clip-1-1.mp4, and the
            ' loop stops at the first name that does not exist. FileNameAdd is a form field, so
            ' the list handlers reuse whatever suffix this loop settles on.
            While File.Exists(TextBoxOutputFolder.Text & "\" & Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension) = True
                FileNameAdd = FileNameAdd & "-1"
            End While
            ' if we get this far we know our file name is not duplicated in this folder
            TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension
        End If


    End Sub

    ''' <summary>
    ''' Copies the box state into _PlayFileAfterConversion and the stored setting, but only once the
    ''' form is initialized. My.Settings.Save sits outside the _Initialized test, so it runs on
    ''' every change of the box, including changes made during loading, when this handler has
    ''' altered no setting.
    ''' </summary>
    Private Sub CheckBoxPlayAfterConversion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxPlayAfterConversion.CheckedChanged
        If _Initialized = True Then
            If CheckBoxPlayAfterConversion.Checked = True Then
                _PlayFileAfterConversion = True
                My.Settings.PlayFileAfterConversion = True
            Else
                _PlayFileAfterConversion = False
                My.Settings.PlayFileAfterConversion = False
            End If
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Turning the box on first asks for confirmation; the field and the stored setting become True
    ''' only after the user clicks OK. Turning it off needs no confirmation.
    ''' </summary>
    Private Sub CheckBoxRecycleAfterConversion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxRecycleAfterConversion.CheckedChanged
        If _Initialized = True Then
            If CheckBoxRecycleAfterConversion.Checked = True Then
                If MsgBox("Replace Orignal File With New.", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    ' Clearing the box raises CheckedChanged again. That nested call takes the
                    ' Else branch, sets the field and setting to False and saves them. Exit Sub
                    ' then skips the save at the end of this outer call, because the nested call
                    ' has already stored the result.
                    CheckBoxRecycleAfterConversion.Checked = False
                    Exit Sub
                Else
                    _RecycleInputFileAfterConversion = True
                    My.Settings.RecycleInputFileAfterConversion = True
                End If
            Else
                _RecycleInputFileAfterConversion = False
                My.Settings.RecycleInputFileAfterConversion = False
            End If
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the play option: after initialization the field and the setting
    ''' follow the box, and the save at the end runs on every change.
    ''' </summary>
    Private Sub CheckBoxOpenOutputFolderAfterConversion_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxOpenOutputFolderAfterConversion.CheckedChanged
        If _Initialized = True Then
            If CheckBoxOpenOutputFolderAfterConversion.Checked = True Then
                _OpenOutputFolderAfterConversion = True
                My.Settings.OpenOutputFolderAfterConversion = True
            Else
                _OpenOutputFolderAfterConversion = False
                My.Settings.OpenOutputFolderAfterConversion = False
            End If
        End If
        My.Settings.Save()
    End Sub


    ''' <summary>
    ''' Both branches of the _BatchConvert test run the same steps, so batch mode does not change
    ''' how this handler builds the name. _OutputExtension becomes whatever
    ''' ReturnConversionExtension returns for the selected preset text. When an input file is
    ''' loaded, the status bar shows that file and the new target extension.
    ''' </summary>
    Private Sub ComboBoxDefinedFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDefinedFormat.SelectedIndexChanged
        If _BatchConvert = True Then
            _OutputExtension = ReturnConversionExtension(ComboBoxDefinedFormat.Text)
            If String.IsNullOrEmpty(_InputFile) = False Then
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = "Loaded to Convert: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                ' This first name carries no suffix. When it leaves the box non-empty, the block
                ' below replaces it with the suffixed name.
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & (_OutputExtension)
            End If
        Else
            _OutputExtension = ReturnConversionExtension(ComboBoxDefinedFormat.Text)
            If String.IsNullOrEmpty(_InputFile) = False Then
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = "Loaded to Convert: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & (_OutputExtension)
            End If
        End If

        ' When the name box is empty, the rebuild is skipped and _OutputFile keeps its previous
        ' value.
        If String.IsNullOrEmpty(TextBoxOutputFileName.Text) = False Then
            ' This rebuilds the name from the input base name and the current "-1" suffix, so the
            ' output never takes the input's own name. If _InputFile is empty while the box has
            ' text, the name becomes just the suffix and the extension.
            TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension ' remove the extension and add new one
            ' The folder and name are joined with a literal backslash. For folder D:\out and name
            ' talk-1.mp4, _OutputFile becomes D:\out\talk-1.mp4.
            _OutputFile = TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text
        End If
    End Sub

    ''' <summary>
    ''' Unlike the two format lists, this handler uses the list text itself as the extension, with
    ''' no lookup. Each entry must therefore carry its leading dot, such as .mp3, because the text
    ''' is appended straight after the base name. Both branches again run the same steps.
    ''' </summary>
    Private Sub ComboBoxExtension_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxExtension.SelectedIndexChanged
        If _BatchConvert = True Then
            _OutputExtension = ComboBoxExtension.Text
            If String.IsNullOrEmpty(_InputFile) = False Then
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = "Loaded to Convert: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & (_OutputExtension)
            End If
        Else

            ' Whatever text is showing in the list becomes _OutputExtension unchanged.
            _OutputExtension = ComboBoxExtension.Text
            If String.IsNullOrEmpty(_InputFile) = False Then
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = "Loaded to Convert: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & (_OutputExtension)
            End If
        End If

        If String.IsNullOrEmpty(TextBoxOutputFileName.Text) = False Then
            ' Worked example: input C:\in\talk.wav, FileNameAdd "-1", selection .mp3 and output
            ' folder D:\out give talk-1.mp3 in the name box and D:\out\talk-1.mp3 in _OutputFile.
            TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension ' remove the extension and add new one
            _OutputFile = TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text
        End If
    End Sub

    ''' <summary>
    ''' Works like the defined-format handler, but for the standard-format list. The extension comes
    ''' from ReturnConversionExtension applied to the selected text, and the status bar, the name
    ''' box and _OutputFile are updated in the same order.
    ''' </summary>
    Private Sub ComboBoxStandardFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxStandardFormat.SelectedIndexChanged
        If _BatchConvert = True Then
            _OutputExtension = ReturnConversionExtension(ComboBoxStandardFormat.Text)
            If String.IsNullOrEmpty(_InputFile) = False Then
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = "Loaded to Convert: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & (_OutputExtension)
            End If
        Else
            _OutputExtension = ReturnConversionExtension(ComboBoxStandardFormat.Text)
            If String.IsNullOrEmpty(_InputFile) = False Then
                ToolStripStatusLabelIcon.Visible = True
                ToolStripStatusLabelConversionStatus.Text = "Loaded to Convert: " & Path.GetFileName(_InputFile) & " to """ & _OutputExtension & """"
                TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & (_OutputExtension)
            End If
        End If

        If String.IsNullOrEmpty(TextBoxOutputFileName.Text) = False Then
            ' The unsuffixed name set above is overwritten here, so the output name carries the
            ' current FileNameAdd suffix.
            TextBoxOutputFileName.Text = Path.GetFileNameWithoutExtension(_InputFile) & FileNameAdd & _OutputExtension ' remove the extension and add new one
            _OutputFile = TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text
        End If
    End Sub

#End Region

#Region "Form Functions"

    ''' <summary>
    ''' Fills every option list on the form. The six helper methods run first, and then the numeric
    ''' lists are filled inline. Each list is cleared before it is filled, so running this again
    ''' reloads the lists and does not add a second copy of the entries.
    ''' </summary>
    Private Sub LoadComboBoxes()

        LoadComboBoxConvert()
        LoadComboBoxCodec()
        LoadComboBoxAudioCodec()
        LoadComboBoxSize()
        LoadComboBoxExtension()
        LoadComboBoxStandardOutputFormat()

        ' The bitrate, frame-rate, audio-bitrate, sample-rate and aspect lists each end with a Not
        ' Set entry after their values. All entries are stored as strings, so code that reads a
        ' selection gets text such as 1024 or Not Set, not a number.
        ComboBoxBitrate.Items.Clear()
        ComboBoxBitrate.Items.Add("216")
        ComboBoxBitrate.Items.Add("264")
        ComboBoxBitrate.Items.Add("360")
        ComboBoxBitrate.Items.Add("512")
        ComboBoxBitrate.Items.Add("768")
        ComboBoxBitrate.Items.Add("1024")
        ComboBoxBitrate.Items.Add("1200")
        ComboBoxBitrate.Items.Add("1536")
        ComboBoxBitrate.Items.Add("2304")
        ComboBoxBitrate.Items.Add("2816")
        ComboBoxBitrate.Items.Add("Not Set")

        ComboBoxFrameRate.Items.Clear()
        ' The frame rates are listed in ascending order.
        ComboBoxFrameRate.Items.Add("8")
        ComboBoxFrameRate.Items.Add("10")
        ComboBoxFrameRate.Items.Add("11")
        ComboBoxFrameRate.Items.Add("12")
        ComboBoxFrameRate.Items.Add("12.5")
        ' Decimal rates such as 12.5, 14.985 and 29.97 are stored exactly as written, with a
        ' period. They are literal text and are not formatted by culture when they are added.
        ComboBoxFrameRate.Items.Add("14.985")
        ComboBoxFrameRate.Items.Add("15")
        ComboBoxFrameRate.Items.Add("20")
        ComboBoxFrameRate.Items.Add("25")
        ComboBoxFrameRate.Items.Add("29.97")
        ComboBoxFrameRate.Items.Add("30")
        ComboBoxFrameRate.Items.Add("Not Set")

        ComboBoxAudioBitrate.Items.Clear()
        ' The audio bitrates are listed in ascending order, like the video bitrates above.
        ComboBoxAudioBitrate.Items.Add("48")
        ComboBoxAudioBitrate.Items.Add("64")
        ComboBoxAudioBitrate.Items.Add("80")
        ComboBoxAudioBitrate.Items.Add("96")
        ComboBoxAudioBitrate.Items.Add("128")
        ComboBoxAudioBitrate.Items.Add("192")
        ComboBoxAudioBitrate.Items.Add("256")
        ComboBoxAudioBitrate.Items.Add("384")
        ComboBoxAudioBitrate.Items.Add("512")
        ComboBoxAudioBitrate.Items.Add("Not Set")

        ComboBoxSamples.Items.Clear()
        ' The sample rates run from 8000 up to 48000, followed by Not Set.
        ComboBoxSamples.Items.Add("8000")
        ComboBoxSamples.Items.Add("11025")
        ComboBoxSamples.Items.Add("16000")
        ComboBoxSamples.Items.Add("22050")
        ComboBoxSamples.Items.Add("24000")
        ComboBoxSamples.Items.Add("32000")
        ComboBoxSamples.Items.Add("44100")
        ComboBoxSamples.Items.Add("48000")
        ComboBoxSamples.Items.Add("Not Set")

        ComboBoxAspect.Items.Clear()
        ' Aspect ratios are stored as width:height text, such as 16:9, and are not reduced or
        ' converted here.
        ComboBoxAspect.Items.Add("2:1")
        ComboBoxAspect.Items.Add("3:2")
        ComboBoxAspect.Items.Add("4:3")
        ComboBoxAspect.Items.Add("5:4")
        ComboBoxAspect.Items.Add("15:8")
        ComboBoxAspect.Items.Add("16:9")
        ComboBoxAspect.Items.Add("Not Set")

    End Sub

    ''' <summary>
    ''' Loads the preset names into ComboBoxDefinedFormat. The defined-format handler passes the
    ''' chosen text to ReturnConversionExtension, so changing an entry's wording here changes the
    ''' text that call receives.
    ''' </summary>
    Private Sub LoadComboBoxConvert()

        ComboBoxDefinedFormat.Items.Clear()
        ComboBoxDefinedFormat.Items.Add("AVI (MPEG4 DivX HQ 320x240)")
        ComboBoxDefinedFormat.Items.Add("AVI (MPEG4 DivX 320x240)")
        ComboBoxDefinedFormat.Items.Add("Flash (4:3 480x360)")
        ComboBoxDefinedFormat.Items.Add("Flash (4:3 640x480)")
        ComboBoxDefinedFormat.Items.Add("Flash (15:8 480x272)")
        ComboBoxDefinedFormat.Items.Add("Flash (15:8 750x400)")
        ComboBoxDefinedFormat.Items.Add("Flash (16:9 640x360)")
        ComboBoxDefinedFormat.Items.Add("Flash (Custom Size)")
        ComboBoxDefinedFormat.Items.Add("Flash (Input Size/Aspect Ratio)")
        ComboBoxDefinedFormat.Items.Add("MP3 Sound (MP3)")
        ComboBoxDefinedFormat.Items.Add("MP4 (4:3 480x360)")
        ComboBoxDefinedFormat.Items.Add("MP4 (4:3 640x480)")
        ComboBoxDefinedFormat.Items.Add("MP4 (15:8 480x272)")
        ComboBoxDefinedFormat.Items.Add("MP4 (15:8 750x400)")
        ComboBoxDefinedFormat.Items.Add("MP4 (16:9 640x360)")
        ComboBoxDefinedFormat.Items.Add("MP4 (Custom Size)")
        ComboBoxDefinedFormat.Items.Add("MP4 (Input Size/Aspect Ratio)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (4:3 480x360)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (4:3 640x480)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (15:8 480x272)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (15:8 750x400)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (16:9 640x360)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (Custom Size)")
        ComboBoxDefinedFormat.Items.Add("MPEG1 (Input Size/Aspect Ratio)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (4:3 480x360)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (4:3 640x480)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (15:8 480x272)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (15:8 750x400)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (16:9 640x360)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (Custom Size)")
        ComboBoxDefinedFormat.Items.Add("QuickTime MOV (Input Size/Aspect Ratio)")
        ComboBoxDefinedFormat.Items.Add("WAVE Sound (WAV)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (4:3 480x360)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (4:3 640x480)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (15:8 480x272)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (15:8 750x400)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (16:9 640x360)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (Custom Size)")
        ComboBoxDefinedFormat.Items.Add("Windows Media WMV (Input Size/Aspect Ratio)")
        ComboBoxDefinedFormat.Items.Add("Zune MPEG-4 Video 320x240")
        ' Custom Format is added last, after all the named presets.
        ComboBoxDefinedFormat.Items.Add("Custom Format")

    End Sub

    ''' <summary>
    ''' Adds ten standard presets, five NTSC and five PAL. The standard-format handler passes the
    ''' selected text to ReturnConversionExtension in the same way, so this wording also reaches
    ''' that call.
    ''' </summary>
    Private Sub LoadComboBoxStandardOutputFormat()
        ComboBoxStandardFormat.Items.Clear()
        ComboBoxStandardFormat.Items.Add("NTSC-VCD")
        ComboBoxStandardFormat.Items.Add("NTSC-SVCD")
        ComboBoxStandardFormat.Items.Add("NTSC-DVD")
        ComboBoxStandardFormat.Items.Add("NTSC-DV")
        ComboBoxStandardFormat.Items.Add("NTSC-DV50")
        ComboBoxStandardFormat.Items.Add("PAL-VCD")
        ComboBoxStandardFormat.Items.Add("PAL-SVCD")
        ComboBoxStandardFormat.Items.Add("PAL-DVD")
        ComboBoxStandardFormat.Items.Add("PAL-DV")
        ComboBoxStandardFormat.Items.Add("PAL-DV50")
    End Sub

    ''' <summary>
    ''' Video codec names are listed alphabetically and, unlike the numeric lists, include no Not
    ''' Set entry.
    ''' </summary>
    Private Sub LoadComboBoxCodec()

        ComboBoxCodec.Items.Clear()
        ComboBoxCodec.Items.Add("4xm")
        ComboBoxCodec.Items.Add("8bps")
        ComboBoxCodec.Items.Add("asv1")
        ComboBoxCodec.Items.Add("asv2")
        ComboBoxCodec.Items.Add("camtasia")
        ComboBoxCodec.Items.Add("cinepak")
        ComboBoxCodec.Items.Add("cljr")
        ComboBoxCodec.Items.Add("cyuv")
        ComboBoxCodec.Items.Add("dvvideo")
        ComboBoxCodec.Items.Add("ffv1")
        ComboBoxCodec.Items.Add("ffvhuff")
        ComboBoxCodec.Items.Add("flic")
        ComboBoxCodec.Items.Add("flv")
        ComboBoxCodec.Items.Add("h261")
        ComboBoxCodec.Items.Add("h263")
        ComboBoxCodec.Items.Add("h263i")
        ComboBoxCodec.Items.Add("h263p")
        ComboBoxCodec.Items.Add("h264")
        ComboBoxCodec.Items.Add("huffyuv")
        ComboBoxCodec.Items.Add("idcinvideo")
        ComboBoxCodec.Items.Add("indeo3")
        ComboBoxCodec.Items.Add("interplayvideo")
        ComboBoxCodec.Items.Add("ljpeg")
        ComboBoxCodec.Items.Add("loco")
        ComboBoxCodec.Items.Add("mdec")
        ComboBoxCodec.Items.Add("mjpeg")
        ComboBoxCodec.Items.Add("mjpegb")
        ComboBoxCodec.Items.Add("mpeg1video")
        ComboBoxCodec.Items.Add("mpeg2video")
        ComboBoxCodec.Items.Add("mpeg4")
        ComboBoxCodec.Items.Add("mpegvideo")
        ComboBoxCodec.Items.Add("msmpeg4")
        ComboBoxCodec.Items.Add("msmpeg4v1")
        ComboBoxCodec.Items.Add("msmpeg4v2")
        ComboBoxCodec.Items.Add("msrle")
        ComboBoxCodec.Items.Add("msvideo1")
        ComboBoxCodec.Items.Add("mszh")
        ComboBoxCodec.Items.Add("pam")
        ComboBoxCodec.Items.Add("pbm")
        ComboBoxCodec.Items.Add("pgm")
        ComboBoxCodec.Items.Add("pgmyuv")
        ComboBoxCodec.Items.Add("png")
        ComboBoxCodec.Items.Add("ppm")
        ComboBoxCodec.Items.Add("qdraw")
        ComboBoxCodec.Items.Add("qpeg")
        ComboBoxCodec.Items.Add("qtrle")
        ComboBoxCodec.Items.Add("rawvideo")
        ComboBoxCodec.Items.Add("roqvideo")
        ComboBoxCodec.Items.Add("rpza")
        ComboBoxCodec.Items.Add("rv10")
        ComboBoxCodec.Items.Add("rv20")
        ComboBoxCodec.Items.Add("smc")
        ComboBoxCodec.Items.Add("snow")
        ComboBoxCodec.Items.Add("sp5x")
        ComboBoxCodec.Items.Add("svq1")
        ComboBoxCodec.Items.Add("svq3")
        ComboBoxCodec.Items.Add("theora")
        ComboBoxCodec.Items.Add("truemotion1")
        ComboBoxCodec.Items.Add("ultimotion")
        ComboBoxCodec.Items.Add("vc9")
        ComboBoxCodec.Items.Add("vcr1")
        ComboBoxCodec.Items.Add("vmdvideo")
        ComboBoxCodec.Items.Add("vp3")
        ComboBoxCodec.Items.Add("vqavideo")
        ComboBoxCodec.Items.Add("wmv1")
        ComboBoxCodec.Items.Add("wmv2")
        ComboBoxCodec.Items.Add("wmv3")
        ComboBoxCodec.Items.Add("wnv1")
        ComboBoxCodec.Items.Add("xan_wc3")
        ComboBoxCodec.Items.Add("xl")
        ComboBoxCodec.Items.Add("xvid")
        ComboBoxCodec.Items.Add("zlib")

    End Sub

    ''' <summary>
    ''' Audio codec names are also listed alphabetically with no Not Set entry. Names such as pcm_s8
    ''' follow pcm_s16le because the list is sorted as text, not by number.
    ''' </summary>
    Private Sub LoadComboBoxAudioCodec()
        ComboBoxAudioCodec.Items.Clear()
        ComboBoxAudioCodec.Items.Add("aac")
        ComboBoxAudioCodec.Items.Add("ac3")
        ComboBoxAudioCodec.Items.Add("adpcm_4xm")
        ComboBoxAudioCodec.Items.Add("adpcm_adx")
        ComboBoxAudioCodec.Items.Add("adpcm_ct")
        ComboBoxAudioCodec.Items.Add("adpcm_ea")
        ComboBoxAudioCodec.Items.Add("adpcm_ima_dk3")
        ComboBoxAudioCodec.Items.Add("adpcm_ima_dk4")
        ComboBoxAudioCodec.Items.Add("adpcm_ima_qt")
        ComboBoxAudioCodec.Items.Add("adpcm_ima_smjpeg")
        ComboBoxAudioCodec.Items.Add("adpcm_ima_wav")
        ComboBoxAudioCodec.Items.Add("adpcm_ima_ws")
        ComboBoxAudioCodec.Items.Add("adpcm_ms")
        ComboBoxAudioCodec.Items.Add("adpcm_swf")
        ComboBoxAudioCodec.Items.Add("adpcm_xa")
        ComboBoxAudioCodec.Items.Add("alac")
        ComboBoxAudioCodec.Items.Add("amr_nb")
        ComboBoxAudioCodec.Items.Add("flac")
        ComboBoxAudioCodec.Items.Add("g726")
        ComboBoxAudioCodec.Items.Add("interplay_dpcm")
        ComboBoxAudioCodec.Items.Add("mace3")
        ComboBoxAudioCodec.Items.Add("mace6")
        ComboBoxAudioCodec.Items.Add("mp2")
        ComboBoxAudioCodec.Items.Add("mp3")
        ComboBoxAudioCodec.Items.Add("mp3adu")
        ComboBoxAudioCodec.Items.Add("mp3on4")
        ComboBoxAudioCodec.Items.Add("pcm_alaw")
        ComboBoxAudioCodec.Items.Add("pcm_mulaw")
        ComboBoxAudioCodec.Items.Add("pcm_s16be")
        ComboBoxAudioCodec.Items.Add("pcm_s16le")
        ComboBoxAudioCodec.Items.Add("pcm_s8")
        ComboBoxAudioCodec.Items.Add("pcm_u16be")
        ComboBoxAudioCodec.Items.Add("pcm_u16le")
        ComboBoxAudioCodec.Items.Add("pcm_u8")
        ComboBoxAudioCodec.Items.Add("real_144")
        ComboBoxAudioCodec.Items.Add("real_288")
        ComboBoxAudioCodec.Items.Add("roq_dpcm")
        ComboBoxAudioCodec.Items.Add("shorten")
        ComboBoxAudioCodec.Items.Add("sol_dpcm")
        ComboBoxAudioCodec.Items.Add("sonic")
        ComboBoxAudioCodec.Items.Add("sonicls")
        ComboBoxAudioCodec.Items.Add("vmdaudio")
        ComboBoxAudioCodec.Items.Add("wmav1")
        ComboBoxAudioCodec.Items.Add("wmav2")
        ComboBoxAudioCodec.Items.Add("ws_snd1")
        ComboBoxAudioCodec.Items.Add("xan_dpcm")
    End Sub

    ''' <summary>
    ''' Frame sizes are width x height strings, listed in non-decreasing width (128x64 through
    ''' 1920x1080), and end with Not Set.
    ''' </summary>
    Private Sub LoadComboBoxSize()
        ComboBoxSize.Items.Clear()
        ComboBoxSize.Items.Add("128x64")
        ComboBoxSize.Items.Add("128x96")
        ComboBoxSize.Items.Add("160x128")
        ComboBoxSize.Items.Add("160x96")
        ComboBoxSize.Items.Add("176x144")
        ComboBoxSize.Items.Add("176x208")
        ComboBoxSize.Items.Add("208x176")
        ComboBoxSize.Items.Add("220x176")
        ComboBoxSize.Items.Add("240x180")
        ComboBoxSize.Items.Add("320x160")
        ComboBoxSize.Items.Add("320x240")
        ComboBoxSize.Items.Add("320x320")
        ComboBoxSize.Items.Add("352x240")
        ComboBoxSize.Items.Add("352x288")
        ComboBoxSize.Items.Add("352x480")
        ComboBoxSize.Items.Add("352x576")
        ComboBoxSize.Items.Add("368x208")
        ComboBoxSize.Items.Add("480x272")
        ComboBoxSize.Items.Add("480x320")
        ComboBoxSize.Items.Add("480x360")
        ComboBoxSize.Items.Add("512x288")
        ComboBoxSize.Items.Add("512x384")
        ComboBoxSize.Items.Add("608x336")
        ComboBoxSize.Items.Add("624x352")
        ComboBoxSize.Items.Add("640x360")
        ComboBoxSize.Items.Add("640x368")
        ComboBoxSize.Items.Add("640x480")
        ComboBoxSize.Items.Add("704x576")
        ComboBoxSize.Items.Add("720x400")
        ComboBoxSize.Items.Add("720x480")
        ComboBoxSize.Items.Add("720x576")
        ComboBoxSize.Items.Add("768x576")
        ComboBoxSize.Items.Add("800x600")
        ComboBoxSize.Items.Add("960x576")
        ComboBoxSize.Items.Add("1024x576")
        ComboBoxSize.Items.Add("1024x768")
        ComboBoxSize.Items.Add("1280x720")
        ComboBoxSize.Items.Add("1366x768")
        ComboBoxSize.Items.Add("1408x1152")
        ComboBoxSize.Items.Add("1440x816")
        ComboBoxSize.Items.Add("1920x1080")
        ComboBoxSize.Items.Add("Not Set")
    End Sub

    ''' <summary>
    ''' Extensions include their leading dot because the extension handler appends the selected text
    ''' directly after the base name and suffix. For example, choosing .wmv for clip.avi with suffix
    ''' -1 gives clip-1.wmv. The list has no Not Set entry.
    ''' </summary>
    Private Sub LoadComboBoxExtension()
        ComboBoxExtension.Items.Clear()
        ComboBoxExtension.Items.Add(".3g2")
        ComboBoxExtension.Items.Add(".3gp")
        ComboBoxExtension.Items.Add(".aif")
        ComboBoxExtension.Items.Add(".aifc")
        ComboBoxExtension.Items.Add(".aiff")
        ComboBoxExtension.Items.Add(".asf")
        ComboBoxExtension.Items.Add(".au")
        ComboBoxExtension.Items.Add(".avi")
        ComboBoxExtension.Items.Add(".cda")
        ComboBoxExtension.Items.Add(".dv")
        ComboBoxExtension.Items.Add(".dvr-ms")
        ComboBoxExtension.Items.Add(".flv")
        ComboBoxExtension.Items.Add(".ivf")
        ComboBoxExtension.Items.Add(".m1v")
        ComboBoxExtension.Items.Add(".m3u")
        ComboBoxExtension.Items.Add(".mid")
        ComboBoxExtension.Items.Add(".midi")
        ComboBoxExtension.Items.Add(".mov")
        ComboBoxExtension.Items.Add(".mp2")
        ComboBoxExtension.Items.Add(".mp3")
        ComboBoxExtension.Items.Add(".mp4")
        ComboBoxExtension.Items.Add(".mpa")
        ComboBoxExtension.Items.Add(".mpe")
        ComboBoxExtension.Items.Add(".mpeg")
        ComboBoxExtension.Items.Add(".mpg")
        ComboBoxExtension.Items.Add(".mpv2")
        ComboBoxExtension.Items.Add(".ogg")
        ComboBoxExtension.Items.Add(".qt")
        ComboBoxExtension.Items.Add(".ra")
        ComboBoxExtension.Items.Add(".ram")
        ComboBoxExtension.Items.Add(".rm")
        ComboBoxExtension.Items.Add(".rmi")
        ComboBoxExtension.Items.Add(".snd")
        ComboBoxExtension.Items.Add(".swf")
        ComboBoxExtension.Items.Add(".wav")
        ComboBoxExtension.Items.Add(".wm")
        ComboBoxExtension.Items.Add(".wma")
        ComboBoxExtension.Items.Add(".wms")
        ComboBoxExtension.Items.Add(".wmv")
        ComboBoxExtension.Items.Add(".wmz")
    End Sub

#End Region

End Class
