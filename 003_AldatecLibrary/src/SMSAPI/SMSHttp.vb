Imports System.IO
Imports System.Net
Imports System.Text

Namespace SMSAPI
    ''' <summary>
    ''' The HTTP calls of the SMS and push provider classes. Each provider's address can be set in
    ''' the program's appSettings under "SMSAPI.&lt;provider&gt;"; the provider's own host is the default.
    ''' </summary>
    Friend Module SMSHttp

        Friend Function Address(provider As String, defaultUrl As String) As String
            Dim configured As String = Utils.ReadConfig("SMSAPI." & provider)
            Return If(configured.Length > 0, configured.TrimEnd("/"c), defaultUrl)
        End Function

        Friend Function Query(ParamArray pairs() As String) As String
            Dim parts As New List(Of String)
            For i As Integer = 0 To pairs.Length - 2 Step 2
                parts.Add(pairs(i) & "=" & Uri.EscapeDataString(If(pairs(i + 1), "")))
            Next
            Return String.Join("&", parts)
        End Function

        ''' <summary>
        ''' Sends the request and returns the answer's text, also for an HTTP error status.
        ''' </summary>
        Friend Function Send(method As String, url As String, Optional body As String = Nothing, Optional contentType As String = "application/x-www-form-urlencoded",
                             Optional headers As Dictionary(Of String, String) = Nothing) As String
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            request.Method = method
            If headers IsNot Nothing Then
                For Each h In headers
                    request.Headers(h.Key) = h.Value
                Next
            End If
            If body IsNot Nothing Then
                Dim data() As Byte = Encoding.UTF8.GetBytes(body)
                request.ContentType = contentType
                request.ContentLength = data.Length
                Using s As Stream = request.GetRequestStream()
                    s.Write(data, 0, data.Length)
                End Using
            End If
            Dim response As WebResponse
            Try
                response = request.GetResponse()
            Catch ex As WebException When ex.Response IsNot Nothing
                response = ex.Response
            End Try
            Using response
                Using reader As New StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            End Using
        End Function

    End Module
End Namespace
