' Collects the application's identity, version and web links in shared, read-only-style properties
' that the rest of the program reads without creating an instance. Fixed values such as the
' version live in auto-properties, while names and links are looked up from CommProduct on every
' access using Config.AppLanguage, so they follow the current UI language. Links that carry
' tracking arguments get them from getUrlArgs, which combines AppType and VersionNumber. ShareText
' ties the localized product name into a Lang template.
Imports StreamingVideoRecorder
Namespace Global.VideoDownloadCapture
Public Class App

    ''' <summary>
    ''' Process-wide affiliate id and name shared by all callers; both start as empty strings until
    ''' assigned.
    ''' </summary>
    Public Class Affiliate
        Public Shared Property id As String = ""
        Public Shared Property name As String = ""
    End Class


#Region "Core App Info"

    Public Shared Property ID As Integer = 5316

    Public Shared Property Version As String = "V5.1.6 (Build 02/18/2016)"
    ''' <summary>
    ''' getUrlArgs sends this value, not Version, as the v query parameter, so it must match the
    ''' release.
    ''' </summary>
    Public Shared Property VersionNumber As String = "516"

    ''' <summary>
    ''' When empty, links carry only the version argument; any other value is placed verbatim as the
    ''' first query segment.
    ''' </summary>
    Public Shared Property AppType As String = ""

    ''' <summary>
    ''' A fixed, non-localized name, so lookups keyed on it such as NewsUrl give the same result in
    ''' every language.
    ''' </summary>
    Public Shared ReadOnly Property ReportAppName As String
        Get
            Return "Streaming Video Recorder"
        End Get
    End Property

    Public Shared Property SupportEmail As String = "support@vendor.example"

    Public Shared Property WebExample As String = "http://www.youtube.com/watch?v=Yw91U1zU9hw"
    Public Shared Property WebSuggestNewWebsites As String = "http://support.vendor.example/applysite"

#End Region

#Region "Derived app Info"

    Public Shared ReadOnly Property Copyright As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.Copyright
        End Get
    End Property

    Public Shared ReadOnly Property Name As String
        Get
            ' Re-evaluated on each read, so a change to Config.AppLanguage is reflected without
            ' restarting.
            Return Apowersoft.CommUtilities.CommProduct.StreamingVideoRecorder.Name(Config.AppLanguage)
        End Get
    End Property

    ''' <summary>
    ''' Builds the query string appended to links; with AppType empty and VersionNumber 516 it
    ''' yields "?v=516", with AppType "x" it yields "?x&amp;v=516". The leading "?" assumes the base
    ''' URL has no query of its own.
    ''' </summary>
    Private Shared Function getUrlArgs() As String
        If String.IsNullOrEmpty(AppType) Then Return String.Format("?v={0}", VersionNumber)
        Return String.Format("?{0}&v={1}", AppType.ToString(), VersionNumber)
    End Function

    ''' <summary>
    ''' The value returned is the StreamingVideoRecorder home page for the current language.
    ''' </summary>
    Public Shared ReadOnly Property Website As String
        Get
            Dim url = Apowersoft.CommUtilities.CommProduct.VideoDownloadCapture.UrlHome(Config.AppLanguage)
            url = Apowersoft.CommUtilities.CommProduct.StreamingVideoRecorder.UrlHome(Config.AppLanguage)
            Return url
        End Get
    End Property

    ''' <summary>
    ''' Returns the StreamingVideoRecorder purchase page plus getUrlArgs, for example the base URL
    ''' followed by "?v=516" when AppType is empty.
    ''' </summary>
    Public Shared ReadOnly Property WebBuy As String
        Get
            Dim webUrl = Apowersoft.CommUtilities.CommProduct.VideoDownloadCapture.UrlPurchase(Config.AppLanguage) & getUrlArgs()
            webUrl = Apowersoft.CommUtilities.CommProduct.StreamingVideoRecorder.UrlPurchase(Config.AppLanguage)

            Return webUrl & getUrlArgs()
        End Get
    End Property

    Public Shared ReadOnly Property WebSupport As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.SupportUrl(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property WebForum As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.StreamingVideoRecorder.UrlForum(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property WebLatestNews As String
        Get
            ' Keyed by ReportAppName rather than the localized Name, so the news link does not
            ' depend on the UI language.
            Return Apowersoft.CommUtilities.CommProduct.NewsUrl(ReportAppName)
        End Get
    End Property

#End Region

#Region "meta Software Info"

    ''' <summary>
    ''' Links to related products, each resolved at read time for the current language.
    ''' </summary>
    Public Shared ReadOnly Property urlDVDCreator As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.DVDCreator.UrlHome(Config.AppLanguage)
        End Get
    End Property


    Public Shared ReadOnly Property urlVideoEditor As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.VideoEditor.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlAudioRecorderPro As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.AudioRecorderPro.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlScreenRecorderPro As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.ScreenRecorderPro.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlPhoneManager As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.ApowersoftPhoneManager.UrlHome(Config.AppLanguage)
        End Get
    End Property

    '----------------------LAYOUT TEXTS

    Public Shared ReadOnly Property langDVDCreator As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.DVDCreator.Name(Config.AppLanguage)
        End Get
    End Property


    Public Shared ReadOnly Property langVideoEditor As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.VideoEditor.Name(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property langAudioRecorderPro As String
        Get
            Return Apowersoft.CommUtilities.CommProduct.AudioRecorderPro.Name(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property langScreenRecorderPro As String
        Get
            ' Uses the advertising name rather than the plain product name used by the other lang
            ' properties.
            Return Apowersoft.CommUtilities.CommProduct.ScreenRecorderPro.AdsName(Config.AppLanguage)
        End Get
    End Property

#End Region

    Public Shared ReadOnly Property ShareText As String
        Get
            ' String.Replace substitutes every "[#AppName#]" in the localized template with the
            ' localized Name; text without the placeholder is returned unchanged.
            Return Lang.commShareTextSoftware.Replace("[#AppName#]", Name)
        End Get
    End Property

End Class
End Namespace
