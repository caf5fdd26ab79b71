' Reads and writes note rows through SqlHelper, using the database named by ConnectionString.
' NoteExtended fetches a date-filtered note list through a stored procedure. Note carries one
' note's fields and supplies load, save and delete helpers. GetObject builds a Note from the first
' matching row through the DataRow constructor, and Save sends every property as a typed parameter
' and reads back an id. The methods share no state beyond the connection string, so they can be
' called in any order.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class NoteExtended

    ''' <summary>
    ''' Runs Note_SelectAll_By_Date with the date and the user id. Any exception raised by the call
    ''' is swallowed and the method then returns Nothing, so callers must test for Nothing before
    ''' reading Tables.
    ''' </summary>
    Public Shared Function SelectAll_ByNoteDate(ByVal NoteDate As Date, ByVal userId As Integer) As DataSet

        Dim p(1) As SqlParameter
        p(0) = New SqlParameter("@NoteDate", SqlDbType.DateTime, 8)
        p(0).Direction = System.Data.ParameterDirection.Input
        p(0).Value = NoteDate
        p(1) = New SqlParameter("@userId", SqlDbType.Int)
        p(1).Direction = System.Data.ParameterDirection.Input
        p(1).Value = userId

        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Note_SelectAll_By_Date", p)
            Return ds

        Catch ex As Exception
        End Try
        Return Nothing
    End Function

End Class


Public Class Note


    Public Property NoteID As Long
    Public Property NoteDate As Date?
    Public Property Title As String
    Public Property Details As String
    Public Property NotePriorityID As Integer

    Public Property isPrivate As Boolean

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Hands this new instance and the row to MapRow2Object to be filled in; GetObject builds its
    ''' result through this constructor.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        MapRow2Object(Me, row)
    End Sub

    Public Shared Function GetObject(ByVal NoteID As Long) As Note
        Dim p(1) As SqlParameter
        p(0) = New SqlParameter("@NoteID", SqlDbType.BigInt)
        p(0).Direction = ParameterDirection.Input
        p(0).Value = NoteID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from [Note] where NoteID=@NoteID ", p)

        ' Only the first row is used, and an unknown NoteID yields Nothing rather than an
        ' exception.
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Note(ds.Tables(0).Rows(0))
        End If

        Return Nothing

    End Function

    Public Shared Function Save(ByVal obj As Note, ByVal userid As Integer) As Integer

        Dim p(6) As SqlParameter
        p(0) = New SqlParameter("@NoteID", SqlDbType.BigInt)
        p(0).Direction = ParameterDirection.Input
        p(0).Value = obj.NoteID
        p(1) = New SqlParameter("@NoteDate", SqlDbType.DateTime)
        p(1).Direction = ParameterDirection.Input
        ' A NoteDate without a value is sent as DBNull.Value, because a Nullable Date that holds
        ' nothing cannot be bound as a parameter value directly.
        If obj.NoteDate.HasValue Then
            p(1).Value = obj.NoteDate.Value
        Else
            p(1).Value = DBNull.Value
        End If
        p(2) = New SqlParameter("@Title", SqlDbType.NVarChar, 100)
        p(2).Direction = ParameterDirection.Input
        p(2).Value = obj.Title
        p(3) = New SqlParameter("@Details", SqlDbType.NVarChar, 255)
        p(3).Direction = ParameterDirection.Input
        p(3).Value = obj.Details
        p(4) = New SqlParameter("@NotePriorityID", SqlDbType.Int, 4)
        p(4).Direction = ParameterDirection.Input
        p(4).Value = obj.NotePriorityID
        p(5) = New SqlParameter("@userId", SqlDbType.Int)
        p(5).Direction = System.Data.ParameterDirection.Input
        p(5).Value = userid
        p(6) = New SqlParameter("@isPrivate", SqlDbType.Bit)
        p(6).Direction = System.Data.ParameterDirection.Input
        p(6).Value = obj.isPrivate


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Note", p)

        ' The procedure must return a result set whose first row holds an id column; if it returns
        ' no rows, this line throws instead of returning a value.
        Return CInt(ds.Tables(0).Rows(0).Item("id"))

    End Function

    Public Shared Sub delete(ByVal NoteID As Long)
        Dim p(0) As SqlParameter
        p(0) = New SqlParameter("@NoteID", SqlDbType.BigInt)
        p(0).Direction = ParameterDirection.Input
        p(0).Value = NoteID

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from [Note] where NoteID=@NoteID", p)
    End Sub


End Class
