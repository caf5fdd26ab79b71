' Adds raw-SQL helpers to State that list one country's states and read or move the DefaultSelect
' flag; none of them catches exceptions.
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.BAL
Imports System.Data.SqlClient
Imports Aldatec.Library.Errors

Namespace DAL

Partial Public Class State


    Public Shared Function statesByCountry(ByVal CountryID As Integer) As DataTable
        Dim arParams(0) As SqlParameter

        arParams(0) = New SqlParameter("@CountryID", SqlDbType.Int)
        arParams(0).Direction = System.Data.ParameterDirection.Input
        arParams(0).Value = CountryID

        ' CountryID is passed as a parameter; rows come back sorted by StateName, and only the
        ' first table is returned.
        Dim dtsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from [State] where CountryID=@CountryID order by StateName", arParams)

        Return dtsResults.Tables(0)

    End Function


    Public Shared Function selectedState() As String
        ' With no ORDER BY, TOP 1 may return any flagged row; its code is upper-cased and trimmed,
        ' so " ca" becomes "CA", and "" means no row is flagged.
        Dim dtsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select top 1 StateCode from state where DefaultSelect=1", Nothing)
        If dtsResults.Tables(0).Rows.Count > 0 Then
            Return dtsResults.Tables(0).Rows(0)("StateCode").ToString.ToUpper.Trim()
        Else
            Return ""
        End If
    End Function

    Public Shared Sub setDefaultState(StateID As Integer)
        Dim arParams(0) As SqlParameter

        arParams(0) = New SqlParameter("@StateID", SqlDbType.Int)
        arParams(0).Direction = System.Data.ParameterDirection.Input
        arParams(0).Value = StateID

        ' Clears every other row first, then flags the target, which leaves only that row flagged;
        ' a StateID that matches no row leaves none flagged.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "Update [State] set DefaultSelect=0 where StateID<>@StateID", arParams)
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "Update [State] set DefaultSelect=1 where StateID=@StateID", arParams)

    End Sub

End Class

End Namespace
