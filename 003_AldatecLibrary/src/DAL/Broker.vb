' Reads and writes broker records. Listing, lookup and delete use inline SQL against the Broker
' table, and saving goes through the Save_Broker stored procedure. None of the methods catch
' exceptions, so database errors reach the caller directly, and the Boolean results are True
' whenever no exception occurred.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class Broker

    Public Shared Function getBroker() As DataTable
        ' Every row gets an extra computed column, changed, set to 0 (false), and rows are sorted
        ' by BrokerCompanyName.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select *, cast(0 as bit) as changed from [Broker] order by BrokerCompanyName")
        Return ds.Tables(0)
    End Function

    Public Shared Function getByID(ByVal Id As Int32) As DataRow
        Dim params(0) As SqlParameter
        ' The Int32 ID is sent as a BigInt parameter. Only the first matching row is returned, or
        ' Nothing when none match.
        params(0) = New SqlParameter("@Id", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Id

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "select * from [Broker] where Id=@Id ", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0).Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Save_Broker decides how the incoming Id is used. The id column of its first returned row is
    ''' read back into Id, so the procedure must return at least one row, or indexing Rows(0)
    ''' throws.
    ''' </summary>
    Public Shared Function Save(ByRef Id As Long, ByVal BrokerCompanyName As String, ByVal BrokerName As String, ByVal BrokerEmail As String, ByVal BrokerPhone As String, ByVal userId As Integer) As Boolean ' new values are passed by reference

        Dim params(5) As SqlParameter

        params(0) = New SqlParameter("@Id", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Id

        params(1) = New SqlParameter("@BrokerCompanyName", SqlDbType.NVarChar, 125)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = BrokerCompanyName

        params(2) = New SqlParameter("@BrokerName", SqlDbType.NVarChar, 125)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = BrokerName

        params(3) = New SqlParameter("@BrokerEmail", SqlDbType.NVarChar, 125)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = BrokerEmail

        params(4) = New SqlParameter("@BrokerPhone", SqlDbType.VarChar, 80)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = BrokerPhone

        params(5) = New SqlParameter("@userId", SqlDbType.Int)
        params(5).Direction = ParameterDirection.Input
        params(5).Value = userId

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "Save_Broker", params)
        Id = CLng(ds.Tables(0).Rows(0)("id"))

        Return True
    End Function

    Public Shared Function Delete(ByVal Id As Long) As Boolean
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@Id", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Id

        ' Returns True even when no row had this Id, because the affected-row count is discarded.
        SqlHelper.ExecuteNonQuery(Aldatec.Library.Utils.ConnectionString(), CommandType.Text, "delete from [Broker] where Id=@Id", params)

        Return True
    End Function

End Class

End Namespace
