Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

' Clients of the GPS providers' web APIs, with the members the GPS settings page, the supplier's
' assets and the job list call. Each provider's address is read from the appSettings key
' GPSIntegration.<provider> (Track365, NavmanWireless, DataInTrans, FleetLocateAU, EziwayTech), the
' provider's own host being the default. Every request carries the account as Basic credentials.
Namespace Global.Allocate365.GPSIntegration

    ''' <summary>
    ''' Shared request plumbing for the provider classes: Address builds each base address from
    ''' configuration, Send performs the JSON call and maps errors, Login posts the account, and
    ''' GateUserData reads a user's position.
    ''' </summary>
    Friend Module GPSHttp

        Friend Function Address(provider As String, defaultUrl As String) As String
            ' A configured value replaces the default; the trailing slash is removed from either
            ' so that callers can append "/path".
            Return If(System.Configuration.ConfigurationManager.AppSettings("GPSIntegration." & provider), defaultUrl).TrimEnd("/"c)
        End Function

        ''' <summary>
        ''' The JSON answer; Nothing when the provider has nothing at that address (404). Any other
        ''' refusal throws with the provider's message.
        ''' </summary>
        Friend Function Send(method As String, url As String, user As String, pwd As String, Optional body As Object = Nothing) As JToken
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            request.Method = method
            request.Accept = "application/json"
            request.Headers("Authorization") = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(user & ":" & pwd))
            ' Login is the caller that passes a body; it is serialized as JSON, e.g. an object
            ' with username and password members.
            If body IsNot Nothing Then
                Dim data() As Byte = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(body))
                request.ContentType = "application/json"
                ' ContentLength has to be set before the request stream is opened.
                request.ContentLength = data.Length
                Using s As Stream = request.GetRequestStream()
                    s.Write(data, 0, data.Length)
                End Using
            End If
            Dim text As String
            Try
                Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    text = reader.ReadToEnd()
                End Using
            Catch ex As WebException When ex.Response IsNot Nothing
                ' A 404 counts as "nothing there"; callers turn Nothing into empty lists or no
                ' result.
                If DirectCast(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.NotFound Then Return Nothing
                Using reader As New StreamReader(ex.Response.GetResponseStream())
                    text = reader.ReadToEnd()
                End Using
                Dim message As String = text
                Try
                    ' If the error body is JSON with an "error" member, that member's text becomes
                    ' the message; a body that is not JSON is used whole.
                    Dim reason As JToken = JToken.Parse(text).SelectToken("error")
                    If reason IsNot Nothing Then message = reason.ToString()
                Catch jex As JsonException
                End Try
                ' The WebException is kept as the inner exception.
                Throw New Exception(message, ex)
            End Try
            ' An empty body gives Nothing, the same as a 404.
            Return If(text.Trim() = "", Nothing, JToken.Parse(text))
        End Function

        Friend Function Login(url As String, user As String, pwd As String) As JToken
            ' The account travels both as Basic credentials and as the JSON body. Any answer that
            ' does not throw counts as a successful sign-in for the TestGPSConnection callers.
            Return Send("POST", url, user, pwd, New With {.username = user, .password = pwd})
        End Function

        Friend Function Esc(value As String) As String
            ' Nothing is treated as empty because Uri.EscapeDataString throws on null.
            Return Uri.EscapeDataString(If(value, ""))
        End Function

        ''' <summary>The last position of a user of a GpsGate server (Track365, DataInTrans).</summary>
        Friend Function GateUserData(base As String, user As String, pwd As String, gpsId As String) As GPSGateRestUserData
            ' A 404 or an answer that is not an array gives Nothing.
            Dim users As JArray = TryCast(Send("GET", base & "/users?username=" & Esc(gpsId), user, pwd), JArray)
            If users Is Nothing Then Return Nothing
            ' The returned list is searched again for an exact username match, case ignored.
            Dim found As JToken = users.FirstOrDefault(Function(u) String.Equals(CStr(u("username")), gpsId, StringComparison.OrdinalIgnoreCase))
            Dim position As JToken = If(found Is Nothing, Nothing, found.SelectToken("trackPoint.position"))
            ' A user without trackPoint.position, or no matching user, gives Nothing.
            Return If(position Is Nothing, Nothing, position.ToObject(Of GPSGateRestUserData)())
        End Function

    End Module

    ''' <summary>
    ''' Filled by ToObject from the JSON position objects of tracks.
    ''' </summary>
    Public Class Position
        Public Property latitude As Double
        Public Property longitude As Double
        Public Property altitude As Double
    End Class

    Public Class GPSGateRestUserData
        Public Property latitude As Double
        Public Property longitude As Double
        Public Property altitude As Double
    End Class

    ''' <summary>
    ''' Shape of each entry in the users list that getAllUsers converts.
    ''' </summary>
    Public Class User
        Public Property username As String
        Public Property name As String
        Public Property devices As List(Of UserDevice)
    End Class

    Public Class UserDevice
        Public Property imei As String
    End Class

    ''' <summary>Track365 (a GpsGate server); constructing it signs in to the application.</summary>
    Public Class clsTrack365Rest
        Private ReadOnly mBase, mUser, mPwd As String

        Public Sub New(appId As Integer, user As String, pwd As String)
            ' Example: appId 7 appends "/applications/7" to the provider address; every call of
            ' this instance builds on mBase.
            mBase = Address("Track365", "https://track365.com.au/comGpsGate/api/v.1") & "/applications/" & appId
            mUser = user
            mPwd = pwd
            ' Signing in during construction makes New throw for a bad account; the token answer
            ' is not kept, and later calls rely on the Basic credentials.
            Login(mBase & "/tokens", user, pwd)
        End Sub

        Public Function getAllUsers() As List(Of User)
            Dim users As JToken = Send("GET", mBase & "/users", mUser, mPwd)
            ' A 404 gives an empty list rather than Nothing.
            Return If(users Is Nothing, New List(Of User), users.ToObject(Of List(Of User))())
        End Function

        Public Function getUserData(gpsId As String) As GPSGateRestUserData
            Return GateUserData(mBase, mUser, mPwd, gpsId)
        End Function

        Public Sub GetAddressFromPosition(pos As Position, ByRef address As String)
            ' Reverse geocodes through GEOUtils; a point with no known address sets address to "".
            address = Allocate365.Library.GoogleAPI.GEOUtils.ReverseGeocoding(pos.latitude, pos.longitude)
        End Sub

        ''' <summary>Adds the positions the user's device sent since fromDate; "" when read, else the reason.</summary>
        Public Function getMachineMovements(gpsId As String, fromDate As Date, positions As List(Of Position)) As String
            Try
                ' fromDate is sent in the sortable "s" pattern (year-month-day, T, then time) and
                ' escaped for the query string.
                Dim track As JToken = Send("GET", mBase & "/users/" & Esc(gpsId) & "/tracks?from=" & Esc(fromDate.ToString("s")), mUser, mPwd)
                If track Is Nothing Then Return "There are no movements for " & gpsId
                For Each point As JToken In track
                    ' A track point may hold its coordinates under position or directly; either
                    ' form is converted.
                    positions.Add(If(point.SelectToken("position"), point).ToObject(Of Position)())
                Next
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function
    End Class

    ''' <summary>DataInTrans (a GpsGate server), signed in with the account of the GPS settings.</summary>
    Public Class clsDataInTrans
        Private ReadOnly mUser, mPwd As String

        Public Sub New()
            ' The account comes from the stored GPS settings; nothing is sent at construction.
            Dim info As Aldatec.Library.DAL.GPSLoginInfo = Aldatec.Library.DAL.GPSLoginInfo.getInfo()
            mUser = info.UserName
            mPwd = info.Password
        End Sub

        Private Shared Function Base() As String
            Return Address("DataInTrans", "https://gps.dataintrans.com.au/comGpsGate/api/v.1")
        End Function

        ''' <summary>
        ''' True when the token request succeeds; err is assigned only on failure.
        ''' </summary>
        Public Shared Function TestGPSConnection(user As String, pwd As String, ByRef err As String) As Boolean
            Try
                Login(Base() & "/tokens", user, pwd)
                Return True
            Catch ex As Exception
                err = ex.Message
                Return False
            End Try
        End Function

        Public Function getUserData(gpsId As String) As GPSGateRestUserData
            ' Unlike clsTrack365Rest, the base has no application segment.
            Return GateUserData(Base(), mUser, mPwd, gpsId)
        End Function

        Public Sub GetAddressFromPosition(pos As Position, ByRef address As String)
            address = Allocate365.Library.GoogleAPI.GEOUtils.ReverseGeocoding(pos.latitude, pos.longitude)
        End Sub
    End Class

    ''' <summary>Navman Wireless (OnlineAVL2); constructing it logs on and keeps the session.</summary>
    Public Class clsNavmanWireless
        Private ReadOnly mBase, mUser, mPwd As String

        Public Sub New(user As String, pwd As String)
            mBase = Address("NavmanWireless", "https://onlineavl2.navmanwireless.com/api")
            mUser = user
            mPwd = pwd
            Dim session As JToken = Login(mBase & "/logon", user, pwd)
            ' The logon answer's sessionId and ownerId are saved for later use through GPSUtils.
            Aldatec.Library.DAL.GPSUtils.Navman_SaveLastLogin(CStr(session("sessionId")), CStr(session("ownerId")))
        End Sub

        Public Shared Function TestGPSConnection(user As String, pwd As String) As Boolean
            Try
                ' The test builds a full instance, so a successful test also saves the last login;
                ' a failure gives False without the reason.
                Dim navman As New clsNavmanWireless(user, pwd)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function getDevices() As List(Of OnlineAVL2.VehicleInfo)
            Dim list As JToken = Send("GET", mBase & "/vehicles", mUser, mPwd)
            Return If(list Is Nothing, New List(Of OnlineAVL2.VehicleInfo), list.ToObject(Of List(Of OnlineAVL2.VehicleInfo))())
        End Function

        ''' <summary>The vehicle's latest snapshot, or Nothing.</summary>
        Public Function GetVehicleLocation(gpsId As String) As OnlineAVL2.VehicleSnapShot
            ' The vehicle id is escaped into the query string; a 404, an answer that is not an
            ' array, or an empty array gives Nothing.
            Dim shots As JArray = TryCast(Send("GET", mBase & "/snapshots?VehicleId=" & Esc(gpsId), mUser, mPwd), JArray)
            If shots Is Nothing OrElse shots.Count = 0 Then Return Nothing
            ' The last entry of the answer is taken as the latest snapshot.
            Return shots.Last.ToObject(Of OnlineAVL2.VehicleSnapShot)()
        End Function
    End Class

