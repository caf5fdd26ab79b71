Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
    ''' <summary>
    ''' The lists of the operator (labourer) manager: suppliers, supplier types, and labourers with
    ''' their supplier and labour type.
    ''' </summary>
    Public Class ManageOperator

        Private Const SelectOperators As String =
            "select l.LabourerID, l.SupplierID, p.Name as SupplierName, l.Name, l.ContactPhone, l.Email, t.Description as LabourType " &
            "from Labourer l left join Supplier p on p.SupplierID = l.SupplierID left join LabourType t on t.LabourTypeID = l.LabourTypeID "

        Public Shared Function Suppliers() As DataTable
            Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select SupplierID, Name from Supplier order by Name").Tables(0)
        End Function

        Public Shared Function SupplierTypes() As DataTable
            Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select SupplierTypeID as SupplierTypeId, TypeName from SupplierType order by TypeName").Tables(0)
        End Function

        ''' <summary>
        ''' The labourers of the supplier and of the supplier type; 0 leaves either unfiltered.
        ''' </summary>
        Public Shared Function Search(supplierID As Integer, supplierTypeID As Integer) As DataTable
            Dim params() As SqlParameter = {New SqlParameter("@SupplierID", SqlDbType.Int) With {.Value = supplierID},
                                            New SqlParameter("@SupplierTypeID", SqlDbType.Int) With {.Value = supplierTypeID}}
            Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, SelectOperators &
                "where (@SupplierID = 0 or l.SupplierID = @SupplierID) and (@SupplierTypeID = 0 or p.SupplierTypeID = @SupplierTypeID) order by p.Name, l.Name", params).Tables(0)
        End Function

        ''' <summary>
        ''' The one labourer's row, as Search gives it.
        ''' </summary>
        Public Shared Function Refresh(labourerID As Integer) As DataTable
            Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, SelectOperators & "where l.LabourerID = @LabourerID",
                                            New SqlParameter("@LabourerID", SqlDbType.Int) With {.Value = labourerID}).Tables(0)
        End Function

    End Class
End Namespace
