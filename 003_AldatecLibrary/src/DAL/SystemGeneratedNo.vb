' Gets the next work order number from a stored procedure. The number is read from an output
' parameter, not from the scalar result of the call.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
    Public Class SystemGeneratedNo

        ''' <summary>
        ''' Returns -1 on any failure; the exception is written to the trace but not rethrown.
        ''' </summary>
        Public Shared Function GetNextWorkOrderNumber() As Integer
            Dim WorkOrderNumber As Integer
            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@WorkOrderNumber", SqlDbType.Int, 4)
            sqlParam(0).Direction = ParameterDirection.Output
            sqlParam(0).Value = WorkOrderNumber
            Try
                SqlHelper.ExecuteScalar(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "SystemGeneratedNo_GetNextWorkOrderNumber", sqlParam)
                ' The value comes from the @WorkOrderNumber output parameter filled by the
                ' procedure, and ExecuteScalar's own return value is discarded. A DBNull output
                ' makes CInt throw, which lands in the catch.
                Return CInt(sqlParam(0).Value)
            Catch ex As Exception
                System.Diagnostics.Trace.TraceError("GetNextWorkOrderNumber failed: " & ex.ToString())
            End Try
            Return -1
        End Function

    End Class

End Namespace
