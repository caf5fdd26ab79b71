' Stores the Navman login session in the NavmanConfig table. Navman_SaveLastLogin writes a session
' and owner id through Save_NavmanConfig, Navman_getLastLogon returns the first stored row or
' Nothing, and Navman_LogOut deletes every row so that the next lookup finds none.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class GPSUtils

    Public Shared Function Navman_getLastLogon() As DataRow
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from NavmanConfig")
        If ds.Tables(0).Rows.Count > 0 Then
            ' If several rows exist, only the first is returned, and the query sets no order.
            Return ds.Tables(0).Rows(0)
        End If
        Return Nothing
    End Function

    Public Shared Sub Navman_SaveLastLogin(sessionId As String, ownerid As String)
        Dim param(1) As SqlParameter
        param(0) = New SqlParameter("@SessionId", SqlDbType.VarChar)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = sessionId

        param(1) = New SqlParameter("@OwnerId", SqlDbType.VarChar)
        param(1).Direction = ParameterDirection.Input
        param(1).Value = ownerid

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "Save_NavmanConfig", param)
    End Sub

    Public Shared Sub Navman_LogOut()
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from NavmanConfig")
    End Sub

End Class
End Namespace
