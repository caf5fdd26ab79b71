' Maps country records between the database and in-memory objects and manages which country is the
' default. The CRUD methods call Country_* stored procedures through SqlHelper, catch and log
' failures, and report them as Nothing or -1. The default-country methods use inline SQL on the
' isDefault flag and do not catch errors. When no row is flagged, they first make Australia the
' default through setDefaultCountryByCountryName and then query again. Both setters clear the flag
' on every other row before setting it on the match.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class Country
	Private m_CountryID As Integer = 0
	Private m_CountryName As String = ""

	Public Sub New()
	End Sub

	Public Sub New(ByVal CountryID As Integer, ByVal CountryName As String)
		m_CountryID = CountryID
		m_CountryName = CountryName
	End Sub

    ''' <summary>
    ''' Columns are converted implicitly, so CountryID and CountryName must be present and non-null
    ''' in the row.
    ''' </summary>
    Public Sub New(ByVal Data As DataRow)
        m_CountryID = Data("CountryID")
        m_CountryName = Data("CountryName")
    End Sub

    ''' <summary>
    ''' Example: with no flagged row, Australia is flagged and read back. If no row is named
    ''' Australia either, the second query is also empty, and a new Country with CountryID 0 and
    ''' CountryName "AU" is returned. Without an exception this never returns Nothing, and only the
    ''' first flagged row is used.
    ''' </summary>
    Public Shared Function getDefaultCountry() As Country
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select * from Country where isDefault=1")
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Country(ds.Tables(0).Rows(0))
        Else
            setDefaultCountryByCountryName("Australia")
            ds = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select * from Country where isDefault=1")
            If ds.Tables(0).Rows.Count > 0 Then
                Return New Country(ds.Tables(0).Rows(0))
            Else
                Dim c As New Country
                c.CountryName = "AU"
                Return c
            End If
        End If
    End Function

    Public Shared Function SelectAllCountry() As DataSet
        Try
            Dim dsCountry As DataSet


            dsCountry = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Country_SelectAll")


            Return dsCountry
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

        Return Nothing
    End Function

	''' <summary>
	''' An empty table yields an empty list. Any exception, including a row that fails conversion,
	''' returns Nothing instead of a partial list.
	''' </summary>
	Public Shared Function SelectAllAsListCountry() As List(Of Country)
		Dim dsCountry As DataSet
		Dim r As DataRow
		Dim list As New List(Of Country)

		Try
			dsCountry = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Country_SelectAll")

			For Each r In dsCountry.Tables(0).Rows
				list.Add(New Country(r))
			Next

			Return list
		Catch ex As Exception
			Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
		End Try

		Return Nothing
	End Function

    Public Shared Function SelectCountry(ByVal CountryID As Integer) As Country
        Dim params(0) As SqlParameter

		params(0) = New SqlParameter("@CountryID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = CountryID

		Try
			Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Country_Select", params)

			' Nothing covers a missing ID, a failed call and an empty result alike. Only the first
			' row is used.
			If ds Is Nothing Then Return Nothing
			If ds.Tables.Count < 1 Then Return Nothing
			If ds.Tables(0).Rows.Count < 1 Then Return Nothing

			Return New Country(ds.Tables(0).Rows(0))
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return Nothing
	End Function

	''' <summary>
	''' Returns 0 whenever Country_Update runs without raising, whether or not a row matched. The
	''' parameter declaration limits CountryName to 20 characters.
	''' </summary>
	Public Shared Function UpdateCountry(ByVal CountryID As Integer, ByVal CountryName As String) As Integer
		Dim params(1) As SqlParameter

		params(0) = New SqlParameter("@CountryID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = CountryID

		params(1) = New SqlParameter("@CountryName", SqlDbType.NVarChar, 20)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = CountryName

		Try
			SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Country_Update", params)
			Return 0
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return -1
	End Function

	''' <summary>
	''' A result of 0 means only that Country_Delete ran without raising, and -1 means an exception
	''' was logged.
	''' </summary>
	Public Shared Function DeleteCountry(ByVal CountryID As Integer) As Integer
		Dim params(0) As SqlParameter

		params(0) = New SqlParameter("@CountryID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = CountryID

		Try
			SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Country_Delete", params)
			Return 0
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return -1
	End Function

    ''' <summary>
    ''' The new ID comes back through the InputOutput parameter and is copied into the ByRef
    ''' CountryID. On failure CountryID keeps the value passed in.
    ''' </summary>
    Public Shared Function InsertCountry(ByVal CountryName As String, ByRef CountryID As Integer) As Integer
        Dim params(1) As SqlParameter

        params(0) = New SqlParameter("@CountryName", SqlDbType.NVarChar, 20)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = CountryName

		params(1) = New SqlParameter("@CountryID", SqlDbType.Int, 0)
		params(1).Direction = ParameterDirection.InputOutput
		params(1).Value = CountryID

		Try
            SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Country_Insert", params)
            CountryID = params(1).Value
			Return 0
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return -1
	End Function

	Public Property CountryID() As Integer
		Get
			Return m_CountryID
		End Get
		Set(ByVal Value As Integer)
			m_CountryID = Value
		End Set
	End Property

	Public Property CountryName() As String
		Get
			Return m_CountryName
		End Get
		Set(ByVal Value As String)
			m_CountryName = Value
		End Set
	End Property

    ''' <summary>
    ''' Uses the same fallback as getDefaultCountry. If still no row is flagged, it returns Nothing,
    ''' which an Integer result receives as 0.
    ''' </summary>
    Public Shared Function getDefaultCountryID() As Integer
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select CountryID from Country where isDefault=1")
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)("CountryID")
        Else
            setDefaultCountryByCountryName("Australia")
            ds = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select CountryID from Country where isDefault=1")
            If ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0).Rows(0)("CountryID")
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same fallback as getDefaultCountry and returns the name of the first flagged row.
    ''' </summary>
    Public Shared Function getDefaultCountryName() As String

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select CountryName from Country where isDefault=1")
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)("CountryName")
        Else
            setDefaultCountryByCountryName("Australia")
            ds = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select CountryName from Country where isDefault=1")
            If ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0).Rows(0)("CountryName")
            Else
                Return 0
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs as two separate statements. First every row with a different name is unflagged, then
    ''' rows with this name are flagged. If the name matches nothing, the first step still clears
    ''' every other flag, leaving no default until another call sets one.
    ''' </summary>
    Public Shared Sub setDefaultCountryByCountryName(ByVal CountryName As String)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@CountryName", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = CountryName

        SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "Update [Country] set isDefault=0 where CountryName<>@CountryName", params)
        SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "Update [Country] set isDefault=1 where CountryName=@CountryName", params)
    End Sub

    ''' <summary>
    ''' Uses the same two-step order keyed by CountryID. An ID that matches no row leaves no country
    ''' flagged.
    ''' </summary>
    Public Shared Sub setDefaultCountry(ByVal CountryID As Integer)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@CountryID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = CountryID

        SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "Update [Country] set isDefault=0 where CountryID<>@CountryID", params)
        SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "Update [Country] set isDefault=1 where CountryID=@CountryID", params)
    End Sub
End Class
End Namespace
