''' <summary>
''' Font fix-up for a control tree (ctl_VideoDownload.Init calls it). Off Windows nothing needs
''' fixing: the designer font is kept, so Fix leaves the controls as they are.
''' </summary>
Public NotInheritable Class FormFontFixer
    Private Sub New()
    End Sub

    Public Shared Sub Fix(ByVal c As Control)
    End Sub
End Class
