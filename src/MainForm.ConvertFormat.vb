' Turns a chosen output format name into settings on a fresh AudioVideoConverter, starts the
' conversion, and provides helpers to check an output file and open it in an external player.
' ConvertFormat disposes any converter already held in _Avc, fills a new one from a preset table
' or from the Custom Format controls, then sets priority, source and destination from form fields
' and calls ConvertMedia. An empty or unmatched format name instead reports an error through
' EnableControls and sets _EnableExit without starting a conversion. PlayFile uses IsZeroByteFile
' to skip missing or empty files, picks a player path from the MediaPlayer value and launches it
' with the file as its argument.
Imports System.ComponentModel
Imports System.IO

Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Private Methods"
    ''' <summary>
    ''' Builds and runs one conversion for formatType, the display name of a preset. The Select
    ''' below is the only place a name is mapped to settings, so a new preset needs a Case whose
    ''' label matches the caller's text; an unmatched name falls to Case Else and stops with an
    ''' error. It reads _AudioVolume, _Priority, _InputFile, _SaveToSourceFolder, _LastOpenFolder
    ''' and several controls, and writes _Avc and _OutputFile.
    ''' </summary>
    Private Sub ConvertFormat(ByVal formatType As String)

        'Define extensions
        Dim extension As String = String.Empty

        'Overwrite any existing instance of Ffmpeg
        If _Avc IsNot Nothing Then
            ' The converter from the previous call is disposed before the field is overwritten;
            ' without this the old instance would lose its last reference undisposed. A new
            ' instance is assigned before any exit below, so after every call _Avc holds an
            ' instance, including after the error branches.
            _Avc.Dispose()
        End If

        'Create a new instance of the Ffmpeg Class
        _Avc = New AudioVideoConverter

        'Set the Avconv properties
        With _Avc

            ' Only the first Case whose label equals formatType runs. Because _Avc is a brand-new
            ' instance, any property a Case leaves unassigned keeps the new converter's starting
            ' value, never a value left over from an earlier format.
            Select Case formatType

                ' The extension is kept alongside the converter settings.
                Case "WAVE Sound (WAV)"
                    'Set file extension
                    extension = ".wav"
                    ' The audio-only presets, WAV and MP3, assign no Video property at all, and
                    ' they are the only presets that set ForceFormat, here "wav" alongside the
                    ' pcm_s16le codec.
                    _Avc.AudioCodec = "pcm_s16le"
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    ' _AudioVolume is copied as text in every fixed preset from WAV through the
                    ' two AVI ones; the NTSC/PAL target presets and Custom Format do not assign
                    ' AudioVolume.
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.ForceFormat = "wav"

                Case "MP3 Sound (MP3)"
                    'Set file extension
                    extension = ".mp3"
                    _Avc.AudioCodec = "mp3"
                    _Avc.AudioBitrate = "256"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.ForceFormat = "mp3"

                ' Same shape as the MP4 presets (mpeg4 codec, .mp4 extension) but with a fixed
                ' video bitrate of 1500 and 48000 audio samples, where the MP4 presets clear the
                ' video bitrate and use 44100.
                Case "Zune MPEG-4 Video 320x240"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoBitrate = "1500"
                    _Avc.VideoFrameRate = "29.97"
                    ' Every fixed-size preset passes its WIDTHxHEIGHT text through SetSize and the
                    ' result becomes VideoSize; Custom Format is the one branch that puts
                    ' combo-box text into VideoSize directly.
                    _Avc.VideoSize = SetSize("320x240")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "48000"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    ' Deinterlace and SameQuality are switched on together in most video presets;
                    ' the MPEG1 presets other than the two 4:3 ones set Deinterlace alone.
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' The QuickTime MOV presets share one set of values (29.97 fps, video bitrate 360,
                ' audio 48 at 44100, stereo) and differ only in the size handed to SetSize; none
                ' assigns VideoCodec, so the codec is whatever the new converter starts with.
                Case "QuickTime MOV (4:3 480x360)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "QuickTime MOV (4:3 640x480)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("640x480")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "QuickTime MOV (15:8 480x272)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("480x272")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "QuickTime MOV (15:8 750x400)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("750x400")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "QuickTime MOV (4:3 480x360)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "QuickTime MOV (16:9 640x360)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "QuickTime MOV (Custom Size)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' Like the NTSC/PAL targets, the Input Size/Aspect Ratio presets for MOV, WMV,
                ' MPEG1, MP4 and Flash assign no VideoSize, leaving that property at the new
                ' converter's starting value.
                Case "QuickTime MOV (Input Size/Aspect Ratio)"
                    'Set file extension
                    extension = ".mov"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoBitrate = "360"
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' The WMV presets fix the codec to wmv2 and the audio bitrate to 64 but assign no
                ' VideoBitrate or VideoFrameRate.
                Case "Windows Media WMV (4:3 480x360)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Windows Media WMV (4:3 640x480)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.VideoSize = SetSize("640x480")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Windows Media WMV (15:8 480x272)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.VideoSize = SetSize("480x272")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Windows Media WMV (15:8 750x400)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.VideoSize = SetSize("750x400")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Windows Media WMV (16:9 640x360)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Windows Media WMV (Custom Size)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Windows Media WMV (Input Size/Aspect Ratio)"
                    'Set file extension
                    extension = ".wmv"
                    _Avc.VideoCodec = "wmv2"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioBitrate = "64"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' The MPEG1 presets state VideoAspectRatio next to the size, e.g. 480x360 with 4:3
                ' (480/360 = 4/3) and 640x360 with 16:9; they assign no audio bitrate or sample
                ' rate, and only the two 4:3 ones set SameQuality.
                Case "MPEG1 (4:3 480x360)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoAspectRatio = "4:3"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MPEG1 (4:3 640x480)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoAspectRatio = "4:3"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x480")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MPEG1 (15:8 480x272)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoAspectRatio = "15:8"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x272")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True

                Case "MPEG1 (15:8 750x400)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoAspectRatio = "15:8"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("750x400")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True

                Case "MPEG1 (16:9 640x360)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoAspectRatio = "16:9"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True

                ' The Custom Size presets pass a fixed size literal to SetSize like the other
                ' fixed presets and read nothing from the size combo box, which only the Custom
                ' Format branch uses.
                Case "MPEG1 (Custom Size)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True

                Case "MPEG1 (Input Size/Aspect Ratio)"
                    'Set file extension
                    extension = ".mpg"
                    _Avc.VideoCodec = "mpeg1video"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True

                Case "MP4 (4:3 480x360)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoAspectRatio = "4:3"
                    ' The MP4 presets assign an empty VideoBitrate explicitly, the same value the
                    ' Custom Format branch writes for a "Not Set" choice.
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MP4 (4:3 640x480)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoAspectRatio = "4:3"
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x480")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MP4 (15:8 480x272)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoAspectRatio = "15:8"
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x272")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MP4 (15:8 750x400)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoAspectRatio = "15:8"
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("750x400")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MP4 (16:9 640x360)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoAspectRatio = "16:9"
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MP4 (Custom Size)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "MP4 (Input Size/Aspect Ratio)"
                    'Set file extension
                    extension = ".mp4"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoBitrate = ""
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.AudioBitrate = "128"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "44100"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' The Flash presets set only video codec, frame rate, size and volume plus the two
                ' flags; no audio channel, bitrate or sample value is assigned.
                Case "Flash (4:3 480x360)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Flash (4:3 640x480)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x480")
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Flash (15:8 480x272)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x272")
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Flash (15:8 750x400)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("750x400")
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Flash (16:9 640x360)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("640x360")
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Flash (Custom Size)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("480x360")
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "Flash (Input Size/Aspect Ratio)"
                    'Set file extension
                    extension = ".flv"
                    _Avc.VideoCodec = "flv"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' Both AVI presets share codec, video bitrate, frame rate and the 320x240 size;
                ' this HQ one assigns no audio bitrate or sample rate, while the next one fixes 48
                ' and 22050.
                Case "AVI (MPEG4 DivX HQ 320x240)"
                    'Set file extension
                    extension = ".avi"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("320x240")
                    _Avc.AudioChannels = "2"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                Case "AVI (MPEG4 DivX 320x240)"
                    'Set file extension
                    extension = ".avi"
                    _Avc.VideoCodec = "mpeg4"
                    _Avc.VideoBitrate = "360"
                    _Avc.VideoFrameRate = "29.97"
                    _Avc.VideoSize = SetSize("320x240")
                    _Avc.AudioBitrate = "48"
                    _Avc.AudioChannels = "2"
                    _Avc.AudioSamples = "22050"
                    _Avc.AudioVolume = _AudioVolume.ToString
                    _Avc.Deinterlace = True
                    _Avc.SameQuality = True

                ' The NTSC and PAL presets set only TargetFormat, with no codec, size, rate or
                ' volume, so every other converter property keeps its starting value; the
                ' extension is .mpg for the VCD, SVCD and DVD targets and .avi for DV and DV50.
                Case "NTSC-VCD"
                    extension = ".mpg"
                    _Avc.TargetFormat = "ntsc-vcd"

                Case "NTSC-SVCD"
                    extension = ".mpg"
                    _Avc.TargetFormat = "ntsc-svcd"

                Case "NTSC-DVD"
                    extension = ".mpg"
                    _Avc.TargetFormat = "ntsc-dvd"

                Case "NTSC-DV"
                    extension = ".avi"
                    _Avc.TargetFormat = "ntsc-dv"

                Case "NTSC-DV50"
                    extension = ".avi"
                    _Avc.TargetFormat = "ntsc-dv50"

                Case "PAL-VCD"
                    extension = ".mpg"
                    _Avc.TargetFormat = "pal-vcd"

                Case "PAL-SVCD"
                    extension = ".mpg"
                    _Avc.TargetFormat = "pal-svcd"

                Case "PAL-DVD"
                    extension = ".mpg"
                    _Avc.TargetFormat = "pal-dvd"

                Case "PAL-DV"
                    extension = ".avi"
                    _Avc.TargetFormat = "pal-dv"

                Case "PAL-DV50"
                    extension = ".avi"
                    _Avc.TargetFormat = "pal-dv50"

                ' The only branch driven by the form's controls instead of literals. Each combo
                ' box that shows "Not Set" maps to String.Empty, so choosing "Not Set" for size
                ' gives VideoSize = "" while a choice such as "640x480" is passed on unchanged,
                ' without SetSize.
                Case "Custom Format"
                    ' Set formats
                    extension = ComboBoxExtension.Text
                    If ComboBoxSize.Text = "Not Set" Then _Avc.VideoSize = String.Empty Else _Avc.VideoSize = ComboBoxSize.Text
                    If ComboBoxFrameRate.Text = "Not Set" Then _Avc.VideoFrameRate = String.Empty Else _Avc.VideoFrameRate = ComboBoxFrameRate.Text
                    If ComboBoxBitrate.Text = "Not Set" Then _Avc.VideoBitrate = String.Empty Else _Avc.VideoBitrate = ComboBoxBitrate.Text
                    If ComboBoxAspect.Text = "Not Set" Then _Avc.VideoAspectRatio = String.Empty Else _Avc.VideoAspectRatio = ComboBoxAspect.Text
                    ' The audio combo boxes follow the same rule, so "Not Set" for samples writes
                    ' String.Empty rather than leaving AudioSamples untouched.
                    If ComboBoxAudioBitrate.Text = "Not Set" Then _Avc.AudioBitrate = String.Empty Else _Avc.AudioBitrate = ComboBoxAudioBitrate.Text
                    If ComboBoxSamples.Text = "Not Set" Then _Avc.AudioSamples = String.Empty Else _Avc.AudioSamples = ComboBoxSamples.Text

                    ' VideoCodec has no "Not Set" test and takes the combo-box text as it stands.
                    _Avc.VideoCodec = ComboBoxCodec.Text

                    ' Channels come only from a checked radio button; with neither checked
                    ' AudioChannels is left unassigned, and Stereo is tested second, so it decides
                    ' if both were checked.
                    If RadioButtonMono.Checked Then _Avc.AudioChannels = "1"
                    If RadioButtonStereo.Checked Then _Avc.AudioChannels = "2"

                    ' These flags are only ever switched on: an unchecked box leaves SameQuality
                    ' or Deinterlace at the new converter's starting value instead of writing
                    ' False.
                    If CheckBoxSameQuality.CheckState = CheckState.Checked Then _Avc.SameQuality = True
                    If CheckBoxDeInterlace.CheckState = CheckState.Checked Then _Avc.Deinterlace = True

                ' An empty format name stops here; the converter created above stays in _Avc with
                ' no source or destination, and ConvertMedia is never called.
                Case String.Empty

                    ' The second EnableControls argument follows _BatchConvert, so batch and
                    ' single-file runs report the same message and differ only in that flag.
                    If _BatchConvert Then
                        EnableControls(True, True, "Error: No format type has been defined.")
                    Else
                        EnableControls(True, False, "Error: No format type has been defined.")
                    End If
                    ' _EnableExit is set True on both error exits before returning.
                    _EnableExit = True
                    Exit Sub

                ' Any name not matched by a Case label ends here with the name quoted in the
                ' message, e.g. "MKV" produces "Error: MKV is not defined."
                Case Else

                    If _BatchConvert Then
                        EnableControls(True, True, "Error: " & formatType & " is not defined.")
                    Else
                        EnableControls(True, False, "Error: " & formatType & " is not defined.")
                    End If
                    _EnableExit = True
                    Exit Sub

            End Select
        End With

        'Set Avconv properties
        With _Avc
            ' Reached only when a Case matched, since both error branches Exit Sub; priority,
            ' source and destination are set after the format settings and before ConvertMedia, so
            ' all of them are in place when the conversion is started.
            .Priority = _Priority
            .SourceFile = _InputFile
            ' The destination is a folder and TextBoxOutputFileName.Text joined with a backslash,
            ' stored in both _OutputFile and the converter; e.g. _LastOpenFolder "C:\Media" and
            ' name "clip.mp4" give "C:\Media\clip.mp4".
            If _SaveToSourceFolder Then
                _OutputFile = _LastOpenFolder & "\" & TextBoxOutputFileName.Text   'Set destination file to source folder
                .DestinationFile = _OutputFile
            Else
                ' With _SaveToSourceFolder off the folder comes from TextBoxOutputFolder.Text
                ' instead of _LastOpenFolder; the file name part is the same text box in both
                ' branches.
                _OutputFile = TextBoxOutputFolder.Text & "\" & TextBoxOutputFileName.Text   'Save to destination folder
                .DestinationFile = _OutputFile
            End If
            ' ConvertMedia is called last, once per successful pass through ConvertFormat, after
            ' every setting above has been assigned.
            .ConvertMedia(False)
        End With
    End Sub

    ''' <summary>
    ''' Return true if file size is zero
    ''' </summary>
    ''' <param name="fileName">The file name and path</param>
    Private Shared Function IsZeroByteFile(ByVal fileName As String) As Boolean
        ' A path that does not exist skips this block and is reported as zero bytes, so a True
        ' result covers both a missing file and an empty one.
        If File.Exists(fileName) Then
            Dim info As New FileInfo(fileName)
            ' The length is read from a new FileInfo at the moment of the call, so it reflects the
            ' file's size on disk then.
            Return info.Length = 0
        End If
        ' Worked cases: a missing path returns True, an existing empty file returns True (Length
        ' 0), and a 2048-byte file returns False.
        Return True
    End Function

    ''' <summary>
    ''' Opens a file in the media player
    ''' </summary>
    Private Sub PlayFile(ByVal fileName As String, ByVal player As MediaPlayer)
        ' Stays empty unless a Catch below records an exception message; the Finally block uses it
        ' as its only signal to show an error.
        Dim errorString As String = String.Empty

        'Does file exist and is file size greater than 0?
        If File.Exists(fileName) And Not IsZeroByteFile(fileName) Then

            ' Reached only for an existing, non-empty file; otherwise the method returns without
            ' any message.
            Dim playerPath As String = String.Empty

            'Set player path
            Select Case player
                ' Each player value maps to one configured path field; the path is not checked
                ' here, so an empty or wrong path only surfaces when Process.Start fails.
                Case MediaPlayer.FlvPlayer
                    playerPath = _FLVPlayer
                Case MediaPlayer.Other
                    playerPath = _OtherPlayerPath
                Case MediaPlayer.QuickTime
                    playerPath = _QuickTimePath
                Case MediaPlayer.WindowsMedia
                    playerPath = _WindowsMediaPlayerPath
                Case MediaPlayer.Zune
                    playerPath = _ZunePlayerPath
                ' None, Unknown and any other value return silently, without starting a process or
                ' showing a message.
                Case MediaPlayer.None
                    Exit Sub
                Case MediaPlayer.Unknown
                    Exit Sub
                Case Else
                    Exit Sub
            End Select

            Try
                ' FileName is the player executable and the media path, wrapped in double quotes,
                ' is the argument, so a path such as C:\My Videos\a.mp4 reaches the player as one
                ' argument instead of splitting at the space.
                Dim startInfo As New ProcessStartInfo()

                'Set player to start
                startInfo.FileName = playerPath

                'Set file to start player with
                startInfo.Arguments = """" & fileName & """"

                'Open window normally
                startInfo.WindowStyle = ProcessWindowStyle.Normal

                'Play file in media player
                Process.Start(startInfo)

            Catch ex As System.ComponentModel.Win32Exception
                ' Process.Start raises Win32Exception when the player file cannot be started, e.g.
                ' a path to a missing executable; the message is kept for the Finally block rather
                ' than shown here.
                errorString = ex.Message
            Catch ex As System.ObjectDisposedException
                errorString = ex.Message
            Catch ex As System.InvalidOperationException
                ' Process.Start raises InvalidOperationException when no file name is given, which
                ' happens here if the selected player path field is empty.
                errorString = ex.Message
            Catch ex As ArgumentException
                ' Only these four exception types are caught; any other propagates to the caller,
                ' though the Finally block still runs first.
                errorString = ex.Message
            Finally
                ' Runs on success and failure alike; a message box appears only when a handler
                ' stored a non-empty message, with the application title as its caption.
                If Not String.IsNullOrEmpty(errorString) Then
                    MessageBox.Show("Unable to open folder: " & errorString, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End Try
        End If

    End Sub

#End Region


End Class
