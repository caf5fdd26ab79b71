Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

''' <summary>
''' The log of sent SMS, email and push messages (table BookingSMS): one row per send attempt with
''' the provider's answer, searched by the communication log.
''' </summary>
Public Class BookingSMSExtended

    ''' <summary>
    ''' Each call inserts one row. SentDate is the local clock's Now at insert and SentBy is the
    ''' signed-in user. A null recipient list, content or result is stored as an empty string, and
    ''' msgType is stored as its Integer value.
    ''' </summary>
    Public Shared Sub saveSentResult(msg As MyMessage, result As String, msgType As SMSUtils.SMSLogMsgType)
        Dim params() As SqlParameter = {
            New SqlParameter("@JobID", SqlDbType.BigInt) With {.Value = msg.JobId},
            New SqlParameter("@LabourerID", SqlDbType.BigInt) With {.Value = msg.LabourerId},
            New SqlParameter("@SupplierID", SqlDbType.BigInt) With {.Value = msg.SupplierID},
            New SqlParameter("@SentTo", SqlDbType.NVarChar) With {.Value = If(msg.SentTo Is Nothing, "", msg.SentToAsString(","))},
            New SqlParameter("@SentDate", SqlDbType.DateTime) With {.Value = Now},
            New SqlParameter("@Message", SqlDbType.NVarChar) With {.Value = If(msg.Content, "")},
            New SqlParameter("@SMSSentStatus", SqlDbType.NVarChar) With {.Value = If(result, "")},
            New SqlParameter("@MsgType", SqlDbType.Int) With {.Value = CInt(msgType)},
            New SqlParameter("@SentBy", SqlDbType.Int) With {.Value = GlobalApp.UsUserID}}
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text,
            "insert into BookingSMS (JobID, LabourerID, SupplierID, SentTo, SentDate, Message, SMSSentStatus, MsgType, SentBy) " &
            "values (@JobID, @LabourerID, @SupplierID, @SentTo, @SentDate, @Message, @SMSSentStatus, @MsgType, @SentBy)", params)
    End Sub

    ''' <summary>
    ''' Messages sent from the start of dateFrom to the end of dateTo, newest first.
    ''' </summary>
    Public Shared Function SearchSMSLog(dateFrom As Date, dateTo As Date) As DataTable
        ' DateFrom drops the time of day, and DateTo becomes the midnight after dateTo, used with
        ' <. So a dateTo at 09:30 on some day still takes in messages up to the end of that day.
        ' Equal dates give one whole day.
        Dim params() As SqlParameter = {
            New SqlParameter("@DateFrom", SqlDbType.DateTime) With {.Value = dateFrom.Date},
            New SqlParameter("@DateTo", SqlDbType.DateTime) With {.Value = dateTo.Date.AddDays(1)}}
        ' The left joins keep a message whose sender, labourer or supplier row is gone, with null
        ' names. The jobid and sentby columns come back in lower case.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text,
            "select s.JobID as jobid, s.SentTo, s.SentDate, s.Message, s.SMSSentStatus, u.FullName as sentby, " &
            "l.Name as LabourerName, p.Name as SupplierName, s.MsgType from BookingSMS s " &
            "left join [User] u on u.UserID = s.SentBy left join Labourer l on l.LabourerID = s.LabourerID " &
            "left join Supplier p on p.SupplierID = s.SupplierID " &
            "where s.SentDate >= @DateFrom and s.SentDate < @DateTo order by s.SentDate desc", params)
        Return ds.Tables(0)
    End Function

End Class
