' Loads dashboard rows by running the ProcMainDashboard stored procedure in GET_DATA mode, and
' wraps each returned row in a DashboardItem whose constructor passes the row to
' Utils.MapRow2Object.
Imports System.ComponentModel
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class DashboardItem
    Public Property ItemType As Integer = 0 '1 Contract Expiry, 2 Licence Expiry, 3 Additional Cost Due
    Public Property ItemValue As Decimal = 0    'SalePrice and  GPValue
    Public Property isDue As Boolean = False
    Sub New(row As DataRow)
        ' A Nothing row keeps the defaults of ItemType 0, ItemValue 0 and isDue False.
        If row Is Nothing Then Return
        Utils.MapRow2Object(Me, row)
    End Sub

    Public Shared Function getDashboardItems() As BindingList(Of DashboardItem)
        Dim aParamArray(1) As SqlParameter
        aParamArray(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        aParamArray(0).Direction = ParameterDirection.Input
        aParamArray(0).Value = "GET_DATA"

        Dim Items As New BindingList(Of DashboardItem)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcMainDashboard", aParamArray)
        ' Only the first result table is read, and each row becomes one item in the order the
        ' procedure returns them.
        For Each row As DataRow In ds.Tables(0).Rows
            Dim Item As New DashboardItem(row)
            Items.Add(Item)
        Next
        Return Items
    End Function
End Class
