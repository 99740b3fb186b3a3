''' <summary>The rules the jobs rest on: extensions, sizes, byte counts, empty results.</summary>
Public Class RulesTests
    Inherits ProgramTest

    <Fact>
    Public Sub ExtensionIsNoneForNoFormatAndErrorForAnUnknownOne()
        Ui.Run(Sub()
                   ' An empty format gives "None" and a name not in the table gives "Error"; known
                   ' names map to their container, so NTSC-DV50 gives .avi.
                   Assert.Equal("None", Ui.Call("ReturnConversionExtension", ""))
                   Assert.Equal("Error", Ui.Call("ReturnConversionExtension", "Flash (Some Size)"))
                   Assert.Equal(".avi", Ui.Call("ReturnConversionExtension", "NTSC-DV50"))
                   Assert.Equal(".mpg", Ui.Call("ReturnConversionExtension", "MPEG1 (Input Size/Aspect Ratio)"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ByteCountsTakeTheLargestUnitBelowThem()
        Ui.Run(Sub()
                   ' A negative count gives an empty string, and counts below 1024 show as whole
                   ' bytes; 1536 is 1.5 × 1024, 5242880 is 5 × 1024², and 3221225472 is 3 × 1024³.
                   Assert.Equal("", Ui.Call("FormatBytes", -1L))
                   Assert.Equal("512 bytes", Ui.Call("FormatBytes", 512L))
                   ' The expected text is built with the same N2 format, so the check holds in any
                   ' culture.
                   Assert.Equal(String.Format("{0:N2} KB", 1.5), Ui.Call("FormatBytes", 1536L))
                   Assert.Equal(String.Format("{0:N2} MB", 5.0), Ui.Call("FormatBytes", 5242880L))
                   Assert.Equal(String.Format("{0:N2} GB", 3.0), Ui.Call("FormatBytes", 3221225472L))
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingOrEmptyResultCountsAsZeroBytes()
        Dim file As String = Path.Combine(Ui.Work, "result.mp4")
        Ui.Run(Sub()
                   ' A file that does not exist counts the same as one of zero length.
                   Assert.True(CBool(Ui.Call("IsZeroByteFile", file)))
                   IO.File.WriteAllText(file, "")
                   Assert.True(CBool(Ui.Call("IsZeroByteFile", file)))
                   IO.File.WriteAllText(file, "x")
                   Assert.False(CBool(Ui.Call("IsZeroByteFile", file)))
               End Sub)
    End Sub

    <Fact>
    Public Sub PlayerRulesIgnoreTheCaseOfTheExtension()
        Dim file As String = Ui.MakeClip(Path.Combine(Ui.Start(), "CLIP.FLV"))
        Ui.Run(Sub()
                   ' Upper-case .FLV still selects the FLV player and passes its support check.
                   Assert.Equal(MediaPlayer.FlvPlayer, Ui.Call("AutoSelectPlayer", file))
                   Assert.True(CBool(Ui.Call("IsFileSupported", file, MediaPlayer.FlvPlayer)))
               End Sub)
    End Sub

    <Fact>
    Public Sub OutputSizeFollowsTheChosenMultipleOrCustomSize()
        Ui.Start()
        Ui.Run(Sub()
                   ' At 1X the input size is returned unchanged; 1.5X gives 640 × 1.5 by 480 ×
                   ' 1.5, which is 960x720, and 2X gives 1280x960.
                   Assert.Equal("640x480", Ui.Call("SetSize", "640x480"))
                   Ui.Main.RadioButtonUse1Dot5InputSize.Checked = True
                   Assert.Equal("960x720", Ui.Call("SetSize", "640x480"))
                   Ui.Main.RadioButtonUse2XInputSize.Checked = True
                   Assert.Equal("1280x960", Ui.Call("SetSize", "640x480"))
                   Ui.Main.RadioButtonUseCustomSize.Checked = True
                   Ui.Main.NumericUpDownOutputWidth.Value = 320
                   Ui.Main.NumericUpDownOutputHeight.Value = 200
                   ' With the custom size chosen, the input size is ignored and the two numeric
                   ' boxes give the result.
                   Assert.Equal("320x200", Ui.Call("SetSize", "640x480"))
               End Sub)
    End Sub

End Class
