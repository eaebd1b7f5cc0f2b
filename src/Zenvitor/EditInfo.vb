Namespace Zenvitor

    ''' <summary>
    ''' The crop rectangle of a convert item, in pixels of the source video. The player's crop
    ''' overlay fills it and the converter applies it when Enabled is set.
    ''' </summary>
    Public Class CropInfo
        Public Property Enabled As Boolean = False
        Public Property Width As Integer = 0
        Public Property Height As Integer = 0
        Public Property Left As Integer = 0
        Public Property Top As Integer = 0
    End Class

    ''' <summary>
    ''' The part of a convert item that is converted, in seconds from the start of the file.
    ''' </summary>
    Public Class TrimInfo
        Public Property Enabled As Boolean = False
        Public Property StartTime As Double = 0
        Public Property EndTime As Double = 0
    End Class

    ''' <summary>
    ''' Picture settings from -90 to 90 (0 leaves the picture as it is) and the audio delay in
    ''' seconds, as the video editor sets them.
    ''' </summary>
    Public Class EffectInfo
        Public Property Enabled As Boolean = False
        Public Property Contrast As Integer = 0
        Public Property Brightness As Integer = 0
        Public Property Saturation As Integer = 0
        Public Property AudioDelay As Double = 0
    End Class

    ''' <summary>
    ''' The subtitle burned into the output: a subtitle file, or with UseSubtitleID the file's own
    ''' subtitle track SubtitleID. Encoding holds the code page digits (for example "1252").
    ''' </summary>
    Public Class SubtitleInfo
        Public Property Enabled As Boolean = False
        Public Property SubtitleFile As String = ""
        Public Property UseSubtitleID As Boolean = False
        Public Property SubtitleID As Integer = 0
        Public Property Encoding As String = ""
        Public Property FontName As String = ""
        Public Property FontPath As String = ""
        Public Property Size As Double = 0
        Public Property Delay As Double = 0
        Public Property Pos As Integer = 100
    End Class

    ''' <summary>
    ''' The audio of a convert item: with Enabled False the output has no sound, otherwise it takes
    ''' the audio stream AudioID (0 for the first).
    ''' </summary>
    Public Class AudioInfo
        Public Property Enabled As Boolean = True
        Public Property AudioID As Integer = 0
    End Class

End Namespace
