' Looks up a country ID by name on top of Country.SelectAllAsListCountry.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class CountryExtended

#Region "Do not change"

    ''' <summary>
    ''' Compares names case-insensitively after trimming, so " australia " matches "Australia", and
    ''' the first match wins. It returns 0 when nothing matches, when the list is Nothing, or when
    ''' an error such as a Nothing argument was logged.
    ''' </summary>
    Public Shared Function GetCountryID(ByVal country As String) As Integer
        Try
            Dim lst As List(Of Country) = Aldatec.Library.DAL.Country.SelectAllAsListCountry
            If Not lst Is Nothing Then
                For Each c As Country In lst
                    If c.CountryName.ToLower.Trim = country.ToLower.Trim Then
                        Return c.CountryID
                    End If
                Next
            End If

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try
        Return 0
    End Function

#End Region

End Class
End Namespace