End Namespace

Namespace Global.Allocate365.GPSIntegration.OnlineAVL2

    ''' <summary>
    ''' Shape of each entry in the vehicles list that getDevices converts.
    ''' </summary>
    Public Class VehicleInfo
        Public Property VehicleId As String
        Public Property Registration As String
        Public Property DisplayName As String
        Public Property Notes As String
    End Class

    ''' <summary>
    ''' Shape of a snapshot entry that GetVehicleLocation converts.
    ''' </summary>
    Public Class VehicleSnapShot
        Public Property VehicleId As String
        Public Property Latitude As Double
        Public Property Longitude As Double
        Public Property Location As String
    End Class

End Namespace

Namespace Global.Allocate365.GPSIntegration.FleetLocateAU

    ''' <summary>FleetLocate (AVL) of one account.</summary>
    Public Class clsFleetLocateAU
        Private ReadOnly mBase, mUser, mPwd As String

        Public Sub New(appId As Integer, user As String, pwd As String)
            ' The account id is escaped into the path, e.g. appId 12 gives "/accounts/12" after
            ' the provider address.
            mBase = Base(appId.ToString())
            mUser = user
            mPwd = pwd
        End Sub

        ''' <summary>
        ''' Shared so that TestGPSConnection can build the same address without an instance.
        ''' </summary>
        Private Shared Function Base(account As String) As String
            Return Address("FleetLocateAU", "https://api.fleetlocate.com.au/v1") & "/accounts/" & Esc(account)
        End Function

        Public Shared Function TestGPSConnection(appId As String, user As String, pwd As String, ByRef err As String) As Boolean
            Try
                Login(Base(appId) & "/login", user, pwd)
                Return True
            Catch ex As Exception
                err = ex.Message
                Return False
            End Try
        End Function

        Public Function getAssets() As List(Of Asset)
            Dim list As JToken = Send("GET", mBase & "/assets", mUser, mPwd)
            Return If(list Is Nothing, New List(Of Asset), list.ToObject(Of List(Of Asset))())
        End Function

        ''' <summary>The asset whose id or serial is the GPS identifier, from the list given or read now.</summary>
        Public Function findAsset(id As String, assets As List(Of Asset)) As Asset
            ' Passing a list avoids a request per lookup; with Nothing, the assets are read again
            ' on each call. Matching is exact and case-sensitive, and no match gives Nothing.
            Return If(assets, getAssets()).FirstOrDefault(Function(a) a.id = id OrElse a.serial = id)
        End Function
    End Class

    ''' <summary>
    ''' Both id and serial can hold the GPS identifier that findAsset matches.
    ''' </summary>
    Public Class Asset
        Public Property id As String
        Public Property serial As String
        Public Property name As String
        Public Property notes As String
        Public Property latitude As Double
        Public Property longitude As Double
        Public Property address As String
    End Class

