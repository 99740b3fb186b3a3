' Loading the form creates the converter, fills the caption and header from assembly info, and
' detects a 64-bit system and a Windows major version of 6 or more. It then fills the combo boxes,
' reads and applies settings, sets the volume and picks the output extension. _Initialized stays
' False throughout and becomes True only after the log opens.
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form


    Public WithEvents TextBoxOutputFileName As System.Windows.Forms.TextBox

    Private WithEvents _Avc As AudioVideoConverter

#Region "Initial"
    Public Sub Initial()
        Me.CheckBoxRecycleAfterConversion.Checked = True
    End Sub
#End Region

#Region "Initialized"
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Initialized = False

        _Avc = New AudioVideoConverter()

        MyPath = My.Application.Info.DirectoryPath
        Me.Text = My.Application.Info.Title & " Version " & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString
        Me.LabelHeader.Text = My.Application.Info.Title
        Me.LabelDescription.Text = My.Application.Info.Description

        'Check OS type 
        If Not String.IsNullOrEmpty(System.Environment.GetEnvironmentVariable("ProgramFiles(x86)")) Then
            ' A non-empty ProgramFiles(x86) variable is taken to mean 64-bit Windows.
            _Is64Bit = True
        End If

        If _Is64Bit = False Then
            Dim CurrentAssembly As System.Reflection.Assembly

            ' Exit For runs on the first pass whatever the test gives, so only the first loaded
            ' assembly is checked.
            For Each CurrentAssembly In My.Application.Info.LoadedAssemblies
                If CurrentAssembly.Location.ToLower.Contains("framework64") Then
                    _Is64Bit = True
                End If
                Exit For
            Next
        End If

        'Determine OS version
        If System.Environment.OSVersion.Version.Major >= 6 Then
            ' For example, major version 10 sets True and 5 sets False.
            _IsVista = True
        Else
            _IsVista = False
        End If

        LoadComboBoxes()
        GetSettings()
        ApplySettings()
        EnableComboBoxes()

        ' The trackbar throws if 255 is outside its Minimum to Maximum range.
        _AudioVolume = 255
        TrackBarVolume.Value = _AudioVolume

        ' The defined format wins when both flags are set, and if neither is set the extension
        ' keeps its earlier value.
        If _EnableDefinedFormat = True Then
            _OutputExtension = ReturnConversionExtension(ComboBoxDefinedFormat.Text)
        ElseIf _EnableStandardFormat = True Then
            _OutputExtension = ReturnConversionExtension(ComboBoxStandardFormat.Text)
        End If

        Log.OpenLog()
        _Initialized = True

    End Sub
#End Region

End Class
