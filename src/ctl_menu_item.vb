''' <summary>
''' An entry of a convert item's audio or subtitle menu. EventType tells what choosing it does, so
''' the entry can be retranslated and handled without comparing its text.
''' </summary>
Public Class ctl_menu_item
    Inherits ToolStripMenuItem

    Public Enum ToolStripMenuItemEventType
        ''' <summary>"No audio" in the audio menu, "No subtitle" in the subtitle menu.</summary>
        audio_no
        ''' <summary>"Add subtitle": choose a subtitle file.</summary>
        audio_subtitle
        ''' <summary>One audio stream of the file; Tag holds its index.</summary>
        audio_item
    End Enum

    Public Property EventType As ToolStripMenuItemEventType = ToolStripMenuItemEventType.audio_item

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal text As String, ByVal eventType As ToolStripMenuItemEventType)
        MyBase.New(text)
        Me.EventType = eventType
    End Sub
End Class
