' Runs ffmpeg.exe from the program's own folder to convert one media file, driven by a set of
' string and flag settings. A caller fills the properties and calls ConvertMedia, which checks the
' files with CheckFiles, turns each non-empty setting into an ffmpeg option and hands the argument
' string to ProcessCommand. ProcessCommand starts the encoder hidden, applies Priority and starts
' the 500 ms timer taken from MainForm. Each Tick raises Converting while the encoder runs; once
' it exits, the tick logs the result, may recycle the source, raises Complete and clears most
' settings. Failures before the encoder starts are reported through ErrorState instead of
' Complete, and CancelConvert kills the encoder and raises Complete.
Imports System.ComponentModel
Imports System.EventArgs
Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports System.Windows.Forms.Timer

Public Class AudioVideoConverter

    ''' <summary>
    ''' The encoder beside the program, which ProcessCommand starts.
    ''' </summary>
    Private Const FFMPEG As String = "ffmpeg.exe"
    ''' <summary>
    ''' Declared WithEvents, so assigning it in the constructor hooks TimerConvert_Tick to that
    ''' timer; if the assignment fails it stays Nothing and no tick ever reaches this instance.
    ''' </summary>
    Private WithEvents TimerConvert As Timer
    Private _AudioBitrate As String
    Private _AudioChannels As String
    Private _AudioCodec As String
    Private _AudioFourCCTag As String
    Private _AudioSamples As String
    Private _AudioVolume As String
    Private _DeInterlace As Boolean
    Private _DestinationFile As String
    ''' <summary>
    ''' The encoder started by ProcessCommand; Nothing before the first start, after CancelConvert
    ''' and after a normal finish, which is what TimerConvert_Tick and EncoderRunning test for.
    ''' </summary>
    Private _FfmpegProcess As Process
    Private _ForceFormat As String
    Private _GroupOfPictureSize As String
    Private _MaxVideoBitrate As String
    Private _Priority As String
    ''' <summary>
    ''' Tick counter reported through Converting; it starts at 0, is never reset when a conversion
    ''' ends, and so carries over into the next conversion.
    ''' </summary>
    Private _Progress As Integer
    Private _RateControlBuffer As String
    Private _SameQuality As Boolean
    Private _SourceFile As String
    Private _TargetFormat As String
    Private _VideoAspectRatio As String
    Private _VideoBitrate As String
    Private _VideoBitrateTolerance As String
    Private _VideoCodec As String
    Private _VideoFourCCTag As String
    Private _VideoFrameRate As String
    Private _VideoQuantiserScale As String
    Private _VideoSize As String
    ''' <summary>
    ''' Set to True here and never changed in this class, so ConvertMedia always takes the branch
    ''' that adds the -t 120 prefix.
    ''' </summary>
    Private DemoVersion As Boolean = True

#Region "Event Declarations"

    ''' <summary>
    ''' Raised every 500 ms while the encoder runs, and once more with 100 when it has exited.
    ''' </summary>
    Public Event Converting As EventHandler(Of ConvertingEventArgs)
    ''' <summary>
    ''' Raised with True on every end path: normal exit, CancelConvert, and the
    ''' InvalidOperationException path of the tick.
    ''' </summary>
    Public Event Complete As EventHandler(Of CompleteEventArgs)
    ''' <summary>
    ''' Raised only before or while starting the encoder, from CheckFiles and ProcessCommand; no
    ''' Complete follows it, because the timer has not been started.
    ''' </summary>
    Public Event ErrorState As EventHandler(Of ErrorStateEventArgs)

