''' <summary>
''' The players a file can be opened in; None means no suitable player was found.
''' </summary>
Public Enum MediaPlayer
    None
    FlvPlayer
    Other
    QuickTime
    WindowsMedia
    Zune
    Unknown
End Enum
