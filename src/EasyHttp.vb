' Sends HTTP requests through HttpWebRequest in two ways. The first Send returns the response body
' as a string. A WebException, or any failure while writing the body, comes back as text beginning
' "Exception:" rather than being thrown, so callers must check for that prefix. The second Send
' only issues a GET and hands back the open response, or Nothing. Both take their agent string
' from the shared UserAgent property.
Imports System.Net
Imports System.Text
Imports System.IO

Public Class EasyHttp
    Public Enum HTTPMethod As Short
        HTTP_GET
        HTTP_POST
    End Enum

    Public Shared Property UserAgent As String = "Mozilla/5.0 (Windows NT 6.1; rv:32.0) Gecko/20100101 Firefox/32.0"

    Public Shared Function Send(ByVal URL As String, Optional ByVal PostData As String = "", Optional ByVal Method As HTTPMethod = HTTPMethod.HTTP_GET, Optional ByVal ContentType As String = "") As String
        Dim PostRequest As HttpWebRequest = HttpWebRequest.Create(URL)
        Dim Response As HttpWebResponse = Nothing
        Dim sResponse As String = Nothing
        Dim Stream As StreamReader = Nothing
        Dim PostStream As Stream = Nothing
        Dim encoding As ASCIIEncoding = New ASCIIEncoding()
        Dim postBytes As Byte() = Nothing
        Dim cookies As CookieContainer = New CookieContainer()

        With PostRequest
            ' Strips the five-character "HTTP_" prefix from the enum name, so HTTP_GET gives "GET"
            ' and HTTP_POST gives "POST"; any new member must follow the same naming.
            .Method = Method.ToString.Substring(5)
            .UserAgent = UserAgent
            UserAgent = "Mozilla/5.0 (Windows NT 6.1; rv:32.0) Gecko/20100101 Firefox/32.0"

        End With

        ' A body is written only for a POST with non-empty data. Form encoding is used when no ContentType is passed in.
        If (Method = HTTPMethod.HTTP_POST AndAlso PostData <> "") Then
            If ContentType = "" Then ContentType = "application/x-www-form-urlencoded"

            postBytes = encoding.GetBytes(PostData)

            With PostRequest
                .ContentType = ContentType
                .ContentLength = postBytes.Length
            End With


            Try
                PostStream = PostRequest.GetRequestStream()
                PostStream.Write(postBytes, 0, postBytes.Length)
                PostStream.Close()
            Catch ex As Exception
                Return "Exception:" & ex.Message
            Finally
                If PostStream IsNot Nothing Then PostStream.Close()
            End Try
        End If

        Try
            Response = PostRequest.GetResponse()
            ' The True flag lets the reader pick the encoding from a byte-order mark; without one
            ' it reads UTF-8.
            Stream = New StreamReader(Response.GetResponseStream(), True)

            sResponse = Stream.ReadToEnd()
        Catch ex As WebException
            ' Only WebException is caught here, so any other exception while reading propagates.
            ' The error response is closed so its connection is released.
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return "Exception:" & ex.Message
        Finally
            If Stream IsNot Nothing Then Stream.Close()
        End Try
        Return sResponse
    End Function

    ''' <summary>
    ''' The caller owns the returned response and must close it; Nothing means the request failed
    ''' with a WebException.
    ''' </summary>
    Public Shared Function Send(ByVal URL As String, ByVal useZenvitorAgent As Boolean) As HttpWebResponse
        Dim WebRequest As HttpWebRequest = HttpWebRequest.Create(URL)
        Dim WebResponse As HttpWebResponse = Nothing

        With WebRequest
            .Method = "GET"
            If useZenvitorAgent Then
                .UserAgent = "Zenvitor"
            Else
                .UserAgent = UserAgent
            End If
        End With


        Try
            WebResponse = WebRequest.GetResponse()

            Return WebResponse
        Catch ex As WebException
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return Nothing
        End Try
    End Function
End Class
