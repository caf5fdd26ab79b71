' Posts SMS sends and balance queries to SMS Global over HTTP and returns the raw response body.
' SendSMS adds a MAC Authorization header, computed by Utils.HMACSHA256 over a timestamp, method,
' path, host and port, then form-encodes the origin, destination and message.
' GetCreditsviaSMSGlobal sends user and password fields instead. Both methods turn the body into
' UTF-8 bytes, set ContentLength from them, write and close the request stream, then read the
' response, and all errors reach the caller.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web

Namespace SMSAPI
    Public Class SMSGlobalMXTAPI

        Public Shared Function SendSMS(ByVal FromMobile As String, ByVal AccountName As String, ByVal AccountPassword As String, ByVal Mobile As String, ByVal Msg As String) As String
            ' Spaces are stripped from both numbers, so "12 34" is sent as "1234".
            Mobile = Mobile.Replace(" ", "").Trim
            FromMobile = FromMobile.Replace(" ", "").Trim
            Dim apiSecret As String = AccountPassword
            Dim apiKey As String = AccountName
            Dim request As HttpWebRequest
            Dim response As HttpWebResponse = Nothing
            Dim reader As StreamReader
            Dim address As Uri
            Dim data As StringBuilder
            Dim byteData() As Byte
            Dim postStream As Stream = Nothing
            Dim authHeader As String = ""

            ' This is milliseconds since the Unix epoch. It is sent as ts, and its text is reused
            ' as the nonce, so the two values are always identical.
            Dim timestamp As Object = CLng(DateTime.UtcNow.Subtract(New DateTime(1970, 1, 1)).TotalMilliseconds)
            Dim nonce As String = timestamp.ToString
            ' The signed text is seven lines, each ending in a line feed: ts, nonce, method, path,
            ' host, port and an empty extra-data line. With ts 1000 it reads
            ' "1000\n1000\nPOST\n/v2/sms/\napi.smsglobal.com\n443\n\n". The path, host and port
            ' here are fixed text, so they must be edited if the endpoint changes.
            Dim macBuilder As New StringBuilder()
            macBuilder.Append(timestamp)
            macBuilder.Append(vbLf)
            macBuilder.Append(nonce)
            macBuilder.Append(vbLf)
            macBuilder.Append("POST")
            macBuilder.Append(vbLf)
            macBuilder.Append("/v2/sms/")
            macBuilder.Append(vbLf)
            macBuilder.Append("api.smsglobal.com")
            macBuilder.Append(vbLf)
            macBuilder.Append("443")
            macBuilder.Append(vbLf)
            macBuilder.Append("")
            macBuilder.Append(vbLf)
            Dim requestString As String = macBuilder.ToString
            macBuilder = Nothing
            Dim mac As String = Utils.HMACSHA256(requestString, apiSecret)
            ' apiKey (the AccountName) is sent as the MAC id, while apiSecret (the
            ' AccountPassword) only keys the HMAC and is not sent.
            authHeader = String.Format("MAC id=""{0}"",ts=""{1}"",nonce=""{2}"",mac=""{3}""", apiKey, timestamp, nonce, mac)

            ' The address comes from SMSHttp.Address under the key "SMSGlobalMXT", with the public
            ' v2 endpoint as the second argument.
            address = New Uri(SMSHttp.Address("SMSGlobalMXT", "https://api.smsglobal.com/v2/sms/"))
            request = DirectCast(WebRequest.Create(address), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.Headers("Authorization") = authHeader
            request.KeepAlive = True

            data = New StringBuilder()
            data.Append("origin=" & Uri.EscapeDataString(FromMobile))
            data.Append("&destination=" & Uri.EscapeDataString(Mobile))
            data.Append("&message=" & Uri.EscapeDataString(Msg))

            byteData = Encoding.UTF8.GetBytes(data.ToString)
            ' ContentLength comes from the same byte array that is written below, so the declared
            ' length and the body always match.
            request.ContentLength = byteData.Length

            Try
                postStream = request.GetRequestStream()
                postStream.Write(byteData, 0, byteData.Length)
            Finally
                If postStream IsNot Nothing Then postStream.Close()
            End Try

            ' Any failure getting or reading the response, including HTTP error statuses raised as
            ' WebException, reaches the caller.
            Try
                response = DirectCast(request.GetResponse(), HttpWebResponse)
                reader = New StreamReader(response.GetResponseStream())
                Dim result As String = reader.ReadToEnd
                Return result
            Catch ex As Exception
                Throw
            Finally
                If response IsNot Nothing Then response.Close()
            End Try
            Return ""
        End Function

        ''' <summary>
        ''' As in SendSMS, errors from both the request and the response propagate to the caller.
        ''' </summary>
        Public Shared Function GetCreditsviaSMSGlobal(ByVal AccountName As String, ByVal AccountPassword As String) As String
            Dim request As HttpWebRequest
            Dim response As HttpWebResponse = Nothing
            Dim reader As StreamReader
            Dim address As Uri
            Dim data As StringBuilder
            Dim byteData() As Byte
            Dim postStream As Stream = Nothing

            address = New Uri(SMSHttp.Address("SMSGlobal", "https://www.smsglobal.com/http-api.php"))
            request = DirectCast(WebRequest.Create(address), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            ' The balance request uses HTTP/1.0. HttpUtility.UrlEncode encodes a space as "+",
            ' where SendSMS's EscapeDataString uses "%20".
            request.ProtocolVersion = HttpVersion.Version10

            data = New StringBuilder()
            data.Append("action=balancesms")
            data.Append("&user=" & HttpUtility.UrlEncode(AccountName))
            data.Append("&password=" & HttpUtility.UrlEncode(AccountPassword))

            byteData = Encoding.UTF8.GetBytes(data.ToString)
            request.ContentLength = byteData.Length

            Try
                postStream = request.GetRequestStream()
                postStream.Write(byteData, 0, byteData.Length)
            Finally
                If postStream IsNot Nothing Then postStream.Close()
            End Try

            Try
                response = DirectCast(request.GetResponse(), HttpWebResponse)
                reader = New StreamReader(response.GetResponseStream())
                Return reader.ReadToEnd
            Finally
                If response IsNot Nothing Then response.Close()
            End Try
        End Function

    End Class
End Namespace
