' Wraps the ProcPMAlert stored procedure, which picks its action from the @mode value:
' CREATE_ALERT runs it for effect and SHOW_ALERT_LIST returns the alert table. Objects are built
' from rows of that table through Utils.MapRow2Object, and there is no parameterless constructor.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class PMScheduleAlert

    Public Property PMAlertId As Integer
    Public Property pmname As String
    Public Property RaisedOnDate As Date?
    Public Property ScheduledDate As Date?
    Public Property AssetID As String
    Public Property ModelName As String
    Public Property MakeName As String
    ''' <summary>
    ''' Property initializers run before the constructor body, so isOverDue stays False and Display
    ''' stays empty unless MapRow2Object sets them.
    ''' </summary>
    Public Property isOverDue As Boolean = False
    Public Property ScheduledMeter As Nullable(Of Decimal)
    Public Property Display As String = ""
    Public Property MachineName As String

    Public Sub New(row As DataRow)
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Only the procedure's first result table is returned; the rows are not turned into objects
    ''' here.
    ''' </summary>
    Public Shared Function GetAlertList() As DataTable
        Dim params() As SqlClient.SqlParameter = New SqlParameter(1) {}
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "SHOW_ALERT_LIST"
        Dim ds As DataSet

        ds = SqlHelper.ExecuteDataset(
            Utils.ConnectionString,
            CommandType.StoredProcedure,
            "ProcPMAlert", params)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' No result is read back; callers use GetAlertList afterwards to see the list.
    ''' </summary>
    Public Shared Sub CreateAlerts()
        Dim params() As SqlClient.SqlParameter = New SqlParameter(1) {}
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "CREATE_ALERT"

        SqlHelper.ExecuteNonQuery(
            Utils.ConnectionString,
            CommandType.StoredProcedure,
            "ProcPMAlert", params)
    End Sub


End Class
