Imports System.Globalization
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json.Linq

Namespace Global.Allocate365.Library.GoogleAPI

    ''' <summary>
    ''' Google's geocoding and places web API. The address is read from the appSettings key
    ''' GoogleAPI.Maps (default https://maps.googleapis.com), the key from GoogleAPI.Key.
    ''' </summary>
    Public Class GEOUtils

        ''' <summary>The address nearest the point, or "" when none is known.</summary>
        Public Shared Function ReverseGeocoding(lat As Double, lng As Double) As String
            Dim reply As JObject = Query("maps/api/geocode/json", "latlng", lat.ToString(CultureInfo.InvariantCulture) & "," & lng.ToString(CultureInfo.InvariantCulture))
            Dim first As JToken = reply.SelectToken("results[0].formatted_address")
            Return If(first Is Nothing, "", first.ToString())
        End Function

        Friend Shared Function Query(path As String, field As String, value As String) As JObject
            Dim base As String = If(System.Configuration.ConfigurationManager.AppSettings("GoogleAPI.Maps"), "https://maps.googleapis.com").TrimEnd("/"c)
            Dim key As String = If(System.Configuration.ConfigurationManager.AppSettings("GoogleAPI.Key"), "")
            Using client As New WebClient With {.Encoding = Encoding.UTF8}
                Return JObject.Parse(client.DownloadString(base & "/" & path & "?" & field & "=" & Uri.EscapeDataString(value) & "&key=" & Uri.EscapeDataString(key)))
            End Using
        End Function

    End Class

End Namespace
