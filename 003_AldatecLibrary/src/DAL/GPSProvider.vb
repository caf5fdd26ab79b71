' Represents a row of the GPSProvider table and wraps its stored procedures for listing,
' selecting, inserting, updating and deleting providers. getGPSProviderByID instead maps a
' provider's stored name onto the GPSProviderType enum by matching parts of the name. The
' stored-procedure helpers log errors through LogError and report failure as -1 or Nothing instead
' of throwing, while getGPSProviderByID lets database errors reach its caller.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors

Namespace DAL
Public Class GPSProvider
    Private m_GPSProviderID As Integer = 0
    ''' <summary>
    ''' Each alias has the same value as its main member and compares equal to it, for example
    ''' FleetLocate_AU = AVL = 4. Because values repeat, ToString on such a value may return any
    ''' name that shares it. None (100) lies outside 1 to 5.
    ''' </summary>
    Public Enum GPSProviderType
        Navman = 1
        Track365 = 2
        DataInTrans = 3
        AVL = 4
        EziwayGPS = 5
        ' The spellings the supplier asset and GPS settings screens use.
        NavmanWireless = Navman
        NAVMAN_Wireless = Navman
        track365_geoLocation = Track365
        Datatrans = DataInTrans
        FleetLocate_AU = AVL
        None = 100
    End Enum


    Private m_ProviderName As String = ""

    Public Sub New()

    End Sub

    Public Sub New(GPSProviderID As Integer, ProviderName As String)
        m_GPSProviderID = GPSProviderID
        m_ProviderName = ProviderName
    End Sub

    ''' <summary>
    ''' The row must hold non-null GPSProviderID and ProviderName values, which are converted
    ''' implicitly to Integer and String.
    ''' </summary>
    Public Sub New(ByVal Data As DataRow)
        m_GPSProviderID = Data("GPSProviderID")
        m_ProviderName = Data("ProviderName")

    End Sub

    ''' <summary>
    ''' Matches the exact name "Track365" first, then checks case-sensitive substrings in order, so
    ''' the first match wins. "Navman Wireless" gives Navman, and a name containing "FleetLocate" or
    ''' "AVL" gives AVL. "track365_geoLocation" matches nothing and gives None, because the search
    ''' is case-sensitive. An unknown id also gives None.
    ''' </summary>
    Public Shared Function getGPSProviderByID(ByVal GPSProviderID As Integer) As GPSProviderType

        Dim pram(0) As SqlParameter
        pram(0) = New SqlParameter("@GPSProviderID", SqlDbType.Int, 4)
        pram(0).Direction = ParameterDirection.Input
        pram(0).Value = GPSProviderID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select ProviderName from GPSProvider where GPSProviderID=@GPSProviderID", pram)

        If ds.Tables(0).Rows.Count > 0 Then
            Dim providerNameValue As String = ds.Tables(0).Rows(0)("ProviderName")
            Select Case providerNameValue
                Case "Track365"
                    Return GPSProviderType.Track365
                Case Else
                    If providerNameValue.IndexOf("Navman") >= 0 Then
                        Return GPSProviderType.Navman
                    ElseIf providerNameValue.IndexOf("DataInTran") >= 0 Then
                        Return GPSProviderType.DataInTrans
                    ElseIf providerNameValue.IndexOf("FleetLocate") >= 0 OrElse providerNameValue.IndexOf("AVL") >= 0 Then
                        Return GPSProviderType.AVL
                    ElseIf providerNameValue.IndexOf("Eziway") >= 0 Then
                        Return GPSProviderType.EziwayGPS
                    Else
                        Return GPSProviderType.None
                    End If

            End Select
        Else
            Return GPSProviderType.None
        End If


    End Function

    ''' <summary>
    ''' When the query fails, the error is logged and the function ends without a Return, so it
    ''' yields Nothing.
    ''' </summary>
    Public Shared Function SelectAllGPSProvider() As DataSet
        Try

            Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "GPSProvider_SelectAll")
            Return ds
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Function
    ''' <summary>
    ''' On an error, the list built so far is discarded, the error is logged, and the function
    ''' yields Nothing.
    ''' </summary>
    Public Shared Function SelectAllAsListGPSProvider() As List(Of GPSProvider)
        Dim listItem As New List(Of GPSProvider)
        Try

            Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "GPSProvider_SelectAll")
            For Each dr As DataRow In ds.Tables(0).Rows

                listItem.Add(New GPSProvider(dr))
            Next
            Return listItem
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing when no row comes back, and also after logging an error.
    ''' </summary>
    Public Shared Function SelectGPSProvider(ByVal GPSProviderID As Integer) As GPSProvider
        Dim paramList(0) As SqlParameter
        paramList(0) = New SqlParameter("@GPSProviderID", SqlDbType.Int, 4)
        paramList(0).Direction = ParameterDirection.Input
        paramList(0).Value = GPSProviderID
        Try

            Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "GPSProvider_Select", paramList)
            If ds Is Nothing Then Return Nothing
            If ds.Tables.Count < 1 Then Return Nothing
            If ds.Tables(0).Rows.Count < 1 Then Return Nothing


            Return New GPSProvider(ds.Tables(0).Rows(0))
        Catch ex As Exception
            LogError.Write(ex)
        End Try
    End Function


    ''' <summary>
    ''' ExecuteScalar is used only to run the procedure, and its result is ignored. Returns 0 on
    ''' success and -1 after logging an error.
    ''' </summary>
    Public Shared Function UpdateGPSProvider(ByVal GPSProviderID As Integer,ByVal ProviderName As String) As Integer
        Dim paramList(1) As SqlParameter
		paramList(0) = New SqlParameter("@GPSProviderID", SqlDbType.Int, 4)
		paramList(0).Direction = ParameterDirection.Input
		paramList(0).Value = GPSProviderID
		paramList(1) = New SqlParameter("@ProviderName", SqlDbType.NVarChar, 100)
		paramList(1).Direction = ParameterDirection.Input
		paramList(1).Value = ProviderName

		Try

            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "GPSProvider_Update", paramList)
            Return 0
        Catch ex As Exception
            LogError.Write(ex)
        End Try

        Return -1
    End Function

    Public Shared Function DeleteGPSProvider(ByVal GPSProviderID As Integer) As Integer
        Dim paramList(0) As SqlParameter
        paramList(0) = New SqlParameter("@GPSProviderID", SqlDbType.Int, 4)
        paramList(0).Direction = ParameterDirection.Input
        paramList(0).Value = GPSProviderID

        Try

            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "GPSProvider_Delete", paramList)
            Return 0
        Catch ex As Exception
            LogError.Write(ex)
        End Try

        Return -1
    End Function

	''' <summary>
	''' GPSProviderID is passed in and out. On success it receives the id that the procedure sets in
	''' the output parameter; on failure it keeps the value passed in, and the function returns -1.
	''' </summary>
	Public Shared Function InsertGPSProvider(ByVal ProviderName As String,ByRef GPSProviderID As Integer) As Integer
		Dim paramList(1) As SqlParameter
		paramList(0) = New SqlParameter("@ProviderName", SqlDbType.NVarChar, 100)
		paramList(0).Direction = ParameterDirection.Input
		paramList(0).Value = ProviderName
		paramList(1) = New SqlParameter("@GPSProviderID", SqlDbType.Int, 4)
		paramList(1).Direction = ParameterDirection.InputOutput
		paramList(1).Value = GPSProviderID
				Try

            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "GPSProvider_Insert", paramList)
            GPSProviderID = paramList(1).Value
            Return 0
        Catch ex As Exception
            LogError.Write(ex)
        End Try

		Return -1
	End Function



Public Property GPSProviderID As Integer
	Get
		Return m_GPSProviderID
	End Get
	Set(ByVal Value As Integer)
		m_GPSProviderID = Value
	End Set
End Property


Public Property ProviderName As String
	Get
		Return m_ProviderName
	End Get
	Set(ByVal Value As String)
		m_ProviderName = Value
	End Set
End Property

End Class
End Namespace
