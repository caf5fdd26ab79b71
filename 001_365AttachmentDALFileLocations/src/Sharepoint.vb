Imports System.Data.SqlClient
Imports System.Net
Imports Microsoft.ApplicationBlocks.Data
Imports Newtonsoft.Json
Imports RestSharp

''' <summary>
''' The SharePoint site and folder that attachments go to, and the sign-in that reaches them, kept
''' in the database of the connection given. Connect signs in (OAuth, the stored refresh token when
''' there is one), checks the file permission, finds the site and makes the folder. The sign-in and
''' Graph hosts are read from the appSettings keys Sharepoint.Login and Sharepoint.Graph, the
''' application id from Sharepoint.ClientId.
''' </summary>
Public Class Sharepoint
    ''' <summary>
    ''' Both the authorize and token requests send this scope, and offline_access is what makes the
    ''' token response include the refresh token that Connect keeps for later runs.
    ''' </summary>
    Private Const SCOPE As String = "offline_access Sites.ReadWrite.All Files.ReadWrite.All"
    ''' <summary>
    ''' Authorize and GetToken must send the same redirect address, because the code from the
    ''' sign-in page is only exchanged for that address.
    ''' </summary>
    Private Const REDIRECT As String = "http://localhost/"
    ''' <summary>
    ''' These are set once in the constructor. mLogin ends with a slash, so "authorize" and "token"
    ''' can be appended directly.
    ''' </summary>
    Private ReadOnly mConnStr, mLogin, mGraph, mClientId As String

    Public Property sitename As String = ""
    Public Property folder As String = ""
    Public Property refreshtoken As String = ""
    Public Property siteid As String = ""

    ''' <summary>
    ''' With no row from Sharepoint_Select, the four properties stay empty, so Connect takes the
    ''' interactive sign-in path.
    ''' </summary>
    Public Sub New(connStr As String)
        mConnStr = connStr
        ' Setting trims any trailing slash from the configured host first, so joining it to the
        ' path leaves exactly one slash.
        mLogin = Setting("Sharepoint.Login", "https://login.microsoftonline.com") & "/common/oauth2/v2.0/"
        mGraph = Setting("Sharepoint.Graph", "https://graph.microsoft.com") & "/v1.0"
        mClientId = Setting("Sharepoint.ClientId", "")
        Dim ds As DataSet = SqlHelper.ExecuteDataset(connStr, CommandType.StoredProcedure, "Sharepoint_Select")
        If ds.Tables(0).Rows.Count > 0 Then
            Dim row As DataRow = ds.Tables(0).Rows(0)
            sitename = row("SiteName").ToString()
            folder = row("Folder").ToString()
            ' A null column becomes an empty string through ToString, which Connect also reads as
            ' having no refresh token.
            refreshtoken = row("RefreshToken").ToString()
            siteid = row("SiteID").ToString()
        End If
    End Sub

    ''' <summary>
    ''' Connect changes siteid and refreshtoken only in memory, so save must be called after a
    ''' successful Connect for them to persist.
    ''' </summary>
    Public Sub save()
        Dim args() As SqlParameter = {New SqlParameter("@SiteName", SqlDbType.NVarChar) With {.Value = sitename},
            New SqlParameter("@Folder", SqlDbType.NVarChar) With {.Value = folder},
            New SqlParameter("@RefreshToken", SqlDbType.NVarChar) With {.Value = refreshtoken},
            New SqlParameter("@SiteID", SqlDbType.NVarChar) With {.Value = siteid}}
        SqlHelper.ExecuteNonQuery(mConnStr, CommandType.StoredProcedure, "Sharepoint_Save", args)
    End Sub

    ''' <summary>
    ''' True when signed in with file permission, the site found and the folder there; a refusal
    ''' throws with the reason.
    ''' </summary>
    Public Function Connect() As Boolean
        Dim token As SharepointToken
        ' A stored refresh token is exchanged without any prompt; otherwise a code is first
        ' fetched from the sign-in page.
        If refreshtoken <> "" Then
            token = GetToken("refresh_token", "refresh_token", refreshtoken)
        Else
            token = GetToken("authorization_code", "code", Authorize())
        End If
        ' This is checked before any Graph call, so a token without file permission never reaches
        ' the site search.
        If Not token.hasFullSharePointPermission() Then Throw New Exception("The account has not given the permission to read and write files (Files.ReadWrite.All).")

        ' The search can return partial matches, so the loop below keeps the first result whose
        ' name or display name equals sitename, ignoring case. For example, "Ops Team" is skipped
        ' when looking for "ops".
        Dim found = Graph(Of SharepointSearchResponse)(token, Method.GET, "/sites?search=" & Uri.EscapeDataString(sitename), Nothing)
        Dim site As SharepoinSearchResult = Nothing
        If found IsNot Nothing AndAlso found.value IsNot Nothing Then
            site = found.value.FirstOrDefault(Function(s) String.Equals(s.name, sitename, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(s.displayName, sitename, StringComparison.OrdinalIgnoreCase))
        End If
        If site Is Nothing Then Throw New Exception("Cannot find the sharepoint site: " & sitename)

        ' The empty object serializes to {}, which marks the new item as a folder. The conflict
        ' setting asks Graph to replace an item of the same name rather than fail.
        Dim body As New Dictionary(Of String, Object) From {{"name", folder}, {"folder", New Object}, {"@microsoft.graph.conflictBehavior", "replace"}}
        ' The response is discarded; only a failure matters, and Graph throws on that.
        Graph(Of SharepointCreateFolderResponse)(token, Method.POST, "/sites/" & site.id & "/drive/root/children", body)
        ' These are assigned only after every step has succeeded, so a failed Connect leaves the
        ' old values in place.
        siteid = site.id
        refreshtoken = token.refresh_token
        Return True
    End Function

    Private Shared Function Setting(key As String, defaultValue As String) As String
        ' A missing key gives Nothing, so the default is used instead.
        Return If(System.Configuration.ConfigurationManager.AppSettings(key), defaultValue).TrimEnd("/"c)
    End Function

    ''' <summary>The code the sign-in page hands back to the redirect address.</summary>
    Private Function Authorize() As String
        ' Redirects are not followed, so the Location header of the sign-in redirect can be read
        ' here rather than requesting the redirect address.
        Dim client As New RestClient(mLogin & "authorize") With {.FollowRedirects = False}
        Dim request As IRestRequest = New RestRequest(Method.GET)
        request.AddQueryParameter("client_id", mClientId)
        request.AddQueryParameter("response_type", "code")
        request.AddQueryParameter("redirect_uri", REDIRECT)
        request.AddQueryParameter("scope", SCOPE)
        Dim response As IRestResponse = client.Execute(request)
        Dim location = response.Headers.FirstOrDefault(Function(h) String.Equals(h.Name, "Location", StringComparison.OrdinalIgnoreCase))
        Dim code As String = Nothing
        If location IsNot Nothing Then
            ' For example, a query of "?code=a%2Bb&state=1" splits into "code=a%2Bb" and
            ' "state=1". Substring(5) then leaves "a%2Bb", which unescapes to "a+b".
            code = New Uri(location.Value.ToString()).Query.TrimStart("?"c).Split("&"c).Where(Function(p) p.StartsWith("code=")).Select(Function(p) Uri.UnescapeDataString(p.Substring(5))).FirstOrDefault()
        End If
        If String.IsNullOrEmpty(code) Then Throw New Exception("The sign-in to sharepoint was not completed.")
        Return code
    End Function

    Private Function GetToken(grantType As String, field As String, value As String) As SharepointToken
        Dim client As New RestClient(mLogin & "token")
        Dim request As IRestRequest = New RestRequest(Method.POST)
        request.AddParameter("client_id", mClientId)
        request.AddParameter("grant_type", grantType)
        ' The grant supplies the field name: "code" with the authorization code, or
        ' "refresh_token" with the stored token.
        request.AddParameter(field, value)
        request.AddParameter("redirect_uri", REDIRECT)
        request.AddParameter("scope", SCOPE)
        Dim response As IRestResponse = client.Execute(request)
        ' Anything other than 200 throws, using the response body when there is one, otherwise the
        ' transport error.
        If response.StatusCode <> HttpStatusCode.OK Then Throw New Exception("Sharepoint sign-in refused: " & If(response.Content <> "", response.Content, response.ErrorMessage))
        Return JsonConvert.DeserializeObject(Of SharepointToken)(response.Content)
    End Function

    ''' <summary>
    ''' mGraph already ends in the version segment, so path must begin with "/".
    ''' </summary>
    Private Function Graph(Of T)(token As SharepointToken, verb As Method, path As String, body As Object) As T
        Dim client As New RestClient(mGraph & path)
        Dim request As IRestRequest = New RestRequest(verb)
        request.AddHeader("Authorization", "Bearer " & token.access_token)
        If body IsNot Nothing Then request.AddParameter("application/json", JsonConvert.SerializeObject(body), ParameterType.RequestBody)
        Dim response As IRestResponse = client.Execute(request)
        ' Any status outside the success range throws.
        If Not response.IsSuccessful Then Throw New Exception("Sharepoint: " & If(response.Content, response.ErrorMessage))
        Return JsonConvert.DeserializeObject(Of T)(response.Content)
    End Function
End Class
