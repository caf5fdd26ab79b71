' Holds a labourer record and provides static data-access methods. Most of them call one stored
' procedure, ProcLabourer, and choose its action with a @mode string: getByID, SEARCH, email or
' delete. Listing every labourer as objects runs a plain text query instead, and Save goes through
' save_Labourer and returns the id that procedure reports. Results either become Labourer
' instances through the DataRow constructor or are returned as raw DataTables for the caller to
' read.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Newtonsoft.Json
Public Class Labourer
    Public Property LabourerID As Integer
    Public Property SupplierID As Integer
    Public Property LabourTypeID As Integer
    Public Property Name As String
    Public Property ContactPhone As String
    Public Property Email As String

    ''' <summary>
    ''' The parameterless constructor lets callers build an instance and set the properties
    ''' themselves, without a DataRow.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' A Nothing row leaves all properties at their defaults.
    ''' </summary>
    Sub New(ByVal row As DataRow)
        If row Is Nothing Then Return
        MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Passes Nothing as the parameter list because the query has no parameters; every row of the
    ''' table becomes one Labourer, and an empty table gives an empty list.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of Labourer)
        Dim Client As New List(Of Labourer)
        Dim sql As String = "select * from [Labourer]"
        Dim DS As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, Nothing)
        For Each row As DataRow In DS.Tables(0).Rows
            Client.Add(New Labourer(row))
        Next
        Return Client
    End Function

    ''' <summary>
    ''' Only the first row returned for getByID is used; Nothing is returned when the procedure
    ''' yields no rows.
    ''' </summary>
    Public Shared Function GetObject(ByVal LabourerID As Long) As Labourer
        Dim prmArr(1) As SqlClient.SqlParameter

        prmArr(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = LabourerID

        ' The @mode value selects the branch inside ProcLabourer, so it must match the text the
        ' procedure tests for exactly.
        prmArr(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prmArr(1).Direction = ParameterDirection.Input
        prmArr(1).Value = "getByID"

        Dim DS As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcLabourer", prmArr)
        If DS.Tables(0).Rows.Count > 0 Then Return New Labourer(DS.Tables(0).Rows(0))
        Return Nothing
    End Function

    ''' <summary>
    ''' typeId defaults to 0 and is always sent, so what 0 selects is decided inside ProcLabourer.
    ''' </summary>
    Public Shared Function getAllLabourer(Optional typeId As Integer = 0) As DataTable
        Dim prmArr(1) As SqlClient.SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = "SEARCH"

        prmArr(1) = New SqlClient.SqlParameter("@typeId", SqlDbType.BigInt)
        prmArr(1).Direction = ParameterDirection.Input
        prmArr(1).Value = typeId

        Dim DS = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcLabourer", prmArr)
        Return DS.Tables(0)
    End Function
    Public Shared Function getLabourerForEmails(SupplierId As Integer, selectedIds As String) As DataTable
        Dim prmArr(2) As SqlClient.SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = "email"

        prmArr(1) = New SqlClient.SqlParameter("@SupplierId", SqlDbType.BigInt)
        prmArr(1).Direction = ParameterDirection.Input
        prmArr(1).Value = SupplierId

        prmArr(2) = New SqlClient.SqlParameter("@Ids", SqlDbType.VarChar)
        prmArr(2).Direction = ParameterDirection.Input
        prmArr(2).Value = selectedIds

        Dim DS = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ProcLabourer", prmArr)
        Return DS.Tables(0)
    End Function

    ''' <summary>
    ''' Deletion also goes through ProcLabourer, with mode delete, so nothing is returned to confirm
    ''' that a row was removed.
    ''' </summary>
    Public Shared Sub delete(ByVal Id As Long)
        Dim prmArr(1) As SqlClient.SqlParameter

        prmArr(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = Id

        prmArr(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        prmArr(1).Direction = ParameterDirection.Input
        prmArr(1).Value = "delete"

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "ProcLabourer", prmArr)
    End Sub

    ''' <summary>
    ''' The procedure must return a first row with an id column, which is converted to Integer; an
    ''' empty result throws on Rows(0).
    ''' </summary>
    Public Shared Function Save(LabourerId As Integer, SupplierId As Integer, LabourTypeId As Integer, Name As String, ContactPhone As String, Email As String, userId As Integer) As Integer
        Dim prmArr(6) As SqlClient.SqlParameter
        prmArr(0) = New SqlClient.SqlParameter("@LabourerId", SqlDbType.BigInt)
        prmArr(0).Direction = ParameterDirection.Input
        prmArr(0).Value = LabourerId

        prmArr(1) = New SqlClient.SqlParameter("@SupplierId", SqlDbType.BigInt, 0)
        prmArr(1).Direction = ParameterDirection.Input
        prmArr(1).Value = SupplierId

        prmArr(2) = New SqlClient.SqlParameter("@LabourTypeId", SqlDbType.BigInt, 0)
        prmArr(2).Direction = ParameterDirection.Input
        prmArr(2).Value = LabourTypeId

        prmArr(3) = New SqlClient.SqlParameter("@Name", SqlDbType.NVarChar, 255)
        prmArr(3).Direction = ParameterDirection.Input
        prmArr(3).Value = Name

        prmArr(4) = New SqlClient.SqlParameter("@ContactPhone", SqlDbType.NVarChar, 100)
        prmArr(4).Direction = ParameterDirection.Input
        prmArr(4).Value = ContactPhone

        prmArr(5) = New SqlClient.SqlParameter("@Email", SqlDbType.NVarChar, 255)
        prmArr(5).Direction = ParameterDirection.Input
        prmArr(5).Value = Email

        ' userId is passed only to the procedure and is not a Labourer property, so it is not kept
        ' on the object.
        prmArr(6) = New SqlClient.SqlParameter("@UserId", SqlDbType.Int)
        prmArr(6).Direction = ParameterDirection.Input
        prmArr(6).Value = userId

        Dim DS As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Labourer", prmArr)
        Return CInt(DS.Tables(0).Rows(0)("id"))
    End Function
End Class
