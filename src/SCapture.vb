''' <summary>
''' Screenshots of the primary screen.
''' </summary>
Public Class SCapture
    Public Shared Function FullScreen(ByVal withCursor As Boolean) As Image
        Dim bounds As Rectangle = Screen.PrimaryScreen.Bounds
        Dim bmp As New Bitmap(bounds.Width, bounds.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(bounds.Location, Point.Empty, bounds.Size)
            ' Cursor.Position is in screen coordinates, so the screen's origin is subtracted to
            ' place the cursor image in bitmap coordinates.
            If withCursor Then Cursor.Current.Draw(g, New Rectangle(Cursor.Position - New Size(bounds.Location), Cursor.Current.Size))
        End Using
        ' The caller owns the returned bitmap and disposes it.
        Return bmp
    End Function
End Class
