' Stand-in for iTunesLib, the COM type library of iTunes, which Linux does not have. The library
' is a plain folder, "iTunes Library" in the user's Music folder (~/Music when the system names
' none), and a track list kept in it, "Library.txt", one line per track: its length in
' milliseconds, a tab, and the file's name in the folder. LibraryPlaylist.AddFile copies a media
' file (one in which mediainfo finds a video or audio stream) into the folder under a name not yet
' used and adds it to the list; the track count and the total time are read from that list.
' Only the parts of the iTunes interface that iTunes.TransferiTunes uses are here.
Imports System.Globalization
Imports System.Text

Namespace iTunesLib
    ''' <summary>
    ''' The application object: its version and its library.
    ''' </summary>
    Public Class iTunesApp
        Private ReadOnly _library As IITLibraryPlaylist

        Public Sub New()
            _library = New IITLibraryPlaylist(DefaultFolder())
        End Sub

        ''' <summary>
        ''' Version of this stand-in.
        ''' </summary>
        Public ReadOnly Property Version As String
            Get
                Return "1.0"
            End Get
        End Property

        ''' <summary>
        ''' The whole library.
        ''' </summary>
        Public ReadOnly Property LibraryPlaylist As IITLibraryPlaylist
            Get
                Return _library
            End Get
        End Property

        Private Shared Function DefaultFolder() As String
            Dim music As String = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
            If String.IsNullOrEmpty(music) Then
                music = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Music")
            End If
            Return Path.Combine(music, "iTunes Library")
        End Function
    End Class

    ''' <summary>
    ''' The library's playlist: the folder and its track list.
    ''' </summary>
    Public Class IITLibraryPlaylist
        Private Const ListName As String = "Library.txt"
        ' One lock for every library object in the program, as they may share a folder.
        Private Shared ReadOnly ListLock As New Object()

        Private ReadOnly _folder As String

        Friend Sub New(ByVal folder As String)
            _folder = folder
        End Sub

        Private ReadOnly Property ListFile As String
            Get
                Return Path.Combine(_folder, ListName)
            End Get
        End Property

        ''' <summary>
        ''' The tracks of the library.
        ''' </summary>
        Public ReadOnly Property Tracks As IITTrackCollection
            Get
                Return New IITTrackCollection(ReadDurations().Count)
            End Get
        End Property

        ''' <summary>
        ''' Total length of the tracks: "m:ss", "h:mm:ss" from an hour on, "d:hh:mm:ss" from a day.
        ''' </summary>
        Public ReadOnly Property Time As String
            Get
                Dim total As Long = 0
                For Each ms As Long In ReadDurations()
                    total += ms
                Next
                Dim t As TimeSpan = TimeSpan.FromSeconds(total \ 1000)
                If t.TotalDays >= 1 Then
                    Return String.Format(CultureInfo.InvariantCulture, "{0}:{1:00}:{2:00}:{3:00}", CInt(Math.Floor(t.TotalDays)), t.Hours, t.Minutes, t.Seconds)
                ElseIf t.TotalHours >= 1 Then
                    Return String.Format(CultureInfo.InvariantCulture, "{0}:{1:00}:{2:00}", t.Hours, t.Minutes, t.Seconds)
                End If
                Return String.Format(CultureInfo.InvariantCulture, "{0}:{1:00}", t.Minutes, t.Seconds)
            End Get
        End Property

        ''' <summary>
        ''' Copies the file into the library and lists it. Returns Nothing when the file does not
        ''' exist, is not a video or audio file, or cannot be copied.
        ''' </summary>
        Public Function AddFile(ByVal filePath As String) As IITOperationStatus
            If String.IsNullOrEmpty(filePath) Then Return Nothing
            If Not File.Exists(filePath) Then Return Nothing

            Dim info As New MediaInfoWrapper.MediaInfo(filePath)
            If info.VideoCount = 0 AndAlso info.AudioCount = 0 Then Return Nothing
            Dim duration As Long = 0
            If info.GeneralCount > 0 Then Long.TryParse(info.General(0).PlayTime, duration)

            Try
                SyncLock ListLock
                    Directory.CreateDirectory(_folder)
                    Dim name As String = FreeName(Path.GetFileName(filePath))
                    File.Copy(filePath, Path.Combine(_folder, name))
                    File.AppendAllText(ListFile, String.Format(CultureInfo.InvariantCulture, "{0}{1}{2}{3}", duration, vbTab, name, vbLf), New UTF8Encoding(False))
                End SyncLock
            Catch ex As IOException
                Return Nothing
            Catch ex As UnauthorizedAccessException
                Return Nothing
            End Try
            Return New IITOperationStatus()
        End Function

        ' "name.ext", or "name (2).ext", "name (3).ext" … when the folder already has it.
        Private Function FreeName(ByVal name As String) As String
            Dim candidate As String = name
            Dim n As Integer = 1
            While File.Exists(Path.Combine(_folder, candidate)) OrElse String.Equals(candidate, ListName, StringComparison.OrdinalIgnoreCase)
                n += 1
                candidate = String.Format("{0} ({1}){2}", Path.GetFileNameWithoutExtension(name), n, Path.GetExtension(name))
            End While
            Return candidate
        End Function

        ' The lengths in milliseconds of the listed tracks.
        Private Function ReadDurations() As List(Of Long)
            Dim result As New List(Of Long)
            SyncLock ListLock
                If Not File.Exists(ListFile) Then Return result
                For Each line As String In File.ReadAllLines(ListFile, Encoding.UTF8)
                    Dim tab As Integer = line.IndexOf(vbTab)
                    If tab <= 0 OrElse tab = line.Length - 1 Then Continue For
                    Dim ms As Long
                    If Long.TryParse(line.Substring(0, tab), NumberStyles.Integer, CultureInfo.InvariantCulture, ms) Then result.Add(ms)
                Next
            End SyncLock
            Return result
        End Function
    End Class

    ''' <summary>
    ''' A number of tracks.
    ''' </summary>
    Public Class IITTrackCollection
        Private ReadOnly _count As Integer

        Friend Sub New(ByVal count As Integer)
            _count = count
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _count
            End Get
        End Property
    End Class

    ''' <summary>
    ''' What AddFile returns once the file is in the library.
    ''' </summary>
    Public Class IITOperationStatus
        Friend Sub New()
        End Sub
    End Class
End Namespace