End Namespace

Namespace Global.Allocate365.GPSIntegration.EziwayTech

    Public Class clsEziwayTech
        Private ReadOnly mUser, mPwd As String

        ''' <summary>
        ''' Nothing is sent at construction; each request carries the stored account.
        ''' </summary>
        Public Sub New(user As String, pwd As String)
            mUser = user
            mPwd = pwd
        End Sub

        Private Shared Function Base() As String
            ' The address is read from configuration on each call rather than cached.
            Return Address("EziwayTech", "https://api.eziwaytech.com/v1")
        End Function

        Public Shared Function TestGPSConnection(user As String, pwd As String, ByRef err As String) As Boolean
            Try
                Login(Base() & "/login", user, pwd)
                Return True
            Catch ex As Exception
                err = ex.Message
                Return False
            End Try
        End Function

        Public Function getAllDevices() As List(Of Device)
            Dim list As JToken = Send("GET", Base() & "/devices", mUser, mPwd)
            ' A 404 gives an empty list rather than Nothing.
            Return If(list Is Nothing, New List(Of Device), list.ToObject(Of List(Of Device))())
        End Function
    End Class

    ''' <summary>
    ''' Shape of each entry in the devices list that getAllDevices converts.
    ''' </summary>
    Public Class Device
        Public Property imei As String
        Public Property name As String
        Public Property group As String
    End Class

End Namespace
