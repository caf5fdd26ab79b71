Imports System.Data
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

''' <summary>
''' One row of FuelType; the twin of FuelBrand.
''' </summary>
Public Class FuelType
#Region "Properties"
    Public Property FuelTypeID As Long
    Public Property FuelTypeName As String
#End Region
#Region "Constructors"
    ''' <summary>
    ''' A row of Nothing leaves the object at its defaults, for a new fuel type.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        If (row Is Nothing) Then
            Return
        End If

        Utils.MapRow2Object(Of FuelType)(Me, row)
    End Sub
#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns Nothing when no fuel type has this ID.
    ''' </summary>
    Public Shared Function GetObject(ByVal FuelTypeID As Long) As FuelType
        Dim Params(0) As SqlParameter
        Params(0) = New SqlParameter("@FuelTypeID", SqlDbType.BigInt)
        Params(0).Value = FuelTypeID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from FuelType where FuelTypeID=@FuelTypeID ", Params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New FuelType(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function getAllAsObjects() As List(Of FuelType)
        Dim objs As New List(Of FuelType)
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from FuelType ", Nothing)
        For Each row As DataRow In ds.Tables(0).Rows
            objs.Add(New FuelType(row))
        Next
        Return objs
    End Function

    Public Shared Sub delete(ByVal FuelTypeID As Long)
        Dim Params(0) As SqlParameter
        Params(0) = New SqlParameter("@FuelTypeID", SqlDbType.BigInt)
        Params(0).Value = FuelTypeID
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from FuelType where FuelTypeID=@FuelTypeID ", Params)
    End Sub

    ''' <summary>
    ''' Inserts (ID 0) or updates through save_FuelType; the key comes back in the id column of the
    ''' first returned row.
    ''' </summary>
    Public Shared Function Save(ByVal obj As FuelType, ByVal userId As Long) As Long
        Dim Params(1) As SqlParameter
        Params(0) = New SqlParameter("@FuelTypeID", SqlDbType.BigInt)
        Params(0).Value = obj.FuelTypeID
        Params(1) = New SqlParameter("@FuelTypeName", SqlDbType.NVarChar, 255)
        Params(1).Value = obj.FuelTypeName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_FuelType", Params)
        Return ds.Tables(0).Rows(0)!id
    End Function

#End Region
End Class
