Imports System.Data.SqlClient

' The linked database (SystemSettingsExtended.Allocate365Connection): the asset form starts this
' module with its connection before the portfolio tab reads the linked records.
Namespace Global.Allocate365.Library

    Public Module SharedModule
        Public ClientID As String = ""
        Public ConnectionString As String = ""

        Public Sub InitSharedModule(clientID As String, connectionString As String)
            SharedModule.ClientID = clientID
            SharedModule.ConnectionString = connectionString
        End Sub
    End Module

End Namespace

Namespace Global.Allocate365.Library.DAL

    ''' <summary>
    ''' A supplier machine of the linked database; an asset's ExternalRefID points at it.
    ''' </summary>
    Public Class SupplierMachineConfig

        ''' <summary>
        ''' The linked record, or Nothing when the module has no connection or no record has this ID.
        ''' </summary>
        Public Shared Function SelectSupplierMachineConfig(SupplierMachineConfigID As Integer) As DataRow
            If String.IsNullOrEmpty(SharedModule.ConnectionString) Then Return Nothing
            Dim ds As DataSet = SqlHelper.ExecuteDataset(SharedModule.ConnectionString, CommandType.Text,
                "select * from SupplierMachineConfig where SupplierMachineConfigID=@SupplierMachineConfigID",
                New SqlParameter("@SupplierMachineConfigID", SqlDbType.Int) With {.Value = SupplierMachineConfigID})
            If ds.Tables(0).Rows.Count = 0 Then Return Nothing
            Return ds.Tables(0).Rows(0)
        End Function

    End Class

End Namespace
