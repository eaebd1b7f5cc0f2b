' Stand-in for the maker's common library (product names and links, the trial day counter and
' the licence server). Product names and links come from the small table below, on the site
' http://www.vendor.example or the one the environment variable ZENVITOR_SITE names (the news
' list comes from the local video site at GarvoVia.SiteAddress); the licence server always refuses.
Namespace ZenvitorCommUtilities
    Public Class CommProduct
        Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("ZENVITOR_SITE"), "http://www.vendor.example").TrimEnd("/"c)

        Public Class Product
            Private ReadOnly _name As String
            Private ReadOnly _page As String

            Friend Sub New(ByVal name As String, ByVal page As String)
                _name = name
                _page = page
            End Sub
            Public Function Name(ByVal lang As String) As String
                Return _name
            End Function
            Public Function AdsName(ByVal lang As String) As String
                Return _name
            End Function
            Public Function UrlHome(ByVal lang As String) As String
                Return String.Format("{0}/{1}.html", Site, _page)
            End Function
            Public Function UrlPurchase(ByVal lang As String) As String
                Return String.Format("{0}/store/{1}.html", Site, _page)
            End Function
            Public Function UrlSupport(ByVal lang As String) As String
                Return String.Format("{0}/support/{1}.html", Site, _page)
            End Function
            Public Function UrlForum(ByVal lang As String) As String
                Return String.Format("{0}/forum/{1}.html", Site, _page)
            End Function
        End Class

        Public Shared ReadOnly StreamingVideoRecorder As New Product("Streaming Video Recorder", "streaming-video-recorder")
        Public Shared ReadOnly DVDCreator As New Product("DVD Creator", "dvd-creator")
        Public Shared ReadOnly VideoEditor As New Product("Video Editor", "video-editor")
        Public Shared ReadOnly AudioRecorderPro As New Product("Audio Recorder Pro", "audio-recorder-pro")
        Public Shared ReadOnly ScreenRecorderPro As New Product("Screen Recorder Pro", "screen-recorder-pro")
        Public Shared ReadOnly ZenvitorPhoneManager As New Product("Phone Manager", "phone-manager")

        Public Shared Function Copyright() As String
            Return String.Format("Copyright (c) {0} vendor.example. All rights reserved.", Now.Year)
        End Function
        Public Shared Function getNewsUrl(ByVal name As String) As String
            ' The news list comes from the video site (GarvoVia.SiteAddress), like the search.
            Return String.Format("{0}news/{1}.xml", Global.GarvoVia.GarvoVia.SiteAddress, name.Replace(" ", "-").ToLower)
        End Function
        Public Shared Function getUpdateUrl(ByVal name As String, ByVal xml As Boolean) As String
            Return String.Format("{0}/update/{1}.{2}", Site, name.Replace(" ", "-").ToLower, If(xml, "xml", "html"))
        End Function
    End Class

    Public Class ZenvitorReg
        ''' <summary>
        ''' The licence server: it always refuses.
        ''' </summary>
        Public Shared Function VerifyFromServer(ByVal email As String, ByVal app As String, ByRef exception As Boolean) As Boolean
            exception = False
            Return False
        End Function
        Public Shared Function VerifyEmailWhenRegister(ByVal email As String, ByVal app As String, ByRef exception As Boolean) As Boolean
            exception = False
            Return False
        End Function

        ''' <summary>
        ''' Days left of a trial of the given length, counted from the first run, whose date is
        ''' stored under folder on the first call.
        ''' </summary>
        Public Shared Function DaysLeft(ByVal folder As String, ByVal app As String, ByVal days As Integer) As Integer
            Dim file As String = Path.Combine(folder, app.Replace(" ", "") & ".trial")
            Dim first As Date = Today
            If Not IO.File.Exists(file) Then
                Directory.CreateDirectory(folder)
                IO.File.WriteAllText(file, first.ToString("yyyy-MM-dd"))
            ElseIf Not Date.TryParseExact(IO.File.ReadAllText(file).Trim, "yyyy-MM-dd", Nothing, Globalization.DateTimeStyles.None, first) Then
                Return 0
            End If
            Return Math.Max(0, Math.Min(days, days - CInt((Today - first).TotalDays)))
        End Function
    End Class
End Namespace
