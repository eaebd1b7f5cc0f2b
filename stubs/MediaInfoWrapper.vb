' Stand-in for MediaInfoWrapper, the .NET wrapper of the native MediaInfo library. It hands on to
' Debian's `mediainfo` program (package mediainfo): `mediainfo --Output=XML <file>` gives the
' values, read from the raw fields of its XML (so Format is "AAC", not "AAC LC"), and the plain
' `mediainfo <file>` report gives each section's Inform text (its "Name : value" lines without the
' section's title line), run only when an Inform is first read.
' Every value is a String, empty when mediainfo gives none. PlayTime is in whole milliseconds
' ("3000"), FileSize and BitRate in bytes and bits per second, Width/Height in pixels.
' A file that does not exist, or that mediainfo does not recognise as media (no format and no
' stream), gives 0 for every count. A missing mediainfo program throws from New.
Imports System.Diagnostics
Imports System.Globalization
Imports System.Text
Imports System.Xml

Namespace MediaInfoWrapper
    Public Class MediaInfo
        ''' <summary>
        ''' Seconds one run of mediainfo may take before it is stopped (a pipe or a stalled network
        ''' file would otherwise hang the caller).
        ''' </summary>
        Private Const TimeoutMilliseconds As Integer = 30000

        Private ReadOnly _path As String
        Private ReadOnly _general As New List(Of GeneralInfo)
        Private ReadOnly _video As New List(Of VideoInfo)
        Private ReadOnly _audio As New List(Of AudioInfo)
        Private ReadOnly _text As New List(Of TextInfo)
        Private ReadOnly _informLock As New Object()
        Private _informs As Dictionary(Of String, List(Of String))

        Public Sub New(ByVal filePath As String)
            _path = FindFile(filePath)
            If _path Is Nothing Then Return

            Dim xml As String = Run("--Output=XML " & Quote(_path))
            If String.IsNullOrEmpty(xml) Then Return
            Dim doc As New XmlDocument()
            Try
                doc.LoadXml(xml)
            Catch ex As XmlException
                Return
            End Try

            Dim general As GeneralInfo = Nothing
            For Each node As XmlNode In doc.GetElementsByTagName("track", "*")
                Dim fields As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each child As XmlNode In node.ChildNodes
                    ' Plain fields only; nested groups such as <extra> are left out.
                    If TypeOf child Is XmlElement AndAlso child.SelectSingleNode("*") Is Nothing Then
                        fields(child.LocalName) = child.InnerText
                    End If
                Next
                Dim kind As XmlAttribute = node.Attributes("type")
                Select Case If(kind Is Nothing, "", kind.Value)
                    Case "General"
                        If general Is Nothing Then
                            fields("CompleteName") = _path
                            general = New GeneralInfo(Me, 0, fields)
                        End If
                    Case "Video"
                        _video.Add(New VideoInfo(Me, _video.Count, fields))
                    Case "Audio"
                        _audio.Add(New AudioInfo(Me, _audio.Count, fields))
                    Case "Text"
                        _text.Add(New TextInfo(Me, _text.Count, fields))
                End Select
            Next

            If general Is Nothing OrElse (general.Format = "" AndAlso _video.Count = 0 AndAlso _audio.Count = 0 AndAlso _text.Count = 0) Then
                ' Not media: nothing is reported.
                _video.Clear()
                _audio.Clear()
                _text.Clear()
                Return
            End If
            _general.Add(general)
        End Sub

        Public ReadOnly Property GeneralCount As Integer
            Get
                Return _general.Count
            End Get
        End Property

        Public ReadOnly Property VideoCount As Integer
            Get
                Return _video.Count
            End Get
        End Property

        Public ReadOnly Property AudioCount As Integer
            Get
                Return _audio.Count
            End Get
        End Property

        Public ReadOnly Property TextCount As Integer
            Get
                Return _text.Count
            End Get
        End Property

        ''' <summary>
        ''' The file as a whole (one entry for a media file).
        ''' </summary>
        Public ReadOnly Property General As List(Of GeneralInfo)
            Get
                Return _general
            End Get
        End Property

        Public ReadOnly Property Video As List(Of VideoInfo)
            Get
                Return _video
            End Get
        End Property

        Public ReadOnly Property Audio As List(Of AudioInfo)
            Get
                Return _audio
            End Get
        End Property

        ''' <summary>
        ''' Subtitle streams.
        ''' </summary>
        Public ReadOnly Property Text As List(Of TextInfo)
            Get
                Return _text
            End Get
        End Property

        ' The report of the index-th section of a kind ("General", "Video", "Audio", "Text").
        Friend Function InformOf(ByVal kind As String, ByVal index As Integer) As String
            SyncLock _informLock
                If _informs Is Nothing Then _informs = ReadReport()
                Dim sections As List(Of String) = Nothing
                If _informs.TryGetValue(kind, sections) AndAlso index < sections.Count Then
                    Return sections(index)
                End If
                Return ""
            End SyncLock
        End Function

        ' Splits the plain report into its sections. Each starts with a title line ("Video",
        ' "Audio #2") and ends at a blank line.
        Private Function ReadReport() As Dictionary(Of String, List(Of String))
            Dim result As New Dictionary(Of String, List(Of String))(StringComparer.Ordinal)
            Dim report As String = Run(Quote(_path))
            If report Is Nothing Then Return result
            Dim title As String = Nothing
            Dim body As New List(Of String)
            For Each raw As String In (report.Replace(vbCr, "") & vbLf & vbLf).Split(ChrW(10))
                Dim line As String = raw.TrimEnd()
                If line = "" Then
                    If title IsNot Nothing Then
                        Dim kind As String = title.Split(" "c)(0)
                        If Not result.ContainsKey(kind) Then result(kind) = New List(Of String)
                        result(kind).Add(String.Join(vbCrLf, body))
                    End If
                    title = Nothing
                    body.Clear()
                ElseIf title Is Nothing Then
                    title = line
                Else
                    body.Add(line)
                End If
            Next
            Return result
        End Function

        ' The path to give mediainfo: the caller's, or, on Linux, the same with Windows "\"
        ' separators turned into "/" when only that names a file. Nothing when there is no file.
        Private Shared Function FindFile(ByVal filePath As String) As String
            If String.IsNullOrEmpty(filePath) Then Return Nothing
            If IO.Path.DirectorySeparatorChar = "/"c AndAlso filePath.Contains("\") Then
                Dim slashed As String = filePath.Replace("\"c, "/"c)
                If IO.File.Exists(slashed) Then Return slashed
            End If
            If IO.File.Exists(filePath) Then Return filePath
            Return Nothing
        End Function

        ' One argument for the command line: Mono splits it with shell-like rules (backslash
        ' escapes " and \ within double quotes); .NET on Windows doubles backslashes only before a
        ' quote.
        Private Shared Function Quote(ByVal arg As String) As String
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                Return """" & arg.Replace("\", "\\").Replace("""", "\""").Replace("$", "\$").Replace("`", "\`") & """"
            End If
            Dim sb As New StringBuilder("""")
            Dim slashes As Integer = 0
            For Each c As Char In arg
                If c = "\"c Then
                    slashes += 1
                    Continue For
                End If
                If c = """"c Then
                    sb.Append("\"c, slashes * 2 + 1)
                Else
                    sb.Append("\"c, slashes)
                End If
                slashes = 0
                sb.Append(c)
            Next
            sb.Append("\"c, slashes * 2)
            Return sb.Append(""""c).ToString()
        End Function

        ' Runs mediainfo and returns what it printed, or Nothing when it failed or took too long.
        Private Shared Function Run(ByVal arguments As String) As String
            Dim psi As New ProcessStartInfo("mediainfo", arguments)
            psi.UseShellExecute = False
            psi.CreateNoWindow = True
            psi.RedirectStandardOutput = True
            psi.RedirectStandardError = True
            psi.StandardOutputEncoding = Encoding.UTF8
            psi.StandardErrorEncoding = Encoding.UTF8
            Using p As Process = Process.Start(psi)
                Dim output = p.StandardOutput.ReadToEndAsync()
                Dim errors = p.StandardError.ReadToEndAsync()
                If Not p.WaitForExit(TimeoutMilliseconds) Then
                    Try
                        p.Kill()
                    Catch ex As Exception
                        ' It ended on its own meanwhile.
                    End Try
                    Return Nothing
                End If
                p.WaitForExit()
                If p.ExitCode <> 0 Then Return Nothing
                Return output.Result
            End Using
        End Function
    End Class

    ''' <summary>
    ''' What every section has.
    ''' </summary>
    Public MustInherit Class StreamInfo
        Private ReadOnly _owner As MediaInfo
        Private ReadOnly _kind As String
        Private ReadOnly _index As Integer
        Private ReadOnly _fields As Dictionary(Of String, String)

        Friend Sub New(ByVal owner As MediaInfo, ByVal kind As String, ByVal index As Integer, ByVal fields As Dictionary(Of String, String))
            _owner = owner
            _kind = kind
            _index = index
            _fields = fields
        End Sub

        ''' <summary>
        ''' A raw mediainfo field of this section by its name (e.g. "Format_Profile",
        ''' "StreamOrder"), as `mediainfo --Output=XML` names it; "" when absent.
        ''' </summary>
        Public Function [Get](ByVal parameter As String) As String
            Dim v As String = Nothing
            If parameter IsNot Nothing AndAlso _fields.TryGetValue(parameter, v) Then Return v
            Return ""
        End Function

        ''' <summary>
        ''' The section's lines of the mediainfo report, "Name : value" each.
        ''' </summary>
        Public ReadOnly Property Inform As String
            Get
                Return _owner.InformOf(_kind, _index)
            End Get
        End Property

        ''' <summary>
        ''' Format name as mediainfo gives it: "MPEG-4", "AVC", "AAC", "UTF-8".
        ''' </summary>
        Public ReadOnly Property Format As String
            Get
                Return [Get]("Format")
            End Get
        End Property

        Public ReadOnly Property CodecID As String
            Get
                Return [Get]("CodecID")
            End Get
        End Property

        ''' <summary>
        ''' The stream's ID in its container.
        ''' </summary>
        Public ReadOnly Property ID As String
            Get
                Return [Get]("ID")
            End Get
        End Property

        ''' <summary>
        ''' Duration in whole milliseconds, e.g. "334000".
        ''' </summary>
        Public ReadOnly Property PlayTime As String
            Get
                Dim seconds As Double
                If Double.TryParse([Get]("Duration"), NumberStyles.Float, CultureInfo.InvariantCulture, seconds) Then
                    Return CLng(Math.Round(seconds * 1000.0R)).ToString(CultureInfo.InvariantCulture)
                End If
                Return ""
            End Get
        End Property

        ''' <summary>
        ''' Bits per second (for the file as a whole, the overall bit rate).
        ''' </summary>
        Public Overridable ReadOnly Property BitRate As String
            Get
                Return [Get]("BitRate")
            End Get
        End Property

        Public ReadOnly Property Language As String
            Get
                Return [Get]("Language")
            End Get
        End Property

        Public ReadOnly Property Title As String
            Get
                Return [Get]("Title")
            End Get
        End Property
    End Class

    Public Class GeneralInfo
        Inherits StreamInfo

        Friend Sub New(ByVal owner As MediaInfo, ByVal index As Integer, ByVal fields As Dictionary(Of String, String))
            MyBase.New(owner, "General", index, fields)
        End Sub

        ''' <summary>
        ''' The file's path as it was opened.
        ''' </summary>
        Public ReadOnly Property CompleteName As String
            Get
                Return [Get]("CompleteName")
            End Get
        End Property

        ''' <summary>
        ''' Size of the file in bytes.
        ''' </summary>
        Public ReadOnly Property FileSize As String
            Get
                Return [Get]("FileSize")
            End Get
        End Property

        Public ReadOnly Property FileExtension As String
            Get
                Return [Get]("FileExtension")
            End Get
        End Property

        Public Overrides ReadOnly Property BitRate As String
            Get
                Return [Get]("OverallBitRate")
            End Get
        End Property
    End Class

    Public Class VideoInfo
        Inherits StreamInfo

        Friend Sub New(ByVal owner As MediaInfo, ByVal index As Integer, ByVal fields As Dictionary(Of String, String))
            MyBase.New(owner, "Video", index, fields)
        End Sub

        Public ReadOnly Property Width As String
            Get
                Return [Get]("Width")
            End Get
        End Property

        Public ReadOnly Property Height As String
            Get
                Return [Get]("Height")
            End Get
        End Property

        ''' <summary>
        ''' Width over height of the picture as shown, e.g. "1.333".
        ''' </summary>
        Public ReadOnly Property DisplayAspectRatio As String
            Get
                Return [Get]("DisplayAspectRatio")
            End Get
        End Property

        ''' <summary>
        ''' Frames per second, e.g. "25.000".
        ''' </summary>
        Public ReadOnly Property FrameRate As String
            Get
                Return [Get]("FrameRate")
            End Get
        End Property

        Public ReadOnly Property FrameCount As String
            Get
                Return [Get]("FrameCount")
            End Get
        End Property
    End Class

    Public Class AudioInfo
        Inherits StreamInfo

        Friend Sub New(ByVal owner As MediaInfo, ByVal index As Integer, ByVal fields As Dictionary(Of String, String))
            MyBase.New(owner, "Audio", index, fields)
        End Sub

        Public ReadOnly Property Channels As String
            Get
                Return [Get]("Channels")
            End Get
        End Property

        ''' <summary>
        ''' Samples per second, e.g. "44100".
        ''' </summary>
        Public ReadOnly Property SamplingRate As String
            Get
                Return [Get]("SamplingRate")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A subtitle stream.
    ''' </summary>
    Public Class TextInfo
        Inherits StreamInfo

        Friend Sub New(ByVal owner As MediaInfo, ByVal index As Integer, ByVal fields As Dictionary(Of String, String))
            MyBase.New(owner, "Text", index, fields)
        End Sub
    End Class
End Namespace
