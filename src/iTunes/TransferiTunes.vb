Namespace iTunes

    ''' <summary>
    ''' Adds files to the iTunes library through the iTunes application object, created on first
    ''' use.
    ''' </summary>
    Public Class TransferiTunes

        Public Shared Property iTunesApp As iTunesLib.iTunesApp = Nothing

        ''' <summary>
        ''' Adds the file to the library playlist; False when it could not be added.
        ''' </summary>
        Public Shared Function AddFileToLibraryPlaylist(ByVal fileName As String) As Boolean
            Try
                If iTunesApp Is Nothing Then iTunesApp = New iTunesLib.iTunesApp
                Return iTunesApp.LibraryPlaylist.AddFile(fileName) IsNot Nothing
            Catch ex As Exception
                Tools.log(ex.ToString, True)
                Return False
            End Try
        End Function

    End Class

End Namespace
