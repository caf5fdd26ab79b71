' Wraps a remote file-storage HTTP API so a local file can be uploaded to a server-side path, and
' a stored file deleted, copied with its folder, or downloaded into a local folder. Each call
' builds its own RestClient from the configured endpoint, sends the API key header and treats only
' HTTP 200 as success. Upload reports failure by throwing, while the other methods return text
' instead: empty for success in delete and copy, the written local path for download, or the error
' text.
Imports System.IO
Imports System.Net
Imports RestSharp

Public Class SOLMETIAStorage
    Private Const API_KEY As String = "YOUR_API_KEY"
    ' The appSettings key Storage.Endpoint points the calls at another host; this is its default.
    Private Const DEFAULT_ENDPOINT As String = "https://fileupload.storage-host.example/api"

    Private Shared ReadOnly Property ENDPOINT As String
        Get
            ' A missing setting falls back to the default, but an empty setting stays empty.
            ' Trailing slashes are trimmed so the "/upload" suffix never doubles them, e.g.
            ' ".../api/" becomes ".../api/upload".
            Return If(System.Configuration.ConfigurationManager.AppSettings("Storage.Endpoint"), DEFAULT_ENDPOINT).TrimEnd("/"c)
        End Get
    End Property


    Public Shared Sub uploadFile(fileName As String, filepath As String)

        ' fileName is the local source path and filepath the server destination. An empty name
        ' returns quietly, but a name that does not exist throws.
        If String.IsNullOrEmpty(fileName) Then Exit Sub
        If File.Exists(fileName) = False Then
            Throw New Exception("Cannot access the file: " & fileName)
        End If

        Dim url As String = $"{ENDPOINT}/upload"
        Dim client As New RestClient(url)

        Dim request As IRestRequest = New RestRequest(Method.POST)
        request.AlwaysMultipartFormData = True
        request.AddHeader("X-API-KEY", API_KEY)
        request.AddParameter("path", filepath)
        request.AddFile("file", fileName, Nothing)

        Dim response As IRestResponse = client.Execute(request)
        ' Any other status, 201 or 204 included, throws with the response body as the message.
        If response.StatusCode <> HttpStatusCode.OK Then
            Throw New Exception(response.Content)
        End If
    End Sub

    Public Shared Function deleteFile(filepath As String) As String
        Try
            ' A null path is sent as empty, and escaping keeps spaces or "&" from splitting the
            ' query.
            Dim url As String = $"{ENDPOINT}/upload/delete?path={Uri.EscapeDataString(If(filepath, String.Empty))}"
            Dim client As New RestClient(url)

            Dim request As IRestRequest = New RestRequest(Method.DELETE)
            request.AlwaysMultipartFormData = True
            request.AddHeader("X-API-KEY", API_KEY)

            Dim response As IRestResponse = client.Execute(request)
            If response.StatusCode <> HttpStatusCode.OK Then
                ' The body is returned without the "Error: " prefix, so callers must treat any
                ' non-empty result as failure.
                Return response.Content
            End If

            Return String.Empty
        Catch ex As Exception
            Return "Error: " & ex.Message
        End Try
    End Function
    Public Shared Function copyFolder(fromFolder As String, toFolder As String) As String
        Try
            ' Each folder path is escaped on its own so one cannot leak into the other's query
            ' parameter.
            Dim url As String = $"{ENDPOINT}/upload/copyfolder?from={Uri.EscapeDataString(If(fromFolder, String.Empty))}&to={Uri.EscapeDataString(If(toFolder, String.Empty))}"
            Dim client As New RestClient(url)

            Dim request As IRestRequest = New RestRequest(Method.DELETE)
            request.AlwaysMultipartFormData = True
            request.AddHeader("X-API-KEY", API_KEY)

            Dim response As IRestResponse = client.Execute(request)
            If response.StatusCode <> HttpStatusCode.OK Then
                Return response.Content
            End If

            Return String.Empty
        Catch ex As Exception
            Return "Error: " & ex.Message
        End Try
    End Function

    Public Shared Function downloadFile(filepath As String, filenameOnly As String, tempFolder As String) As String

        Try
            Dim url As String = $"{ENDPOINT}/upload/download?path={Uri.EscapeDataString(If(filepath, String.Empty))}"
            Dim client As New RestClient(url)

            Dim request As IRestRequest = New RestRequest(Method.GET)
            request.AddHeader("X-API-KEY", API_KEY)

            Dim data() As Byte = client.DownloadData(request)

            ' A null result is the only case that counts as failure here, and it gets a fixed
            ' message.
            If Not IsNothing(data) Then
                Dim fileName As String = Path.Combine(tempFolder, filenameOnly)
                ' A file with the same name already in tempFolder is replaced by the downloaded
                ' bytes.
                If File.Exists(fileName) Then File.Delete(fileName)
                File.WriteAllBytes(fileName, data)
                Return fileName
            End If
            Return "Error: cannot download the file"
        Catch ex As Exception
            Return "Error: " & ex.Message
        End Try
    End Function
End Class
