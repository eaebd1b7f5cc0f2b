''' <summary>
''' Static settings and links for the application, shared process-wide with no instance state. Each
''' getter that takes Config.AppLanguage reads it at call time and passes it to the shared product
''' helpers, so the returned names and URLs follow the current language without being cached. Only
''' the purchase link gets a query string built from AppType and VersionNumber. The news and update
''' links are looked up by the fixed ReportAppName instead of by language. ShareText combines the
''' localized share template with Name.
''' </summary>
Public Class App
    Public Shared Property Debug As Boolean = True

    ''' <summary>
    ''' Starts as Unregister; since it is Shared and writable, any later assignment is seen by every
    ''' reader in the process.
    ''' </summary>
    Public Shared Property VersionType As AppVersionType = AppVersionType.Unregister
    Public Shared Property ID As Integer = 5316                                      'Software ID 
    Public Shared Property Version As String = "V5.0.5 (Build 07/27/2015)"              'Software version (can be viewed in the "about" window)
    ''' <summary>
    ''' Besides its existing purpose, this value becomes the v parameter that getUrlArgs adds to the
    ''' purchase link.
    ''' </summary>
    Public Shared Property VersionNumber As String = "505"                              'Software version number, it will be recorded in the news in updating
    ''' <summary>
    ''' An empty value is treated as no SKU, so getUrlArgs adds only the version parameter.
    ''' </summary>
    Public Shared Property AppType As String = "" 'Software SKU

    Public Shared Property SupportEmail As String = "support@vendor.example" 'Support Mail
    Public Shared Property WebExample As String = "http://www.youtube.com/watch?v=Yw91U1zU9hw"
    Public Shared Property WebDownload As String = "http://www.vendor.example/streaming-video-recorder.html"
    Public Shared Property WebSuggestNewWebsites As String = "http://support.vendor.example/applysite"

    ''' <summary>
    ''' Fixed and not localized; WebLatestNews and WebUpdateAddress pass it as their lookup key, so
    ''' changing it changes both addresses.
    ''' </summary>
    Public Shared ReadOnly Property ReportAppName() As String
        Get
            Return "Streaming Video Recorder"
        End Get
    End Property

    Public Shared ReadOnly Property UpdateIdentify() As String
        Get
            Return "streaming-video-recorder"
        End Get
    End Property

    Public Shared ReadOnly Property Copyright() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.Copyright()
        End Get
    End Property

    Public Shared ReadOnly Property Name() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.StreamingVideoRecorder.Name(Config.AppLanguage)
        End Get
    End Property

    ''' <summary>
    ''' Builds the query suffix for WebBuy: with AppType empty and VersionNumber "505" it returns
    ''' "?v=505"; with AppType "abc" it returns "?abc&amp;v=505", with the SKU placed as a bare
    ''' query item ahead of the version.
    ''' </summary>
    Private Shared Function getUrlArgs() As String
        If String.IsNullOrEmpty(AppType) Then
            Return String.Format("?v={0}", VersionNumber)
        Else
            Return String.Format("?{0}&v={1}", AppType.ToString(), VersionNumber)
        End If
    End Function

    Public Shared ReadOnly Property Website() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.StreamingVideoRecorder.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property WebBuy() As String
        Get
            ' The purchase URL is localized, so the same query suffix is appended to whichever
            ' language's address comes back.
            Dim Url = ZenvitorCommUtilities.CommProduct.StreamingVideoRecorder.UrlPurchase(Config.AppLanguage)
            Return Url & getUrlArgs()
        End Get
    End Property

    Public Shared ReadOnly Property WebSupport() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.StreamingVideoRecorder.UrlSupport(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property WebForum() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.StreamingVideoRecorder.UrlForum(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property WebLatestNews() As String
        Get
            ' Keyed by ReportAppName rather than Config.AppLanguage, so this result does not
            ' change with the UI language.
            Return ZenvitorCommUtilities.CommProduct.getNewsUrl(ReportAppName)
        End Get
    End Property

    Public Shared ReadOnly Property WebUpdateAddress() As String
        Get
            ' The True flag is passed unchanged to the helper; the address depends only on
            ' ReportAppName and that flag.
            Return ZenvitorCommUtilities.CommProduct.getUpdateUrl(ReportAppName, True)
        End Get
    End Property

    Public Shared ReadOnly Property urlDVDCreator() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.DVDCreator.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlVideoEditor() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.VideoEditor.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlAudioRecorderPro() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.AudioRecorderPro.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlScreenRecorderPro() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.ScreenRecorderPro.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property urlPhoneManager() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.ZenvitorPhoneManager.UrlHome(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property langDVDCreator() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.DVDCreator.Name(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property langVideoEditor() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.VideoEditor.Name(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property langAudioRecorderPro() As String
        Get
            Return ZenvitorCommUtilities.CommProduct.AudioRecorderPro.Name(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property langScreenRecorderPro() As String
        Get
            ' Unlike the other lang* properties, this uses AdsName rather than Name for the
            ' product label.
            Return ZenvitorCommUtilities.CommProduct.ScreenRecorderPro.AdsName(Config.AppLanguage)
        End Get
    End Property

    Public Shared ReadOnly Property ShareText As String
        Get
            ' Every "[#AppName#]" marker in the localized template is replaced with the current
            ' localized Name; a template without the marker comes back unchanged.
            Return Lang.commShareTextSoftware.Replace("[#AppName#]", Name)
        End Get
    End Property
End Class
