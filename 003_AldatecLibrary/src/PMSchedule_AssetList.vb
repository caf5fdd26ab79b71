' Loads maintenance-schedule asset rows from the ProcPMSchedules stored procedure in "ASSETS" mode
' and wraps each row as a PMSchedule_AssetList item in a BindingList. Each item is filled from its
' row through the DataRow constructor. One overload returns every row, and the other keeps only
' rows whose MachineID appears among a hashtable's values.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class PMSchedule_AssetList

    Public Property IDAsset As Integer

    Public Property MachineName As String

    Public Property AssetID As String

    Public Property MakeName As String

    Public Property ModelName As String

    Public Property year As Integer?

    Public Property chk As Boolean

    Public Property MachineID As Integer

    Public Property Supplier As String

    Public Property Serial As String

    Public Property Rego As String


    Public Sub New()
    End Sub

    ''' <summary>
    ''' A Nothing row leaves every property at its default value and skips the mapping.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        If row Is Nothing Then Exit Sub
        Utils.MapRow2Object(Of PMSchedule_AssetList)(Me, row)
    End Sub

    Public Shared Function GetAssetList() As BindingList(Of PMSchedule_AssetList)
        Dim list As BindingList(Of PMSchedule_AssetList) = New BindingList(Of PMSchedule_AssetList)
        Dim param(0) As SqlParameter

        param(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = "ASSETS"


        Dim m_ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", param)
        For Each row As DataRow In m_ds.Tables(0).Rows
            list.Add(New PMSchedule_AssetList(row))
        Next
        Return list
    End Function

    ''' <summary>
    ''' The filter runs after the full ASSETS result is fetched, so the database still returns every
    ''' asset. An empty hashtable yields an empty list.
    ''' </summary>
    Public Shared Function GetAssetList(ByVal SelectedMachineIDs As Hashtable) As BindingList(Of PMSchedule_AssetList)
        Dim list As BindingList(Of PMSchedule_AssetList) = New BindingList(Of PMSchedule_AssetList)

        Dim param(0) As SqlParameter

        param(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = "ASSETS"


        Dim m_ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", param)
        For Each row As DataRow In m_ds.Tables(0).Rows
            ' ContainsValue compares the boxed column value with Equals, so the hashtable values
            ' must have the column's type; for example, a Long 5 does not match an Integer 5.
            If SelectedMachineIDs.ContainsValue(row.Item("MachineID")) Then
                list.Add(New PMSchedule_AssetList(row))
            End If

        Next
        Return list
    End Function

End Class