#End Region

    Sub New()
        Dim exceptionMessage As String = ""
        Try
            ' TimerConvert now refers to the same Timer object as MainForm.TimerConvert, so the
            ' interval and Start/Stop calls made here act on the form's timer.
            TimerConvert = MainForm.TimerConvert
        Catch wex As ObjectDisposedException
            exceptionMessage = wex.Message
        Catch iex As InvalidOperationException
            exceptionMessage = iex.Message
        Catch mex As MissingMemberException
            exceptionMessage = mex.Message
        Catch membex As MemberAccessException
            exceptionMessage = membex.Message
        Catch secureex As System.Security.SecurityException
            exceptionMessage = secureex.Message
        Catch authorizeex As UnauthorizedAccessException
            exceptionMessage = authorizeex.Message
        Catch ex As Win32Exception
            exceptionMessage = ex.Message
        Finally
            ' Each catch only records the message, so a failure is logged once and construction
            ' still succeeds, leaving TimerConvert as Nothing.
            If Not String.IsNullOrEmpty(exceptionMessage) Then
                Log.AppendLog("AudioVideoConverter - Constructor: " & exceptionMessage)
            End If
        End Try
    End Sub

    Public Sub Dispose()
        If TimerConvert IsNot Nothing Then
            ' Because the timer is the object shared with MainForm, disposing it here disposes the
            ' form's timer as well.
            TimerConvert.Dispose()
        End If

        'Explicitly state method
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' Passed as -vol; unlike most settings, this one and Priority keep their values after a
    ''' conversion finishes.
    ''' </summary>
    Public Property AudioVolume As String
        Get
            Return _AudioVolume
        End Get
        Set(value As String)
            _AudioVolume = value
        End Set
    End Property

    Public Property RateControlBuffer As String
        Get
            Return _RateControlBuffer
        End Get
        Set(value As String)
            _RateControlBuffer = value
        End Set
    End Property

    Public Property VideoBitrateTolerance As String
        Get
            Return _VideoBitrateTolerance
        End Get
        Set(value As String)
            _VideoBitrateTolerance = value
        End Set
    End Property

    Public Property TargetFormat As String
        Get
            Return _TargetFormat
        End Get
        Set(value As String)
            _TargetFormat = value
        End Set
    End Property

    Public Property GroupOfPictureSize As String
        Get
            Return _GroupOfPictureSize
        End Get
        Set(value As String)
            _GroupOfPictureSize = value
        End Set
    End Property

    Public Property VideoQuantizerScale As String
        Get
            Return _VideoQuantiserScale
        End Get
        Set(value As String)
            _VideoQuantiserScale = value
        End Set
    End Property

    Public Property MaxVideoBitrate As String
        Get
            Return _MaxVideoBitrate
        End Get
        Set(value As String)
            _MaxVideoBitrate = value
        End Set
    End Property

    Public Property SourceFile As String
        Get
            Return _SourceFile
        End Get
        Set(value As String)
            _SourceFile = value
        End Set
    End Property

    Public Property DestinationFile As String
        Get
            Return _DestinationFile
        End Get
        Set(value As String)
            _DestinationFile = value
        End Set
    End Property

    Public Property Deinterlace As Boolean
        Get
            Return _DeInterlace
        End Get
        Set(value As Boolean)
            _DeInterlace = value
        End Set
    End Property

    Public Property SameQuality As Boolean
        Get
            Return _SameQuality
        End Get
        Set(value As Boolean)
            _SameQuality = value
        End Set
    End Property

    Public Property VideoSize As String
        Get
            Return _VideoSize
        End Get
        Set(value As String)
            _VideoSize = value
        End Set
    End Property

    Public Property VideoBitrate As String
        Get
            Return _VideoBitrate
        End Get
        Set(value As String)
            _VideoBitrate = value
        End Set
    End Property

    Public Property VideoFrameRate As String
        Get
            Return _VideoFrameRate
        End Get
        Set(value As String)
            _VideoFrameRate = value
        End Set
    End Property

    Public Property VideoCodec As String
        Get
            Return _VideoCodec
        End Get
        Set(value As String)
            _VideoCodec = value
        End Set
    End Property

    Public Property VideoFourCCTag As String
        Get
            Return _VideoFourCCTag
        End Get
        Set(value As String)
            _VideoFourCCTag = value
        End Set
    End Property

    Public Property VideoAspectRatio As String
        Get
            Return _VideoAspectRatio
        End Get
        Set(value As String)
            _VideoAspectRatio = value
        End Set
    End Property

    Public Property ForceFormat As String
        Get
            Return _ForceFormat
        End Get
        Set(value As String)
            _ForceFormat = value
        End Set
    End Property

    Public Property AudioBitrate As String
        Get
            Return _AudioBitrate
        End Get
        Set(value As String)
            _AudioBitrate = value
        End Set
    End Property

    Public Property AudioCodec As String
        Get
            Return _AudioCodec
        End Get
        Set(value As String)
            _AudioCodec = value
        End Set
    End Property

    Public Property AudioFourCCTag As String
        Get
            Return _AudioFourCCTag
        End Get
        Set(value As String)
            _AudioFourCCTag = value
        End Set
    End Property

    Public Property AudioSamples As String
        Get
            Return _AudioSamples
        End Get
        Set(value As String)
            _AudioSamples = value
        End Set
    End Property

    Public Property AudioChannels As String
        Get
            Return _AudioChannels
        End Get
        Set(value As String)
            _AudioChannels = value
        End Set
    End Property

    ''' <summary>
    ''' True while the encoder this instance started is still running.
    ''' </summary>
    Public ReadOnly Property EncoderRunning As Boolean
        Get
            ' AndAlso keeps HasExited from being read when no encoder has been started or the last
            ' one has been released.
            Return _FfmpegProcess IsNot Nothing AndAlso Not _FfmpegProcess.HasExited
        End Get
    End Property

    Public Property Priority As String
        Get
            Return _Priority
        End Get
        Set(value As String)
            _Priority = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the argument string in a fixed order: optional -t prefix and input, each non-empty
    ''' option, then the quoted destination. For example, with VideoCodec "mpeg4", AudioBitrate
    ''' "128k", source in.avi and destination out.mp4, the result is " -t 120 -i  "in.avi" -vcodec
    ''' mpeg4 -ab 128k "out.mp4"". Option values are inserted without quotes, so each must be a
    ''' single token.
    ''' </summary>
    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Unrestricted:=True)> Public Sub ConvertMedia(ByVal overwrite As Boolean)
        ' Check for valid files
        If Not CheckFiles() Then Exit Sub

        ' Initialize command string
        Dim ffmpegCommand As String
        Dim commandBuilder As New StringBuilder

        ' Indicates a trial version with a two minute time limit.
        If DemoVersion Then
            ' The source path is wrapped in double quotes so a path with spaces stays one
            ' argument.
            commandBuilder.Append(" -t 120" & " -i  " & """" & _SourceFile & """" & " ")
        Else
            commandBuilder.Append(" -i  " & """" & _SourceFile & """" & " ")
        End If

        If overwrite Then
        End If

        ' Each option ends with a trailing space so the next option, or the destination, is
        ' separated from it; Nothing and "" are both treated as unset.
        If Not String.IsNullOrEmpty(_VideoBitrate) Then
            commandBuilder.Append("-b " & _VideoBitrate & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoFrameRate) Then
            commandBuilder.Append("-r " & _VideoFrameRate & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoSize) Then
            commandBuilder.Append("-s " & _VideoSize & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoCodec) Then
            commandBuilder.Append("-vcodec " & _VideoCodec & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoFourCCTag) Then
            commandBuilder.Append("-vtag " & _VideoFourCCTag & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoAspectRatio) Then
            commandBuilder.Append("-aspect " & _VideoAspectRatio & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoBitrateTolerance) Then
            commandBuilder.Append("-bt " & _VideoBitrateTolerance & " ")
        End If

        If Not String.IsNullOrEmpty(_ForceFormat) Then
            commandBuilder.Append("-f " & _ForceFormat & " ")
        End If

        If Not String.IsNullOrEmpty(_TargetFormat) Then
            commandBuilder.Append("-target " & _TargetFormat & " ")
        End If

        If Not String.IsNullOrEmpty(_RateControlBuffer) Then
            commandBuilder.Append("-bufsize " & _RateControlBuffer & " ")
        End If

        If Not String.IsNullOrEmpty(_GroupOfPictureSize) Then
            commandBuilder.Append("-g " & _GroupOfPictureSize & " ")
        End If

        If Not String.IsNullOrEmpty(_VideoQuantiserScale) Then
            commandBuilder.Append("-qscale " & _VideoQuantiserScale & " ")
        End If

        If Not String.IsNullOrEmpty(_MaxVideoBitrate) Then
            commandBuilder.Append("-maxrate " & _MaxVideoBitrate & " ")
        End If

        ' Flag options take no value; they are written only when True.
        If _DeInterlace Then
            commandBuilder.Append("-deinterlace ")
        End If

        If _SameQuality Then
            commandBuilder.Append("-sameq ")
        End If

        If Not String.IsNullOrEmpty(_AudioCodec) Then
            commandBuilder.Append("-acodec " & _AudioCodec & " ")
        End If

        If Not String.IsNullOrEmpty(_AudioFourCCTag) Then
            commandBuilder.Append("-atag " & _AudioFourCCTag & " ")
        End If

        If Not String.IsNullOrEmpty(_AudioBitrate) Then
            commandBuilder.Append("-ab " & _AudioBitrate & " ")
        End If

        If Not String.IsNullOrEmpty(_AudioSamples) Then
            commandBuilder.Append("-ar " & _AudioSamples & " ")
        End If

        If Not String.IsNullOrEmpty(_AudioChannels) Then
            commandBuilder.Append("-ac " & _AudioChannels & " ")
        End If

        If Not String.IsNullOrEmpty(_AudioVolume) Then
            commandBuilder.Append("-vol " & _AudioVolume & " ")
        End If

        ' The destination goes last because ffmpeg applies the options before an output filename
        ' to that output.
        commandBuilder.Append("""" & _DestinationFile & """")

        ' Fill command string with commands
        ffmpegCommand = commandBuilder.ToString

        ' Convert media files
        ProcessCommand(ffmpegCommand)
    End Sub

    Public Sub DoNothing()
    End Sub

    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Unrestricted:=True)> Public Sub CancelConvert()
        ' Cancel a current conversion
        Try
            ' The catch also absorbs the case where TimerConvert is Nothing because the
            ' constructor could not get the shared timer.
            TimerConvert.Stop()
        Catch ex As Exception
        End Try

        ' End the encoder this instance started, so it stops writing the output
        If _FfmpegProcess IsNot Nothing Then
            Try
                ' Kill throws if the encoder has already exited; that is ignored so the process
                ' object is still released below.
                _FfmpegProcess.Kill()
            Catch ex As Exception
            End Try
            _FfmpegProcess.Dispose()
            _FfmpegProcess = Nothing
        End If

        ' Complete carries True here too, so a handler cannot tell a cancel from a finished
        ' conversion by this argument; settings are not cleared on this path, unlike a normal
        ' finish.
        RaiseEvent Complete(Me, New CompleteEventArgs(True))

    End Sub

    ''' <summary>
    ''' Starts ffmpeg with the arguments built by ConvertMedia, then hands monitoring over to the
    ''' timer. Any listed exception raises ErrorState with its message, and the timer is then not
    ''' started.
    ''' </summary>
    Private Sub ProcessCommand(ByVal arguments As String)
        ' Method to start a process with the given arguments set by ConvertMedia() sub
        Dim psInfo As New ProcessStartInfo

        Try
            ' Call ffmpeg and set arguments and hide window
            psInfo.FileName = (My.Application.Info.DirectoryPath & "\" & FFMPEG)
            psInfo.Arguments = arguments
            psInfo.WindowStyle = ProcessWindowStyle.Hidden
            ' Start ffmpeg process
            _FfmpegProcess = Process.Start(psInfo)

            ' Check for valid priority
            If _FfmpegProcess.HasExited = False And Not String.IsNullOrEmpty(_Priority) Then
                ' Set it, because we can
                SetPriority(_Priority, _FfmpegProcess)
            End If

            ' Start timer (Has a nice tick event)
            TimerConvert.Interval = 500
            ' From here on, TimerConvert_Tick checks the encoder every 500 ms until it exits or is
            ' cancelled.
            TimerConvert.Start()

        Catch ex As ObjectDisposedException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ex As InvalidOperationException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ex As Win32Exception
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ex As InvalidCastException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ex As ArgumentException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ex As IOException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ex As FormatException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in order: the encoder file, then the source, then the destination. The first
    ''' failure raises ErrorState with its message and returns False.
    ''' </summary>
    Private Function CheckFiles() As Boolean
        ' Method to check source, destination filenames and ffmpeg.exe -They exist; False when one is missing
        Try
            If Not File.Exists(My.Application.Info.DirectoryPath & "\" & FFMPEG) Then
                Throw New IOException("Unable to locate ffmpeg.exe")
            End If

            ' Or evaluates both sides, which is harmless because File.Exists returns False for
            ' Nothing or an empty path; an empty name and a missing file give the same message.
            If String.IsNullOrEmpty(_SourceFile) Or Not File.Exists(_SourceFile) Then
                Throw New ArgumentException("No source filename defined")
            End If

            ' Only the destination name is required; whether that file already exists is not
            ' checked.
            If String.IsNullOrEmpty(_DestinationFile) Then
                Throw New ArgumentException("No destination filename defined")
            End If
            Return True
        Catch ex As ArgumentException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ex.Message))
        Catch ioex As IOException
            RaiseEvent ErrorState(Me, New ErrorStateEventArgs(True, ioex.Message))
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Maps the four accepted names onto ProcessPriorityClass; any other string leaves the process
    ''' priority unchanged and logs nothing. Errors are logged rather than raised, because the
    ''' conversion itself has already started.
    ''' </summary>
    <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.LinkDemand, Unrestricted:=True)> Friend Shared Sub SetPriority(ByVal priority As String, ByVal myProcess As Process)
        Dim exceptionMessage As String = ""
        Try
            Select Case priority
                Case "BelowNormal"
                    myProcess.PriorityClass = ProcessPriorityClass.BelowNormal
                Case "Normal"
                    myProcess.PriorityClass = ProcessPriorityClass.Normal
                Case "AboveNormal"
                    myProcess.PriorityClass = ProcessPriorityClass.AboveNormal
                Case "High"
                    myProcess.PriorityClass = ProcessPriorityClass.High
            End Select
        Catch win32ex As Win32Exception
            exceptionMessage = win32ex.Message
        Catch notsupported As PlatformNotSupportedException
            exceptionMessage = notsupported.Message
        Catch nse As NotSupportedException
            exceptionMessage = nse.Message
        Catch iex As InvalidOperationException
            exceptionMessage = iex.Message
        Catch e As InvalidEnumArgumentException
            exceptionMessage = e.Message
        Finally
            If Not String.IsNullOrEmpty(exceptionMessage) Then
                Log.AppendLog("SetPriority (AudioVideoConverter): " & exceptionMessage)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Picks the largest unit the value reaches and shows two decimals in the current culture: 1536
    ''' gives "1.50 KB", 5242880 gives "5.00 MB", 500 gives "500 bytes", and a negative value gives
    ''' "".
    ''' </summary>
    Private Shared Function FormatBytes(ByVal bytes As Long) As String
        ' Method correctly formats byte units
        Dim conversion As Double

        ' 1073741824 is 1024^3; the lower branches use 1024^2 and 1024 with upper bounds one below
        ' the next unit, so every non-negative Long falls into exactly one branch.
        If bytes >= 1073741824 Then
            conversion = bytes / 1073741824
            Return String.Format("{0:N2}", conversion) & " GB"
        ElseIf bytes >= 1048576 And bytes <= 1073741823 Then
            conversion = bytes / 1048576
            Return String.Format("{0:N2}", conversion) & " MB"
        ElseIf bytes >= 1024 And bytes <= 1048575 Then
            conversion = bytes / 1024
            Return String.Format("{0:N2}", conversion) & " KB"
        ElseIf bytes >= 0 And bytes <= 1023 Then
            Return String.Format("{0:N0}", bytes) & " bytes"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Runs every 500 ms once a conversion has started, until the encoder this instance started has
    ''' exited or an InvalidOperationException is hit. An instance with no running conversion does
    ''' nothing, though the timer it shares with MainForm ticks for the next one.
    ''' </summary>
    Private Sub TimerConvert_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerConvert.Tick
        'Timer method checks whether the process is still running and notifies main form for progress update
        If _FfmpegProcess Is Nothing Then Exit Sub

        ' Converting carries a cycling counter, not a measured percentage, because ffmpeg output
        ' is not read here.
        Try
            ' Only the encoder started here is watched, so other ffmpeg processes on the machine
            ' do not hold up the end of this conversion.
            If Not _FfmpegProcess.HasExited Then
                ' Counts 1..100 and then wraps to 0. From a fresh instance the first tick reports
                ' 1, the tick after about 50 s reports 100, and the next reports 0.
                _Progress += 1

                If _Progress > 100 Then
                    _Progress = 0
                End If

                ' Conversion is in progress
                RaiseEvent Converting(Me, New ConvertingEventArgs(_Progress))

            ElseIf Not String.IsNullOrEmpty(_DestinationFile) Then
                ' A missing destination writes no log line, but Converting(100) and Complete are
                ' still raised below.
                If File.Exists(_DestinationFile) Then
                    Dim newfile As New FileInfo(_DestinationFile)
                    ' An output of zero length is treated as a failure; a non-empty output counts
                    ' as success.
                    If newfile.Length > 0 Then
                        ' The size in this line comes from MainForm.OutputFileBytes, not from
                        ' newfile.Length measured here.
                        Log.AppendLog("Conversion complete for " & """" & GetFileName(_SourceFile) & ", " & FormatBytes(MainForm.OutputFileBytes) & ", Time: " & MainForm.FileFormattedElapsedTime)

                        Dim exceptionMsg As String = ""
                        ' The source is recycled only when the setting is on and the output was
                        ' non-empty; on a failed conversion the input stays in place.
                        If My.Settings.RecycleInputFileAfterConversion Then
                            Try
                                ' OnlyErrorDialogs can show an error dialog, and the user
                                ' cancelling it surfaces as OperationCanceledException, caught
                                ' below.
                                My.Computer.FileSystem.DeleteFile(_SourceFile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                                Log.AppendLog("Recycled File: " & GetFileName(_SourceFile) & ".")
                            Catch fnfex As FileNotFoundException
                                exceptionMsg = fnfex.Message
                            Catch argex As ArgumentException
                                exceptionMsg = argex.Message
                            Catch pathex As PathTooLongException
                                exceptionMsg = pathex.Message
                            Catch notsupportedex As NotSupportedException
                                exceptionMsg = notsupportedex.Message
                            Catch ioex As IOException
                                exceptionMsg = ioex.Message
                            Catch secex As Security.SecurityException
                                exceptionMsg = secex.Message
                            Catch authex As UnauthorizedAccessException
                                exceptionMsg = authex.Message
                            Catch opcanceledex As OperationCanceledException
                                exceptionMsg = opcanceledex.Message
                            Finally
                                ' Recycle failures are only logged; the conversion still ends
                                ' normally with Complete.
                                If Not String.IsNullOrEmpty(exceptionMsg) Then
                                    Log.AppendLog("Unable to recycle input file (" & GetFileName(_SourceFile) & ": " & exceptionMsg)
                                End If
                            End Try
                        End If
                    Else
                        ' Destination file is present but invalid.
                        Log.AppendLog("Conversion failed for " & """" & GetFileName(_SourceFile) & ".")
                    End If
                End If

                ' Converting(100) is raised before Complete so a progress display reaches its end
                ' before completion handlers run.
                RaiseEvent Converting(Me, New ConvertingEventArgs(100))
                RaiseEvent Complete(Me, New CompleteEventArgs(True))

                ' Stop the timer
                TimerConvert.Stop()

                ' Reset everything back to default values, ready for next process or settings change
                _SourceFile = ""
                _DestinationFile = ""
                _VideoBitrate = ""
                _VideoFrameRate = ""
                _VideoSize = ""
                _VideoCodec = ""
                _VideoFourCCTag = ""
                _VideoAspectRatio = ""
                _ForceFormat = ""
                _RateControlBuffer = ""
                _GroupOfPictureSize = ""
                _VideoQuantiserScale = ""
                _VideoBitrateTolerance = ""
                _MaxVideoBitrate = ""
                _AudioCodec = ""
                _AudioFourCCTag = ""
                _AudioBitrate = ""
                _AudioSamples = ""
                _AudioChannels = ""
                _DeInterlace = False
                _SameQuality = False
                ' Releasing the process and setting it to Nothing makes later ticks exit at the
                ' first check and makes EncoderRunning False.
                If _FfmpegProcess IsNot Nothing Then _FfmpegProcess.Dispose()
                _FfmpegProcess = Nothing
            End If
            ' Process has not yet been created, hence do wait.
        Catch argex As ArgumentException
            ' State is left unchanged and the timer keeps running, so the next tick repeats the
            ' same checks.
            Exit Sub
        Catch ioperationex As InvalidOperationException
            ' Ends the conversion from the caller's point of view, but unlike a normal finish it
            ' keeps the settings and the process reference.
            Log.AppendLog("Unable to complete conversion: " & ioperationex.Message)
            RaiseEvent Complete(Me, New CompleteEventArgs(True))
            TimerConvert.Stop()
            Exit Sub
        End Try

    End Sub

End Class

''' <summary>
''' Carries the counter from TimerConvert_Tick: 0 to 100 while the encoder runs, and exactly 100 on
''' the tick that finishes.
''' </summary>
Public Class ConvertingEventArgs

    Inherits System.EventArgs

#Region "Private Variables"
    Private _Progress As Integer
#End Region

    Sub New(ByVal progress As Integer)
        _Progress = progress
    End Sub

    Public Property Progress() As Integer
        Get
            Return _Progress
        End Get
        Set(ByVal value As Integer)
            _Progress = value
        End Set
    End Property

End Class

''' <summary>
''' Every raise in AudioVideoConverter passes True, including for cancel and failed output.
''' </summary>
Public Class CompleteEventArgs

    Inherits System.EventArgs

#Region "Private Variables"
    Private _Complete As Boolean
#End Region

    Sub New(ByVal complete As Boolean)
        _Complete = complete
    End Sub

    Public Property Complete() As Boolean
        Get
            Return _Complete
        End Get
        Set(ByVal value As Boolean)
            _Complete = value
        End Set
    End Property

End Class

''' <summary>
''' AudioVideoConverter always passes True with the exception's message, and raises it only from
''' CheckFiles and ProcessCommand.
''' </summary>
Public Class ErrorStateEventArgs

    Inherits System.EventArgs

#Region "Private Variables"
    Private _ErrorState As Boolean
    Private _ErrorMessage As String
#End Region

    Sub New(ByVal errorState As Boolean, ByVal errorMessage As String)
        _ErrorState = errorState
        _ErrorMessage = errorMessage
    End Sub

    Public Property ErrorState() As Boolean
        Get
            Return _ErrorState
        End Get
        Set(ByVal value As Boolean)
            _ErrorState = value
        End Set
    End Property

    Public Property ErrorMessage() As String
        Get
            Return _ErrorMessage
        End Get
        Set(ByVal value As String)
            _ErrorMessage = value
        End Set
    End Property

End Class
