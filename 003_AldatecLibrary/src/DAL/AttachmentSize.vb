' Maps one attachment-size record between stored procedures and an in-memory object. The shared
' methods run the AttachmentSize_* procedures through SqlHelper with the library's connection
' string. The instance members hold one row's columns, filled either field by field or from a
' DataRow returned by the select procedures. Reads hand back a DataSet, a list or a single object,
' and writes return 0 on success or -1 on failure. Every shared method catches exceptions, logs
' the message and stack trace, and reports failure as Nothing or -1 instead of rethrowing.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class AttachmentSize
	Private m_AttachmentSizeID As Integer = 0
	Private m_AttachmentID As Integer = 0
	Private m_AttachmentSize As String = ""
	Private m_DateUpdated As Date = Date.MinValue
	Private m_UpdatedBy As Integer = 0
	''' <summary>
	''' Row version bytes read with the record. The update and delete procedures receive them back
	''' as an 8-byte Timestamp parameter, and an insert returns a fresh value through its ByRef
	''' argument.
	''' </summary>
	Private m_UpdateVer As Byte() = Nothing

	Public Sub New()
	End Sub

	Public Sub New(ByVal AttachmentSizeID As Integer, ByVal AttachmentID As Integer, ByVal AttachmentSize As String, ByVal DateUpdated As Date, ByVal UpdatedBy As Integer, ByVal UpdateVer As Byte())
		m_AttachmentSizeID = AttachmentSizeID
		m_AttachmentID = AttachmentID
		m_AttachmentSize = AttachmentSize
		m_DateUpdated = DateUpdated
		m_UpdatedBy = UpdatedBy
		m_UpdateVer = UpdateVer
	End Sub

	''' <summary>
	''' Copies each column by name with implicit conversion, so the row must contain all six columns
	''' and none may be DBNull. A missing column or null value throws here, and the select methods
	''' below catch that and return Nothing.
	''' </summary>
	Public Sub New(ByVal Data As DataRow)
		m_AttachmentSizeID = Data("AttachmentSizeID")
		m_AttachmentID = Data("AttachmentID")
		m_AttachmentSize = Data("AttachmentSize")
		m_DateUpdated = Data("DateUpdated")
		m_UpdatedBy = Data("UpdatedBy")
		m_UpdateVer = Data("UpdateVer")
	End Sub

	''' <summary>
	''' Returns the raw DataSet from AttachmentSize_SelectAll. Nothing means the call threw and was
	''' logged, not that there were no rows.
	''' </summary>
	Public Shared Function SelectAllAttachmentSize() As DataSet
		Try
			Dim dsAttachmentSize As DataSet

			dsAttachmentSize = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_SelectAll")

			Return dsAttachmentSize
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return Nothing
	End Function

	''' <summary>
	''' Builds one object per row of the first result table. An empty table yields an empty list.
	''' Any failure, including a row the DataRow constructor cannot convert, discards the partial
	''' list and returns Nothing.
	''' </summary>
	Public Shared Function SelectAllAsListAttachmentSize() As List(Of AttachmentSize)
		Dim dsAttachmentSize As DataSet
		Dim r As DataRow
		Dim list As New List(Of AttachmentSize)

		Try
			dsAttachmentSize = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_SelectAll")

			For Each r In dsAttachmentSize.Tables(0).Rows
				list.Add(New AttachmentSize(r))
			Next

			Return list
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return Nothing
	End Function

	Public Shared Function SelectAttachmentSize(ByVal AttachmentSizeID As Integer) As AttachmentSize
		Dim params(0) As SqlParameter

		params(0) = New SqlParameter("@AttachmentSizeID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = AttachmentSizeID

		Try
			Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_Select", params)

			' Each guard returns Nothing, so a missing ID and an empty result look the same to the
			' caller. Only the first matching row is used.
			If ds Is Nothing Then Return Nothing
			If ds.Tables.Count < 1 Then Return Nothing
			If ds.Tables(0).Rows.Count < 1 Then Return Nothing

			Return New AttachmentSize(ds.Tables(0).Rows(0))
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return Nothing
	End Function

	''' <summary>
	''' Sends all six values to AttachmentSize_Update and ignores the scalar it returns. A result of
	''' 0 means only that no exception occurred, not that a row changed, and -1 means the error was
	''' logged.
	''' </summary>
	Public Shared Function UpdateAttachmentSize(ByVal AttachmentSizeID As Integer, ByVal AttachmentID As Integer, ByVal AttachmentSize As String, ByVal DateUpdated As Date, ByVal UpdatedBy As Integer, ByVal UpdateVer As Byte()) As Integer
		Dim params(5) As SqlParameter

		params(0) = New SqlParameter("@AttachmentSizeID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = AttachmentSizeID

		params(1) = New SqlParameter("@AttachmentID", SqlDbType.Int, 0)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = AttachmentID

		' Declared as NVarChar of 15 characters, so size strings need to fit that length.
		params(2) = New SqlParameter("@AttachmentSize", SqlDbType.NVarChar, 15)
		params(2).Direction = ParameterDirection.Input
		params(2).Value = AttachmentSize

		params(3) = New SqlParameter("@DateUpdated", SqlDbType.DateTime, 0)
		params(3).Direction = ParameterDirection.Input
		params(3).Value = DateUpdated

		params(4) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
		params(4).Direction = ParameterDirection.Input
		params(4).Value = UpdatedBy

		params(5) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
		params(5).Direction = ParameterDirection.Input
		params(5).Value = UpdateVer

		Try
			SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_Update", params)
			Return 0
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return -1
	End Function

	''' <summary>
	''' Passes the ID together with the row version read earlier. As with the update, 0 reports only
	''' that AttachmentSize_Delete ran without raising.
	''' </summary>
	Public Shared Function DeleteAttachmentSize(ByVal AttachmentSizeID As Integer, ByVal UpdateVer As Byte()) As Integer
		Dim params(1) As SqlParameter

		params(0) = New SqlParameter("@AttachmentSizeID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = AttachmentSizeID

		params(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = UpdateVer

		Try
			SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_Delete", params)
			Return 0
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return -1
	End Function

	''' <summary>
	''' Inserts through AttachmentSize_Insert and writes the generated ID and new row version back
	''' into the ByRef arguments. Both go in as InputOutput parameters, so whatever the caller
	''' passes is sent as well. On failure the arguments keep their incoming values and -1 is
	''' returned.
	''' </summary>
	Public Shared Function InsertAttachmentSize(ByVal AttachmentID As Integer, ByVal AttachmentSize As String, ByVal DateUpdated As Date, ByVal UpdatedBy As Integer, ByRef UpdateVer As Byte(), ByRef AttachmentSizeID As Integer) As Integer
		Dim params(5) As SqlParameter

		params(0) = New SqlParameter("@AttachmentID", SqlDbType.Int, 0)
		params(0).Direction = ParameterDirection.Input
		params(0).Value = AttachmentID

		params(1) = New SqlParameter("@AttachmentSize", SqlDbType.NVarChar, 15)
		params(1).Direction = ParameterDirection.Input
		params(1).Value = AttachmentSize

		params(2) = New SqlParameter("@DateUpdated", SqlDbType.DateTime, 0)
		params(2).Direction = ParameterDirection.Input
		params(2).Value = DateUpdated

		params(3) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
		params(3).Direction = ParameterDirection.Input
		params(3).Value = UpdatedBy

		params(4) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
		params(4).Direction = ParameterDirection.InputOutput
		params(4).Value = UpdateVer

		params(5) = New SqlParameter("@AttachmentSizeID", SqlDbType.Int, 0)
		params(5).Direction = ParameterDirection.InputOutput
		params(5).Value = AttachmentSizeID

		Try
			SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_Insert", params)
			' Output values can only be read after the command has run, so these reads must stay
			' after the call.
			UpdateVer = params(4).Value
			AttachmentSizeID = params(5).Value
			Return 0
		Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

		Return -1
	End Function

	Public Property AttachmentSizeID() As Integer
		Get
			Return m_AttachmentSizeID
		End Get
		Set(ByVal Value As Integer)
			m_AttachmentSizeID = Value
		End Set
	End Property

	Public Property AttachmentID() As Integer
		Get
			Return m_AttachmentID
		End Get
		Set(ByVal Value As Integer)
			m_AttachmentID = Value
		End Set
	End Property

	''' <summary>
	''' Gets and sets m_AttachmentSize, the value the constructors fill from the AttachmentSize
	''' column.
	''' </summary>
	Public Property gu() As String
		Get
			Return m_AttachmentSize
		End Get
		Set(ByVal Value As String)
			m_AttachmentSize = Value
		End Set
	End Property

	Public Property DateUpdated() As Date
		Get
			Return m_DateUpdated
		End Get
		Set(ByVal Value As Date)
			m_DateUpdated = Value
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

	Public Property UpdateVer() As Byte()
		Get
			Return m_UpdateVer
		End Get
		Set(ByVal Value As Byte())
			m_UpdateVer = Value
		End Set
	End Property

End Class
End Namespace
