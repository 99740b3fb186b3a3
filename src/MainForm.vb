' Declares the designer-managed half of the partial MainForm class and the private state the form
' keeps between events. The constructor runs InitializeComponent, and Dispose releases the
' components container. The WithEvents fields hold the audio, output-size, timing, byte-count,
' playback and option controls so Handles clauses can bind to them. The underscore fields cache
' conversion settings, player detection results, per-file and batch timing, and byte totals. The
' Imports make the shared members of Process, File, Path, Directory and the project's Methods and
' Statistics modules callable unqualified in this file.
Imports System.Diagnostics.Process
Imports System.IO.File
Imports System.IO.Path
Imports System.IO.Directory

Imports MagicVideoConverter.Methods
Imports MagicVideoConverter.Statistics
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
#Region "Designer"
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field below stays Nothing until InitializeComponent returns, so any code that
    ''' touches a control must run after this call, not in a field initializer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; on the finalizer path it is False,
        ' and other managed objects may already be collected, so they are left alone.
        If Disposing Then
            ' The container is created only when the designer adds a component that needs it, so
            ' it can be Nothing here and a direct Dispose call would then throw.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own handle and child controls are
        ' released even when Disposing is False.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, Handles clauses attach to whatever object the field holds, so assigning a
    ''' new control to one of these fields moves the handlers onto the new object.
    ''' </summary>
    Public WithEvents TimerEnableComboBoxes As System.Windows.Forms.Timer
    Public WithEvents RadioButtonStereo As System.Windows.Forms.RadioButton
    Public WithEvents RadioButtonMono As System.Windows.Forms.RadioButton
    Public WithEvents ComboBoxSamples As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxAudioBitrate As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxAudioCodec As System.Windows.Forms.ComboBox
    Public WithEvents LabelChannels As System.Windows.Forms.Label
    Public WithEvents LabelAudioSamples As System.Windows.Forms.Label
    ''' <summary>
    ''' OpenFileDialog1 has no WithEvents, so a Handles clause cannot bind to its events; a handler
    ''' for it would need AddHandler.
    ''' </summary>
    Public OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelOutputFileName As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSaveToSourceFolder As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuResetAllSettingsToDefaultValues As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxRecycleAfterConversion As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOpenOutputFolderAfterConversion As System.Windows.Forms.CheckBox
    Friend WithEvents LabelTotalElapsedTimeDescription As System.Windows.Forms.Label
    Friend WithEvents LabelTotalStartTimeDescription As System.Windows.Forms.Label
    Friend WithEvents LabelTotalEndTimeDescription As System.Windows.Forms.Label
    Friend WithEvents LabelTotalElapsedTime As System.Windows.Forms.Label
    Friend WithEvents LabelTotalStartTime As System.Windows.Forms.Label
    Friend WithEvents LabelTotalEndTime As System.Windows.Forms.Label
    Friend WithEvents LabelInputBytesDescription As System.Windows.Forms.Label
    Friend WithEvents LabelBytesPerSecond As System.Windows.Forms.Label
    Friend WithEvents LabelBytesPerSecondDescription As System.Windows.Forms.Label
    Friend WithEvents LabelInputBytes As System.Windows.Forms.Label
    Friend WithEvents LabelFileEndTime As System.Windows.Forms.Label
    Friend WithEvents LabelFileEndTimeDescription As System.Windows.Forms.Label
    Friend WithEvents LabelFileElapsedTime As System.Windows.Forms.Label
    Friend WithEvents LabelFileStartTime As System.Windows.Forms.Label
    Friend WithEvents LabelFileElapsedTimeDescription As System.Windows.Forms.Label
    Friend WithEvents LabelFileStartTimeDescription As System.Windows.Forms.Label
    ''' <summary>
    ''' TimerTime, TimerPlayback and TimerEnableComboBoxes are WinForms timers, so their Tick
    ''' handlers run on the UI thread and may update the labels directly.
    ''' </summary>
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents LabelOutputBytesDescription As System.Windows.Forms.Label
    Friend WithEvents LabelOutputBytes As System.Windows.Forms.Label
    Friend WithEvents LabelTotalBytesDescription As System.Windows.Forms.Label
    Friend WithEvents LabelTotalBytes As System.Windows.Forms.Label
    Friend WithEvents ToolStripProgressBarConversion As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabelSeparator As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabelIcon As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CheckBoxPlayAfterConversion As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonBrowse As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOutput As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonInput As System.Windows.Forms.RadioButton
    Friend WithEvents TimerPlayback As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ComboBoxStandardFormat As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonEnableStandardFormat As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonEnableDefinedFormat As System.Windows.Forms.RadioButton
    Friend WithEvents PanelOutputSize As System.Windows.Forms.Panel
    Friend WithEvents RadioButtonUse2XInputSize As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonUse1Dot5InputSize As System.Windows.Forms.RadioButton
    Friend WithEvents LabelOutputSize As System.Windows.Forms.Label
    Friend WithEvents LabelTimes As System.Windows.Forms.Label
    Friend WithEvents RadioButtonUse1XInputSize As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonUseCustomSize As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDownOutputHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownOutputWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrackBarVolume As System.Windows.Forms.TrackBar
    Friend WithEvents LabelVolume As System.Windows.Forms.Label
    Friend WithEvents PictureBoxNormalVolume As System.Windows.Forms.PictureBox
#End Region
    ''' <summary>
    ''' MyPath is the only field here without the underscore prefix.
    ''' </summary>
    Private MyPath As String
    Private _Aspect As String
    Private _AudioBitrate As Integer
    Private _AudioCodec As String
    Private _AutoSelectPlayer As Boolean
    Private _AudioVolume As Integer
    Private _BatchConvert As Boolean
    Private _Bitrate As Integer
    ''' <summary>
    ''' _Cancelled starts False, like every Boolean below without an initializer.
    ''' </summary>
    Private _Cancelled As Boolean
    Private _Codec As String
    ''' <summary>
    ''' _Completed starts True, so before the first conversion the form reads as idle and not
    ''' mid-job.
    ''' </summary>
    Private _Completed As Boolean = True
    Private _Convert As String
    Private _DefaultPlayer As MediaPlayer
    Private _DeInterlace As Boolean
    ''' <summary>
    ''' _EnableExit starts True, so the form can close before any conversion has begun.
    ''' </summary>
    Private _EnableExit As Boolean = True
    Private _EnableDefinedFormat As Boolean
    Private _EnableStandardFormat As Boolean
    Private _EstimateFactor As Double
    Private _Extension As String
    ''' <summary>
    ''' Byte counts are Long because Integer tops out near 2 GB and would overflow on large video
    ''' files or batch totals.
    ''' </summary>
    Private _FileBytes As Long
    ''' <summary>
    ''' A TimeSpan field starts at zero and a DateTime field at DateTime.MinValue, so elapsed and
    ''' end times read as zero or MinValue until a conversion sets them.
    ''' </summary>
    Private _FileElapsedTime As TimeSpan
    Private _FileFormattedElapsedTime As String
    Private _FileEndTime As DateTime
    Private _FileStartTime As DateTime
    Private _FLVPlayer As String
    Private _FlvPlayerPresent As Boolean
    Private _FrameRate As Single
    Private _Initialized As Boolean
    Private _InputFile As String
    Private _Is64Bit As Boolean
    Private _IsVista As Boolean
    Private _LastOpenFolder As String
    Private _LastPlaybackFolder As String
    Private _LastSaveFolder As String
    Private _Mono As Boolean
    Private _OpenOutputFolderAfterConversion As Boolean
    Private _OtherPlayerPath As String
    Private _OtherPlayerPresent As Boolean
    Private _OutputExtension As String
    Private _OutputFile As String
    Private _OutputFileBytes As Long
    ''' <summary>
    ''' Height and width are Decimal, the type of NumericUpDown.Value, so values pass between these
    ''' fields and the two size controls without conversion.
    ''' </summary>
    Private _OutputHeight As Decimal
    Private _OutputWidth As Decimal
    Private _PlaybackFile As String
    Private _PlayFileAfterConversion As Boolean
    Private _Priority As String
    Private _Quality As Boolean
    Private _QuickTimePath As String
    Private _QuickTimePlayerPresent As Boolean
    Private _RecycleInputFileAfterConversion As Boolean
    Private _Samples As Integer
    Private _SaveToSourceFolder As Boolean
    ''' <summary>
    ''' Size is a structure, so _Size starts as 0 by 0 and is never Nothing.
    ''' </summary>
    Private _Size As System.Drawing.Size
    Private _Stereo As Boolean
    Private _TotalInputBytes As Long
    Private _TotalElapsedTime As TimeSpan
    Private _TotalFormattedElapsedTime As String
    Private _TotalEndTime As DateTime
    Private _TotalOutputBytes As Long
    Private _TotalStartTime As DateTime
    Private _Use1XInputSize As Boolean
    Private _Use1Dot5XInputSize As Boolean
    Private _Use2XInputSize As Boolean
    Private _UseCustomSize As Boolean
    Private _WindowsMediaPlayerPath As String
    Private _WindowsMediaPlayerPresent As Boolean
    Private _ZunePlayerPath As String
    Private _ZunePlayerPresent As Boolean

    ''' <summary>
    ''' DemoVersion starts True and nothing in this file changes it.
    ''' </summary>
    Private DemoVersion As Boolean = True
    ''' <summary>
    ''' FileNameAdd is held as the text "-1", not as a number.
    ''' </summary>
    Private FileNameAdd As String = "-1"

End Class
