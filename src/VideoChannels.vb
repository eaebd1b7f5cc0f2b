' Loads video channels from the resource named video_channels.xml into the shared Channels array,
' one entry per /Zenvitor/item node in document order. Each entry gets a title, url and site; html
' and searchItems are not set here.
Imports System.Xml

Public Class VideoChannels

    Public Shared Property Channels As clsChannels() = Nothing

    Public Class clsChannels
        Public Property title As String = ""
        Public Property from As website = website.youtube
        Public Property url As String = ""
        Public Property html As String = ""
        Public Property searchItems As GarvoVia.SearchInfo()
    End Class

    Public Enum website As Integer
        redtube
        youtube
    End Enum


    ''' <summary>
    ''' Each /Zenvitor/item needs title, url and from attributes, and a missing one throws. A "from"
    ''' value other than the two names, matched case-sensitively, leaves the default youtube.
    ''' </summary>
    Public Shared Sub initChannels()
        Dim xml As XmlDocument = New XmlDocument()
        xml.Load(GetResource("video_channels.xml"))
        Dim xnl As XmlNodeList = xml.SelectNodes("/Zenvitor/item")

        Dim website As String

        For i As Integer = 0 To xnl.Count - 1

            ' The array grows by one slot per node. With no nodes the loop never runs and Channels
            ' keeps its earlier value, which is Nothing on a first call. On a repeat call ReDim
            ' Preserve reuses and trims the old array, and each slot gets a new object.
            ReDim Preserve Channels(i)
            Channels(i) = New clsChannels

            With Channels(i)
                .title = xnl(i).Attributes("title").Value.Trim
                .url = xnl(i).Attributes("url").Value.Trim
                ' Trim lets a value with surrounding spaces, such as " youtube ", still match the
                ' cases below.
                website = xnl(i).Attributes("from").Value.Trim

                Select Case website
                    Case "youtube"
                        .from = VideoChannels.website.youtube
                    Case "redtube"
                        .from = VideoChannels.website.redtube
                End Select
            End With
        Next
    End Sub
End Class
