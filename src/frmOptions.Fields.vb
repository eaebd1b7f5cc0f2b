' Declares a WithEvents recorder field, so Handles clauses can receive its events, and a public
' Boolean property.
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    Public WithEvents asr As AudioSoundRecorder.AudioSoundRecorder

    Public Property needRegisterHotkeys As Boolean

End Class
