' Loads, lists, deletes and saves fuel brand records through SqlHelper, and turns each result row
' into a FuelBrand via Utils.MapRow2Object. Reads and deletes run parameterized text queries keyed
' on FuelBrandID, while saving calls the save_FuelBrand stored procedure. Every method is shared
' and opens its own connection from Utils.ConnectionString, so no state carries over between
' calls.
Imports System.Data
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class FuelBrand
#Region "Properties"
   Public Property FuelBrandID As Long
   Public Property FuelBrandName As String
#End Region
#Region "Constructors"
    ''' <summary>
    ''' A Nothing row leaves the object at its defaults, FuelBrandID 0 and FuelBrandName Nothing,
    ''' and the mapper is not called.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        If (row Is Nothing) Then
            Return
        End If

        Utils.MapRow2Object(Of FuelBrand)(Me, row)
    End Sub
#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns Nothing when no row matches the ID; if several rows match, only the first is mapped.
    ''' </summary>
    Public Shared Function GetObject(ByVal FuelBrandID As Long) As FuelBrand
        Dim Params(1) As SqlParameter
        Params(0) = New SqlParameter("@FuelBrandID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = FuelBrandID

        Dim Str As String
        Str = "select * from FuelBrand where FuelBrandID=@FuelBrandID "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, Str, Params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New FuelBrand(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' An empty table gives an empty list, never Nothing.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of FuelBrand)
        Dim objs As New List(Of FuelBrand)
        Dim Str As String
        Str = "select * from FuelBrand   "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, Str, Nothing)
        For Each row As DataRow In ds.Tables(0).Rows
            objs.Add(New FuelBrand(row))
        Next
        Return objs
    End Function
    Public Shared Sub delete(ByVal FuelBrandID As Long)
        Dim Params(0) As SqlParameter
        Params(0) = New SqlParameter("@FuelBrandID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = FuelBrandID
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from FuelBrand where FuelBrandID=@FuelBrandID ", Params)
    End Sub

    ''' <summary>
    ''' The ID is passed unchanged, so the procedure decides whether to insert or update. The result
    ''' is the id column of the first row of its first result set, converted to Long.
    ''' </summary>
    Public Shared Function Save(ByVal obj As FuelBrand, ByVal userId As Long) As Long
        Dim Params(1) As SqlParameter
        Params(0) = New SqlParameter("@FuelBrandID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = obj.FuelBrandID
        Params(1) = New SqlParameter("@FuelBrandName", SqlDbType.VarChar, 20)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = obj.FuelBrandName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_FuelBrand", Params)
        Return ds.Tables(0).Rows(0)!id
    End Function

#End Region
End Class
