''' <summary>
''' The audio editor: opens a sound file to play, cut and export it.
''' </summary>
Public Class frmEditAudio
    Inherits Form

    Private ReadOnly fileName As String

    Public Sub New(ByVal file As String)
        fileName = file
        Text = App.Name
        Icon = My.Resources.logo
        Size = New Size(700, 400)
        StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
