Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Namespace DAL
''' <summary>
''' One row of the street-directory reference table, with shared methods that call its stored
''' procedures. Failures are logged and reported as Nothing or -1 rather than thrown.
''' </summary>
Public Class UBDRef
#Region "Private Members"
	Private m_UBDRefID As Integer = 0
	Private m_StreetName As String = ""
	Private m_StreetType As String = ""
	Private m_Suburb As String = ""
	Private m_Page As String= ""
	Private m_Loc1 As String= ""
	Private m_Loc2 As Integer= 0
	Private m_UpdatedBy As Integer = 0
	Private m_DateUpdated As DateTime= DateTime.MinValue
	''' <summary>
	''' Row version of the record; Nothing until it is loaded from a row or set.
	''' </summary>
	Private m_UpdateVer As Byte() = Nothing
#End Region

#Region "Constructors"
	Public Sub New()
		' default constructor
	End Sub
	'*******************************************************************************
	'
	' Purpose:	Creates a new UBDRef object with the specified values.
	'
	' Inputs:  	UBDRefID	The UBDRefID value for the UBDRef you wish to reference.
	'			StreetName	The StreetName value.
	'			StreetType	The StreetType value.
	'			Suburb	The Suburb value.
	'			Page	The Page value.
	'			Loc1	The Loc1 value.
	'			Loc2	The Loc2 value.
	'			UpdatedBy	The UpdatedBy value.
	'			DateUpdated	The DateUpdated value.
	'			UpdateVer	The UpdateVer value.
	'
	'*******************************************************************************
	Public Sub New(ByVal UBDRefID As Integer, ByVal StreetName As String, ByVal StreetType As String, ByVal Suburb As String, ByVal Page As String, ByVal Loc1 As String, ByVal Loc2 As Integer, ByVal UpdatedBy As Integer, ByVal DateUpdated As DateTime, ByVal UpdateVer As Byte())
		Me.m_UBDRefID = UBDRefID
		Me.m_StreetName = StreetName
		Me.m_StreetType = StreetType
		Me.m_Suburb = Suburb
		Me.m_Page = Page
		Me.m_Loc1 = Loc1
		Me.m_Loc2 = Loc2
		Me.m_UpdatedBy = UpdatedBy
		Me.m_DateUpdated = DateUpdated
		Me.m_UpdateVer = UpdateVer
	End Sub
	'*******************************************************************************
	'
	' Purpose:	Creates a new UBDRef object from the specified values thru a DataRow.
	'
	' Inputs:  	Data	DataRow containing values to assign.
	'
	'*******************************************************************************
	Public Sub New(ByVal Data As DataRow)
		' Every column must be present and non-null. A missing column or a DBNull value throws
		' here instead of keeping the field's default.
		Me.m_UBDRefID = Data("UBDRefID")
		Me.m_StreetName = Data("StreetName")
		Me.m_StreetType = Data("StreetType")
		Me.m_Suburb = Data("Suburb")
		Me.m_Page = Data("Page")
		Me.m_Loc1 = Data("Loc1")
		Me.m_Loc2 = Data("Loc2")
		Me.m_UpdatedBy = Data("UpdatedBy")
		Me.m_DateUpdated = Data("DateUpdated")
		Me.m_UpdateVer = Data("UpdateVer")
	End Sub
#End Region

#Region "Public Methods"
	'***********************************************************
	'
	' Purpose:	This Function selects all data for all UBDRef
	'			as a DataSet
	'
	'
	' Inputs: 	None
	'
	' Returns:	DataSet if success, otherwise Nothing (the error is logged).
	'
	'***********************************************************
	Public Shared Function SelectAllUBDRef() As System.Data.DataSet
		' On an exception the function ends without a Return, so it gives Nothing.
		Try
			Dim ds As System.Data.DataSet
			ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAll", Nothing)
			Return ds
		Catch ex As Exception
			Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
		End Try

	End Function
	'***********************************************************
	'
	' Purpose:	This Function selects all data for all UBDRef
	'			as a List.
	'
	'
	' Inputs: 	None
	'
	' Returns:	List if success, otherwise Nothing (the error is logged).
	'
	'***********************************************************
	Public Shared Function SelectAllAsListUBDRef() As List(Of UBDRef)
		Dim results As New List(Of UBDRef)
		Try
			Dim ds As System.Data.DataSet
			ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAll", Nothing)
			Dim dr As System.Data.DataRow
			' An empty table gives an empty list.
			For Each dr In ds.Tables(0).Rows
				results.Add(New UBDRef(dr))
			Next
			' On an exception the function returns Nothing, not the rows built so far.
			Return results
		Catch ex As Exception
			Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
		End Try

	End Function

	'***********************************************************
	'
	' Purpose:	This Function populates the class data
	'			members for the specified record.
	'
	' Inputs:	UBDRefID to lookup.
	'
	' Returns:	An instance of the object, or Nothing if not found or on error.
	'
	'***********************************************************
	Public Shared Function SelectUBDRef(ByVal UBDRefID As Integer) As UBDRef
		Dim params(0) As SqlParameter
		params(0) = New SqlParameter("@UBDRefID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = UBDRefID
		Try
			Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_Select", params)

			' Each check returns Nothing when no record matches. If several rows come back, only
			' the first is used.
			If ds Is Nothing Then
				Return Nothing
			End If
			If ds.Tables.Count < 1 Then
				Return Nothing
			End If
			If ds.Tables(0).Rows.Count < 1 Then
				Return Nothing
			End If
			Return New UBDRef(ds.Tables(0).Rows(0))
		Catch ex As Exception
			Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
		End Try
	End Function

	'***********************************************************
	'
	' Purpose:	This Function updates a record in the database design contracted.
	'
	' Inputs: 	Values of the record to update.
	'
	' Returns:	0 if it succeeds, otherwise -1 (the error is logged).
	'
	'***********************************************************
	Public Shared Function UpdateUBDRef(ByVal UBDRefID As Integer, ByVal StreetName As String, ByVal StreetType As String, ByVal Suburb As String, ByVal Page As String, ByVal Loc1 As String, ByVal Loc2 As Integer, ByVal UpdatedBy As Integer, ByVal DateUpdated As DateTime, ByVal UpdateVer As Byte()) As Integer
		Dim params(9) As SqlParameter
		params(0) = New SqlParameter("@UBDRefID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = UBDRefID
		' String values longer than the parameter size are cut to that size before sending. For
		' example, a StreetName over 100 characters keeps only its first 100.
		params(1) = New SqlParameter("@StreetName", SqlDbType.NVarChar, 100)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = StreetName
		params(2) = New SqlParameter("@StreetType", SqlDbType.Char, 5)
		params(2).Direction = ParameterDirection.Input
		params(2).Value = StreetType
		params(3) = New SqlParameter("@Suburb", SqlDbType.NVarChar, 50)
		params(3).Direction = ParameterDirection.Input
		params(3).Value = Suburb
		params(4) = New SqlParameter("@Page", SqlDbType.Char, 5)
		params(4).Direction = ParameterDirection.Input
		params(4).Value = Page
		params(5) = New SqlParameter("@Loc1", SqlDbType.Char, 2)
		params(5).Direction = ParameterDirection.Input
		params(5).Value = Loc1
		params(6) = New SqlParameter("@Loc2", SqlDbType.Int, 0)
		params(6).Direction = ParameterDirection.Input
		params(6).Value = Loc2
		params(7) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
		params(7).Direction = ParameterDirection.Input
		params(7).Value = UpdatedBy
		params(8) = New SqlParameter("@DateUpdated", SqlDbType.DateTime, 0)
		params(8).Direction = ParameterDirection.Input
		params(8).Value = DateUpdated
		' The row version goes as an 8-byte timestamp. Pass the UpdateVer that was read with the
		' record.
		params(9) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
		params(9).Direction = ParameterDirection.Input
		params(9).Value = UpdateVer
		Try
			' The scalar result is discarded, so 0 means only that no exception was raised, not
			' that a row was changed.
			SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_Update", params)
			Return 0
		Catch ex As Exception
			Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
		End Try
		Return -1
	End Function

	'***********************************************************
	'
	' Purpose:	This Function Deletes a record in the database design contracted.
	'
	' Inputs: 	UBDRefID, UpdateVer of the record to delete.
	'
	' Returns:	0 if it succeeds, otherwise -1 (the error is logged).
	'
	'***********************************************************
	Public Shared Function DeleteUBDRef(ByVal UBDRefID As Integer, ByVal UpdateVer As Byte()) As Integer

		Dim params(1) As SqlParameter
		params(0) = New SqlParameter("@UBDRefID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = UBDRefID
		params(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = UpdateVer
		Try
			' 0 means only that no exception was raised. The scalar result is discarded, so it
			' does not show that a row was found or removed.
			SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_Delete", params)
			Return 0
		Catch ex As Exception
			Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
		End Try
		Return -1
	End Function

	'***********************************************************
	'
	' Purpose:	This Function inserts a record into the database design contracted.
	'
	' Inputs: 	Values of the record to insert.
	'
	' Returns:	0 if it succeeds, otherwise -1 (the error is logged).
	'
	'***********************************************************
	Public Shared Function InsertUBDRef(ByVal StreetName As String, ByVal StreetType As String, ByVal Suburb As String, ByVal Page As String, ByVal Loc1 As String, ByVal Loc2 As Integer, ByVal UpdatedBy As Integer, ByVal DateUpdated As DateTime, ByRef UpdateVer As Byte(), ByRef UBDRefID As Integer) As Integer
		Dim params(9) As SqlParameter
		params(0) = New SqlParameter("@StreetName", SqlDbType.NVarChar, 100)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = StreetName
		params(1) = New SqlParameter("@StreetType", SqlDbType.Char, 5)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = StreetType
		params(2) = New SqlParameter("@Suburb", SqlDbType.NVarChar, 50)
		params(2).Direction = ParameterDirection.Input
		params(2).Value = Suburb
		params(3) = New SqlParameter("@Page", SqlDbType.Char, 5)
		params(3).Direction = ParameterDirection.Input
		params(3).Value = Page
		params(4) = New SqlParameter("@Loc1", SqlDbType.Char, 2)
		params(4).Direction = ParameterDirection.Input
		params(4).Value = Loc1
		params(5) = New SqlParameter("@Loc2", SqlDbType.Int, 0)
		params(5).Direction = ParameterDirection.Input
		params(5).Value = Loc2
		params(6) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
		params(6).Direction = ParameterDirection.Input
		params(6).Value = UpdatedBy
		params(7) = New SqlParameter("@DateUpdated", SqlDbType.DateTime, 0)
		params(7).Direction = ParameterDirection.Input
		params(7).Value = DateUpdated
		' Both InputOutput values are read back only after the call returns. If the call fails,
		' the ByRef arguments keep the values that were passed in.
		params(8) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
		params(8).Direction = ParameterDirection.InputOutput
		params(8).Value = UpdateVer
		params(9) = New SqlParameter("@UBDRefID", SqlDbType.Int, 0)
		params(9).Direction = ParameterDirection.InputOutput
		params(9).Value = UBDRefID
		Try
			SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_Insert", params)
			' These now hold what the procedure set, such as the UBDRefID of the new record.
			UpdateVer = params(8).Value
			UBDRefID = params(9).Value
			Return 0
		Catch ex As Exception
			Errors.LogError.Write(ex.Message & vbNewLine & ex.StackTrace, ex)
		End Try
		Return -1
	End Function


#End Region

#Region "Public Properties"
	Public Property UBDRefID() As Integer
		Get
			Return m_UBDRefID
		End Get
		Set(ByVal Value As Integer)
			m_UBDRefID = Value
		End Set
	End Property

	Public Property StreetName() As String
		Get
			Return m_StreetName
		End Get
		Set(ByVal Value As String)
			m_StreetName = Value
		End Set
	End Property

	Public Property StreetType() As String
		Get
			Return m_StreetType
		End Get
		Set(ByVal Value As String)
			m_StreetType = Value
		End Set
	End Property

	Public Property Suburb() As String
		Get
			Return m_Suburb
		End Get
		Set(ByVal Value As String)
			m_Suburb = Value
		End Set
	End Property

	Public Property Page() As String
		Get
			Return m_Page
		End Get
		Set(ByVal Value As String)
			m_Page = Value
		End Set
	End Property

	Public Property Loc1() As String
		Get
			Return m_Loc1
		End Get
		Set(ByVal Value As String)
			m_Loc1 = Value
		End Set
	End Property

	Public Property Loc2() As Integer
		Get
			Return m_Loc2
		End Get
		Set(ByVal Value As Integer)
			m_Loc2 = Value
		End Set
	End Property

	Public Property UpdatedBy() As Integer
		Get
			Return m_UpdatedBy
		End Get
		Set(ByVal Value As Integer)
			m_UpdatedBy = Value
		End Set
	End Property

	Public Property DateUpdated() As DateTime
		Get
			Return m_DateUpdated
		End Get
		Set(ByVal Value As DateTime)
			m_DateUpdated = Value
		End Set
	End Property

	''' <summary>
	''' Pass this value as UpdateVer to UpdateUBDRef and DeleteUBDRef.
	''' </summary>
	Public Property UpdateVer() As Byte()
		Get
			Return m_UpdateVer
		End Get
		Set(ByVal Value As Byte())
			m_UpdateVer = Value
		End Set
	End Property

#End Region
End Class
End Namespace
