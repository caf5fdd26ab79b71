' Fetches a supplier's contacts by calling the shared spSupplierContact procedure in its
' contacts_by_supplier mode and returns the first result table.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class SupplierContact

    Public Shared Function ContactsBySupplierId(ByVal SupplierID As Long) As DataTable
        Dim params(1) As SqlParameter
        ' SupplierID is a Long but is sent as an Int parameter, so a value outside the Int32 range
        ' fails when the command runs.
        params(0) = New SqlParameter("@Id", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SupplierID
        params(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = "contacts_by_supplier"


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spSupplierContact", params)
        Return ds.Tables(0)
    End Function
End Class
End Namespace
