Imports System.IO
Imports System.Xml

Namespace Converter

    ''' <summary>
    ''' The output profiles of the Convert tab: the built-in ones from the embedded profiles.xml
    ''' and the user's custom presets from custom_presets.xml in the settings folder.
    ''' </summary>
    Public Class Profile

        ''' <summary>
        ''' One output format. Format is the key the settings keep.
        ''' </summary>
        Public Class ProfileInfo
            ''' <summary>
            ''' Matched exactly, and case-sensitively, against the format attribute of each profile
            ''' in custom_presets.xml. This is how ReadProfile attaches saved custom presets and how
            ''' SaveCustomPreset writes them back.
            ''' </summary>
            Public Property Format As String = ""
            Public Property Name As String = ""
            Public Property Extension As String = ""
            Public Property AudioOnly As Boolean = False
            ''' <summary>
            ''' Holds the built-in presets in file order, followed by any custom presets that
            ''' ReadProfile appends.
            ''' </summary>
            Public Property Presets As New List(Of Preset)
        End Class

        ''' <summary>
        ''' The encoder settings of one preset, in the converter's terms: codec names, Size "Auto"
        ''' or "WIDTHxHEIGHT", bit rates such as "128k". An empty value leaves the encoder's default.
        ''' </summary>
        Public Class Preset
            ''' <summary>
            ''' Identifies a preset within its profile. ReadProfile drops a custom preset whose name
            ''' is empty or already present in the profile, comparing names case-sensitively.
            ''' </summary>
            Public Property PresetName As String = ""
            Public Property VideoCodec As String = ""
            ''' <summary>
            ''' ReadPreset also turns an empty or missing size attribute into "Auto". A preset
            ''' therefore never holds an empty Size after loading.
            ''' </summary>
            Public Property Size As String = "Auto"
            Public Property VideoBitrate As String = ""
            Public Property FrameRate As String = ""
            Public Property AudioCodec As String = ""
            Public Property AudioBitrate As String = ""
            Public Property SampleRate As String = ""
            Public Property Channels As String = ""
            ''' <summary>
            ''' Made by the user in the preset editor; only these are saved by SaveCustomPreset.
            ''' </summary>
            Public Property IsCustom As Boolean = False
        End Class

        ''' <summary>
        ''' Name handed to Tools.GetResource to open the built-in profile list.
        ''' </summary>
        Private Const ResourceName As String = "profiles.xml"

        ''' <summary>
        ''' Rebuilt from Config.UserAppDataPath on every access. The read in ReadProfile and the
        ''' write in SaveCustomPreset both go through it, so they always touch the same file.
        ''' </summary>
        Private Shared ReadOnly Property fileCustomPreset As String
            Get
                Return Path.Combine(Config.UserAppDataPath, "custom_presets.xml")
            End Get
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The built-in profiles with the saved custom presets added to their profile.
        ''' </summary>
        Public Function ReadProfile() As ProfileInfo()
            ' Runs in two independent phases, built-ins then custom presets, and each logs its own
            ' failure. If the embedded list fails partway, the profiles read so far are kept. The
            ' custom phase can only extend those profiles.
            Dim profiles As New List(Of ProfileInfo)
            Try
                Using stream As Stream = Tools.GetResource(ResourceName)
                    Dim doc As New XmlDocument
                    doc.Load(stream)
                    ' Only profile elements directly under a root named profiles are read. A
                    ' differently named root yields no profiles.
                    For Each node As XmlNode In doc.SelectNodes("/profiles/profile")
                        Dim p As New ProfileInfo
                        p.Format = Attr(node, "format")
                        p.Name = Attr(node, "name")
                        p.Extension = Attr(node, "ext")
                        ' Any value other than "true" (case-insensitive), including a missing
                        ' attribute, makes the profile not audio-only.
                        p.AudioOnly = (Attr(node, "audioOnly").ToLower = "true")
                        For Each pn As XmlNode In node.SelectNodes("preset")
                            p.Presets.Add(ReadPreset(pn, False))
                        Next
                        profiles.Add(p)
                    Next
                End Using
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try

            ' A broken or unreadable custom_presets.xml is logged here. The built-in profiles are
            ' still returned.
            Try
                If File.Exists(fileCustomPreset) Then
                    Dim doc As New XmlDocument
                    doc.Load(fileCustomPreset)
                    For Each node As XmlNode In doc.SelectNodes("/profiles/profile")
                        Dim format As String = Attr(node, "format")
                        ' A custom profile whose format matches no built-in profile is skipped
                        ' along with all its presets. For example, format "xyz" when no built-in
                        ' uses "xyz".
                        Dim p As ProfileInfo = profiles.Find(Function(x) x.Format = format)
                        If p Is Nothing Then Continue For
                        For Each pn As XmlNode In node.SelectNodes("preset")
                            Dim preset As Preset = ReadPreset(pn, True)
                            ' The first preset with a given name wins. A custom "High" is ignored
                            ' if the built-in list or an earlier custom preset already has "High".
                            If preset.PresetName <> "" AndAlso p.Presets.Find(Function(x) x.PresetName = preset.PresetName) Is Nothing Then
                                p.Presets.Add(preset)
                            End If
                        Next
                    Next
                End If
            Catch ex As Exception
                Tools.log(ex.ToString, True)
            End Try
            ' Empty when the embedded list could not be read.
            Return profiles.ToArray
        End Function

        ''' <summary>
        ''' Writes the custom presets of the profiles in use (Func.ProfileConvert) to
        ''' custom_presets.xml. Called when the program exits.
        ''' </summary>
        Public Shared Sub SaveCustomPreset()
            Try
                ' With no profiles in use, the method returns before opening the file, so the
                ' existing custom_presets.xml is left untouched.
                If Func.ProfileConvert Is Nothing Then Exit Sub
                ' Writes UTF-8 without a byte order mark, indented for hand editing.
                Dim settings As New XmlWriterSettings With {.Indent = True, .Encoding = New Text.UTF8Encoding(False)}
                ' XmlWriter.Create replaces any existing file. The file ends up holding exactly
                ' the custom presets in memory at this moment.
                Using w As XmlWriter = XmlWriter.Create(fileCustomPreset, settings)
                    w.WriteStartDocument()
                    w.WriteStartElement("profiles")
                    For Each p As ProfileInfo In Func.ProfileConvert
                        Dim customs As List(Of Preset) = p.Presets.FindAll(Function(x) x.IsCustom)
                        ' Profiles without custom presets are left out. If no profile has one, the
                        ' file holds only an empty profiles element.
                        If customs.Count = 0 Then Continue For
                        w.WriteStartElement("profile")
                        ' ReadProfile uses this attribute to find the profile again on the next
                        ' start.
                        w.WriteAttributeString("format", p.Format)
                        For Each preset As Preset In customs
                            w.WriteStartElement("preset")
                            ' The attribute names here mirror the ones ReadPreset reads. Renaming
                            ' one on either side loses that value on reload.
                            w.WriteAttributeString("name", preset.PresetName)
                            w.WriteAttributeString("vcodec", preset.VideoCodec)
                            w.WriteAttributeString("size", preset.Size)
                            w.WriteAttributeString("vbitrate", preset.VideoBitrate)
                            w.WriteAttributeString("fps", preset.FrameRate)
                            w.WriteAttributeString("acodec", preset.AudioCodec)
                            w.WriteAttributeString("abitrate", preset.AudioBitrate)
                            w.WriteAttributeString("samplerate", preset.SampleRate)
                            w.WriteAttributeString("channels", preset.Channels)
                            w.WriteEndElement()
                        Next
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                    w.WriteEndDocument()
                End Using
            Catch ex As Exception
                ' Failures are logged and not rethrown, so a save error never stops the caller.
                Tools.log(ex.ToString, True)
            End Try
        End Sub

        ''' <summary>
        ''' Shared by both phases of ReadProfile. The isCustom flag is what later lets
        ''' SaveCustomPreset tell custom presets from built-ins.
        ''' </summary>
        Private Shared Function ReadPreset(ByVal node As XmlNode, ByVal isCustom As Boolean) As Preset
            Dim s As New Preset
            s.PresetName = Attr(node, "name")
            s.VideoCodec = Attr(node, "vcodec")
            s.Size = Attr(node, "size")
            ' Keeps the "Auto" convention for presets that omit size. A saved custom preset
            ' therefore writes size="Auto" back.
            If s.Size = "" Then s.Size = "Auto"
            s.VideoBitrate = Attr(node, "vbitrate")
            s.FrameRate = Attr(node, "fps")
            s.AudioCodec = Attr(node, "acodec")
            s.AudioBitrate = Attr(node, "abitrate")
            s.SampleRate = Attr(node, "samplerate")
            s.Channels = Attr(node, "channels")
            s.IsCustom = isCustom
            Return s
        End Function

        ''' <summary>
        ''' Turns a missing attribute into "" and trims present values. Callers can then test for
        ''' empty without a null check.
        ''' </summary>
        Private Shared Function Attr(ByVal node As XmlNode, ByVal name As String) As String
            Dim a As XmlAttribute = node.Attributes(name)
            If a Is Nothing Then Return ""
            Return a.Value.Trim
        End Function

    End Class

End Namespace
