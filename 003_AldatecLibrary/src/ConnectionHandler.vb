' Tests network reachability, either by resolving a host name or by requesting a web address and
' treating an HTTP 200 reply as online. CheckConnectedState and CheckMultiple both build on
' CheckOnce, which turns every failure into False, so none of these checks throws to the caller.
Imports System.Net

Public Class ConnectionHandler


    Shared Function CheckConnectedState() As Boolean
        ' Probes one public web address (appSettings "ConnectionCheck.Address" replaces it). Any
        ' outcome other than status 200 counts as offline.
        Return CheckOnce(If(Utils.ReadConfig("ConnectionCheck.Address") <> "", Utils.ReadConfig("ConnectionCheck.Address"), "http://www.google.com.au"))
    End Function

    ''' <summary>
    ''' Gives True only when Dns.GetHostEntry returns without throwing; every exception, including
    ''' an unknown host, gives False.
    ''' </summary>
    Shared Function CheckDnsResolve(ByVal targetAddress As String) As Boolean

        Dim retVal As Boolean = False

        Try
            Dim hostEntry As IPHostEntry = Dns.GetHostEntry(targetAddress)
            retVal = True
        Catch ex As Exception
            Dim err As String = ex.Message
        End Try

        Return retVal
    End Function

    Shared Function CheckOnce(ByVal targetAddress As String) As Boolean

        Dim request As HttpWebRequest
        Dim response As HttpWebResponse
        Dim retVal As Boolean = False
        Try
            request = WebRequest.Create(targetAddress)
            ' GetResponse throws a WebException for non-success statuses, so those replies end in
            ' the WebException handler, which closes any error response it carries.
            response = request.GetResponse()
            request.Abort()
            If (response.StatusCode = HttpStatusCode.OK) Then
                retVal = True
            End If
            response.GetResponseStream().Close()
        Catch wex As WebException
            Dim ifError As String = wex.Message
            If wex.Response IsNot Nothing Then
                wex.Response.Close()
            End If
            retVal = False
        Catch ex As Exception
            Dim err As String = ex.Message
            retVal = False
        Finally
            request = Nothing
            response = Nothing
        End Try

        Return retVal

    End Function

    Shared Function CheckMultiple(ByVal targetAddress As String, ByVal timesToCheck As Integer) As Boolean

        Dim count As Integer = 0

        ' Makes up to timesToCheck attempts and stops at the first success. For example, 3 allows
        ' three requests, while 0 or a negative count makes no request and returns False.
        Do While count < timesToCheck

            If CheckOnce(targetAddress) Then
                Return True
            Else
                ' Only the increment of count matters here; the Math.Min result is discarded.
                Math.Min(System.Threading.Interlocked.Increment(count), count - 1)
            End If

        Loop

        Return False

    End Function

End Class
