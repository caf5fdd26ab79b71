' Holds one job record and moves it between the database and code through stored procedures called
' with SqlHelper on Utils.ConnectionString. Reads go through GetObject, which runs procJob in
' "byid" mode and hands the first returned row to the DataRow constructor, where
' Utils.MapRow2Object fills the properties. Writes go through Save, which turns every editable
' property into a save_Job parameter and returns the ID that procedure sends back. The remaining
' shared methods work on jobs by id list, alert or asset without building Job objects. The class
' keeps no state between calls beyond the properties of each instance.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports Microsoft.ApplicationBlocks.Data

''' <summary>
''' Properties mirror job columns, and the data-annotation attributes record column types and string
''' limits. GetObject fills an instance and Save persists one, so a new column needs a property
''' here, a mapping in the row, and a parameter in Save.
''' </summary>
Public Class Job
    ''' <summary>
    ''' With no access modifier a VB property is still public. Save sends it only when it is
    ''' positive, so 0 means no lead mechanic.
    ''' </summary>
    Property LeadMechanicId As Integer
    Public Property JobID As Integer
    Public Property JobTypeID As Integer
    Public Property JobSubTypeId As Integer
    Public Property JobStatusID As Integer
    Public Property JobPriorityID As Integer
    <StringLength(255)>
    Public Property JobLocation As String
    <StringLength(50)>
    Public Property Reference As String
    Public Property IDAsset As Integer
    <StringLength(1024)>
    Public Property Description As String
    ''' <summary>
    ''' The four duration fields are nullable so that an unset duration can be told apart from zero.
    ''' </summary>
    Public Property EstDuration As Double?
    Public Property ActDuration As Double?
    Public Property EstDownDuration As Double?
    Public Property TimeOfJobReading As Decimal
    Public Property ActDownDuration As Double?
    ''' <summary>
    ''' The date parts of each time span are stored as date-only columns, and the matching Time
    ''' properties carry the time of day separately.
    ''' </summary>
    <Column(TypeName:="date")>
    Public Property DTSDate As Date
    Public Property DTSTime As Date?
    <Column(TypeName:="date")>
    Public Property StartDate As Date?
    Public Property StartTime As Date?
    <Column(TypeName:="date")>
    Public Property DTFDate As Date?
    Public Property DTFTime As Date?
    <Column(TypeName:="date")>
    Public Property FinishDate As Date?
    Public Property FinishTime As Date?
    Public Property DepartmentID As Integer?
    Public Property IsArchived As Boolean
    Public Property AssignedTo As Integer?
    Public Property AssignedBy As Integer?
    Public Property AddedBy As Integer
    Public Property DateAdded As Date
    Public Property UpdatedBy As Integer?
    Public Property DateUpdated As Date?
    ''' <summary>
    ''' Row version token for optimistic concurrency, which is filled on reads; Save does not send
    ''' it, nor AddedBy, DateAdded, UpdatedBy or DateUpdated.
    ''' </summary>
    <Column(TypeName:="timestamp")>
    <MaxLength(8)>
    <Timestamp>
    Public Property UpdateVer() As Byte()
    ''' <summary>
    ''' Links the job to the alert it came from; Save sends NULL when there is no value.
    ''' </summary>
    Property PMAlertId As Integer?

    Public Property SupplierId As Integer
    Public Property SiteAddressID As Integer

    ''' <summary>
    ''' Declared Long, unlike the other ids, to match the BigInt parameter used in Save.
    ''' </summary>
    Public Property SiteAddressContactId As Long

    Public Property SiteJobNumber As String
    Public Property hasCorner As Boolean
    Public Property CornerStreetType As String

    Public Property CornerStreetName As String
    Public Property StreetName As String
    Public Property StreetType As String

    Public Property IsLot As Boolean

    Public Property StreetNum As String
    Public Property Suburb As String
    Public Property State As Integer
    Public Property PostalCode As String
    ''' <summary>
    ''' The parameterless constructor leaves every property at its default, which gives the blank
    ''' job that Save receives for a new record.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Builds a job from a query row, such as the first row that GetObject returns.
    ''' </summary>
    Sub New(ByVal row As DataRow)
        ' A missing row leaves the instance with default values instead of raising an error.
        If (row Is Nothing) Then Return
        Utils.MapRow2Object(Of Job)(Me, row)
    End Sub

    ''' <summary>
    ''' Returns the job with the given id, or Nothing when procJob returns no row for it.
    ''' </summary>
    Public Shared Function GetObject(ByVal JobID As Long) As Job
        Dim arParams(1) As SqlClient.SqlParameter
        arParams(0) = New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobID

        ' The same procJob procedure serves several operations, and this mode value selects the
        ' lookup by id.
        arParams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = "byid"

        ' Only the first table of the result is read, and within it only the first row.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "procJob", arParams)
        If (ds.Tables(0).Rows.Count > 0) Then
            Return New Job(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function Save(ByVal obj As Job, ByVal userid As Integer) As Long

        ' A VB array declared with upper bound 42 holds 43 parameters, indexes 0 to 42, and each
        ' one below fills exactly one slot.
        Dim arParams(42) As SqlClient.SqlParameter
        ' JobID is always sent, including 0 on a new object, and save_Job decides from it whether
        ' to insert or update.
        arParams(0) = New SqlClient.SqlParameter("@JobID", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = obj.JobID

        arParams(1) = New SqlClient.SqlParameter("@JobTypeId", SqlDbType.BigInt)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = obj.JobTypeID

        arParams(2) = New SqlClient.SqlParameter("@JobStatusId", SqlDbType.BigInt)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = obj.JobStatusID

        arParams(3) = New SqlClient.SqlParameter("@JobPriorityId", SqlDbType.BigInt)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = obj.JobPriorityID

        arParams(4) = New SqlClient.SqlParameter("@Reference", SqlDbType.VarChar, 50)
        arParams(4).Direction = ParameterDirection.Input
        arParams(4).Value = obj.Reference

        arParams(5) = New SqlClient.SqlParameter("@IdAsset", SqlDbType.BigInt)
        arParams(5).Direction = ParameterDirection.Input
        arParams(5).Value = obj.IDAsset

        arParams(6) = New SqlClient.SqlParameter("@Description", SqlDbType.NVarChar, 1024)
        arParams(6).Direction = ParameterDirection.Input
        arParams(6).Value = obj.Description

        ' Nullable values are turned into DBNull when empty, because ADO.NET sends SQL NULL only
        ' for DBNull.Value.
        arParams(7) = New SqlClient.SqlParameter("@EstDuration", SqlDbType.Decimal)
        arParams(7).Direction = ParameterDirection.Input
        If (obj.EstDuration.HasValue) Then
            arParams(7).Value = obj.EstDuration
        Else
            arParams(7).Value = DBNull.Value
        End If

        arParams(8) = New SqlClient.SqlParameter("@ActDuration", SqlDbType.Decimal)
        arParams(8).Direction = ParameterDirection.Input
        arParams(8).Value = obj.ActDuration

        arParams(9) = New SqlClient.SqlParameter("@EstDownDuration", SqlDbType.Decimal)
        arParams(9).Direction = ParameterDirection.Input
        arParams(9).Value = obj.EstDownDuration

        arParams(10) = New SqlClient.SqlParameter("@ActDownDuration", SqlDbType.Decimal)
        arParams(10).Direction = ParameterDirection.Input
        arParams(10).Value = obj.ActDownDuration


        ' DTSDate is not nullable, so it is always sent, even when it still holds the default Date
        ' value.
        arParams(11) = New SqlClient.SqlParameter("@DtsDate", SqlDbType.DateTime)
        arParams(11).Direction = ParameterDirection.Input
        arParams(11).Value = obj.DTSDate


        ' Each optional date or time below follows the same rule: HasValue sends the inner value,
        ' otherwise NULL.
        arParams(12) = New SqlClient.SqlParameter("@DtsTime", SqlDbType.DateTime)
        arParams(12).Direction = ParameterDirection.Input
        If (obj.DTSTime.HasValue) Then
            arParams(12).Value = obj.DTSTime.Value
        Else
            arParams(12).Value = DBNull.Value
        End If

        arParams(13) = New SqlClient.SqlParameter("@StartDate", SqlDbType.DateTime)
        arParams(13).Direction = ParameterDirection.Input
        If (obj.StartDate.HasValue) Then
            arParams(13).Value = obj.StartDate.Value
        Else
            arParams(13).Value = DBNull.Value
        End If


        arParams(14) = New SqlClient.SqlParameter("@StartTime", SqlDbType.DateTime)
        arParams(14).Direction = ParameterDirection.Input
        If (obj.StartTime.HasValue) Then
            arParams(14).Value = obj.StartTime.Value
        Else
            arParams(14).Value = DBNull.Value
        End If

        arParams(15) = New SqlClient.SqlParameter("@DtfDate", SqlDbType.DateTime)
        arParams(15).Direction = ParameterDirection.Input
        If (obj.DTFDate.HasValue) Then
            arParams(15).Value = obj.DTFDate.Value
        Else
            arParams(15).Value = DBNull.Value
        End If

        arParams(16) = New SqlClient.SqlParameter("@DtfTime", SqlDbType.DateTime)
        arParams(16).Direction = ParameterDirection.Input
        If (obj.DTFTime.HasValue) Then
            arParams(16).Value = obj.DTFTime.Value
        Else
            arParams(16).Value = DBNull.Value
        End If

        arParams(17) = New SqlClient.SqlParameter("@FinishDate", SqlDbType.DateTime)
        arParams(17).Direction = ParameterDirection.Input
        If (obj.FinishDate.HasValue) Then
            arParams(17).Value = obj.FinishDate.Value
        Else
            arParams(17).Value = DBNull.Value
        End If

        arParams(18) = New SqlClient.SqlParameter("@FinishTime", SqlDbType.DateTime)
        arParams(18).Direction = ParameterDirection.Input
        If (obj.FinishTime.HasValue) Then
            arParams(18).Value = obj.FinishTime.Value
        Else
            arParams(18).Value = DBNull.Value
        End If

        ' These nullable integer ids go to the database as NULL when they have no value, so 0 is
        ' stored as 0 when it is set explicitly.
        arParams(19) = New SqlClient.SqlParameter("@DepartmentId", SqlDbType.Int)
        arParams(19).Direction = ParameterDirection.Input
        If (obj.DepartmentID.HasValue) Then
            arParams(19).Value = obj.DepartmentID
        Else
            arParams(19).Value = DBNull.Value
        End If

        arParams(20) = New SqlClient.SqlParameter("@IsArchived", SqlDbType.Bit)
        arParams(20).Direction = ParameterDirection.Input
        arParams(20).Value = obj.IsArchived

        arParams(21) = New SqlClient.SqlParameter("@AssignedTo", SqlDbType.Int)
        arParams(21).Direction = ParameterDirection.Input
        If (obj.AssignedTo.HasValue) Then
            arParams(21).Value = obj.AssignedTo.Value
        Else
            arParams(21).Value = DBNull.Value
        End If

        arParams(22) = New SqlClient.SqlParameter("@AssignedBy", SqlDbType.Int)
        arParams(22).Direction = ParameterDirection.Input
        If (obj.AssignedBy.HasValue) Then
            arParams(22).Value = obj.AssignedBy.Value
        Else
            arParams(22).Value = DBNull.Value
        End If

        ' The acting user comes from the argument and not from AddedBy or UpdatedBy on the object.
        arParams(23) = New SqlClient.SqlParameter("@UserId", SqlDbType.Int)
        arParams(23).Direction = ParameterDirection.Input
        arParams(23).Value = userid

        arParams(24) = New SqlClient.SqlParameter("@PmAlertId", SqlDbType.Int)
        arParams(24).Direction = ParameterDirection.Input
        If (obj.PMAlertId.HasValue) Then
            arParams(24).Value = obj.PMAlertId.Value
        Else
            arParams(24).Value = DBNull.Value
        End If

        ' TimeOfJobReading is a non-nullable Decimal, so an unset reading is sent as 0 instead of
        ' NULL.
        arParams(25) = New SqlClient.SqlParameter("@TimeOfJobReading", SqlDbType.Decimal)
        arParams(25).Direction = ParameterDirection.Input
        arParams(25).Value = obj.TimeOfJobReading

        arParams(26) = New SqlClient.SqlParameter("@JobLocation", SqlDbType.VarChar, 255)
        arParams(26).Direction = ParameterDirection.Input
        arParams(26).Value = obj.JobLocation

        ' For the plain Integer ids from here on, zero or below means none: LeadMechanicId 7 is
        ' sent as 7, while 0 or -1 is sent as NULL.
        arParams(27) = New SqlClient.SqlParameter("@LeadMechanicId", SqlDbType.Int)
        arParams(27).Direction = ParameterDirection.Input
        If (obj.LeadMechanicId > 0) Then
            arParams(27).Value = obj.LeadMechanicId
        Else
            arParams(27).Value = DBNull.Value
        End If

        arParams(28) = New SqlClient.SqlParameter("@SupplierId", SqlDbType.Int)
        arParams(28).Direction = ParameterDirection.Input
        If (obj.SupplierId > 0) Then
            arParams(28).Value = obj.SupplierId
        Else
            arParams(28).Value = DBNull.Value
        End If

        arParams(29) = New SqlClient.SqlParameter("@JobSubTypeId", SqlDbType.Int)
        arParams(29).Direction = ParameterDirection.Input
        If (obj.JobSubTypeId > 0) Then
            arParams(29).Value = obj.JobSubTypeId
        Else
            arParams(29).Value = DBNull.Value
        End If

        arParams(30) = New SqlClient.SqlParameter("@SiteAddressID", SqlDbType.Int)
        arParams(30).Direction = ParameterDirection.Input
        If (obj.SiteAddressID > 0) Then
            arParams(30).Value = obj.SiteAddressID
        Else
            arParams(30).Value = DBNull.Value
        End If

        ' The same positive-or-NULL rule holds for the Long contact id, which goes out as BigInt.
        arParams(31) = New SqlClient.SqlParameter("@SiteAddressContactId", SqlDbType.BigInt)
        arParams(31).Direction = ParameterDirection.Input
        If (obj.SiteAddressContactId > 0) Then
            arParams(31).Value = obj.SiteAddressContactId
        Else
            arParams(31).Value = DBNull.Value
        End If

        ' The address strings below are passed as they are with no declared size, and they are not
        ' changed into DBNull.
        arParams(32) = New SqlClient.SqlParameter("@SiteJobNumber", SqlDbType.VarChar)
        arParams(32).Direction = ParameterDirection.Input
        arParams(32).Value = obj.SiteJobNumber

        arParams(33) = New SqlClient.SqlParameter("@IsLot", SqlDbType.Bit)
        arParams(33).Direction = ParameterDirection.Input
        arParams(33).Value = obj.IsLot

        arParams(34) = New SqlClient.SqlParameter("@StreetNum", SqlDbType.VarChar)
        arParams(34).Direction = ParameterDirection.Input
        arParams(34).Value = obj.StreetNum

        arParams(35) = New SqlClient.SqlParameter("@StreetName", SqlDbType.NVarChar)
        arParams(35).Direction = ParameterDirection.Input
        arParams(35).Value = obj.StreetName

        arParams(36) = New SqlClient.SqlParameter("@StreetType", SqlDbType.NVarChar)
        arParams(36).Direction = ParameterDirection.Input
        arParams(36).Value = obj.StreetType

        arParams(37) = New SqlClient.SqlParameter("@Suburb", SqlDbType.NVarChar)
        arParams(37).Direction = ParameterDirection.Input
        arParams(37).Value = obj.Suburb

        ' State is an Integer code, and values of zero or below are sent as NULL, like the ids
        ' above.
        arParams(38) = New SqlClient.SqlParameter("@State", SqlDbType.Int)
        arParams(38).Direction = ParameterDirection.Input
        If (obj.State > 0) Then
            arParams(38).Value = obj.State
        Else
            arParams(38).Value = DBNull.Value
        End If

        arParams(39) = New SqlClient.SqlParameter("@hasCorner", SqlDbType.Bit)
        arParams(39).Direction = ParameterDirection.Input
        arParams(39).Value = obj.hasCorner

        arParams(40) = New SqlClient.SqlParameter("@CornerStreetName", SqlDbType.NVarChar)
        arParams(40).Direction = ParameterDirection.Input
        arParams(40).Value = obj.CornerStreetName

        arParams(41) = New SqlClient.SqlParameter("@CornerStreetType", SqlDbType.NVarChar)
        arParams(41).Direction = ParameterDirection.Input
        arParams(41).Value = obj.CornerStreetType

        arParams(42) = New SqlClient.SqlParameter("@PostalCode", SqlDbType.VarChar)
        arParams(42).Direction = ParameterDirection.Input
        arParams(42).Value = obj.PostalCode


        ' save_Job has to return at least one row with an ID column in its first table, or the
        ' next line throws.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_Job", arParams)
        ' CLng converts the returned ID to Long whatever numeric type the column has.
        Return CLng(ds.Tables(0).Rows(0).Item("ID"))
    End Function

    Public Shared Sub deleteManys(ByVal JobIDs As String, ByVal userId As Integer)
        Dim arParams(2) As SqlClient.SqlParameter

        arParams(0) = New SqlClient.SqlParameter("@Ids", SqlDbType.VarChar)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobIDs

        arParams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        ' This mode value tells the shared procJob procedure to run the delete branch instead of
        ' the lookup.
        arParams(1).Value = "delete_Many"

        arParams(2) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = userId

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "procJob", arParams)
    End Sub

    ''' <summary>
    ''' Applies one change to several jobs in a single procJob call, with mode choosing which change
    ''' is made. Callers pick the matching value argument: valueInt for integer changes, valueDate
    ''' for date changes.
    ''' </summary>
    Public Shared Sub bulkChange(ByVal mode As String, ByVal JobIDs As String, ByVal valueInt As Integer, ByVal valueDate As Date?, ByVal userId As Integer)
        Dim arParams(4) As SqlClient.SqlParameter

        arParams(0) = New SqlClient.SqlParameter("@Ids", SqlDbType.VarChar)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = JobIDs

        arParams(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        arParams(1).Direction = ParameterDirection.Input
        ' The mode is passed through without checking, so only the modes procJob recognises have
        ' any effect.
        arParams(1).Value = mode

        ' valueInt is always sent, so modes that do not use it still get a number, which is 0 when
        ' the caller has none.
        arParams(2) = New SqlClient.SqlParameter("@valueInt", SqlDbType.Int)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = valueInt

        arParams(3) = New SqlClient.SqlParameter("@valueDate", SqlDbType.DateTime)
        arParams(3).Direction = ParameterDirection.Input

        ' A missing date is sent as NULL, which lets integer-only modes pass Nothing.
        If valueDate.HasValue Then
            arParams(3).Value = valueDate.Value
        Else
            arParams(3).Value = DBNull.Value
        End If

        arParams(4) = New SqlClient.SqlParameter("@userId", SqlDbType.Int)
        arParams(4).Direction = ParameterDirection.Input
        arParams(4).Value = userId

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "procJob", arParams)
    End Sub

    ''' <summary>
    ''' Asks spCreateJobFromAlert to create a job for the given alert with the given start and
    ''' finish times. It returns nothing, so a caller that needs the new job must look it up
    ''' afterwards.
    ''' </summary>
    Public Shared Sub createJobFromAlert(ByVal PMAlertId As Long, ByVal DTSDate As Date, ByVal DTSTime As Date, ByVal DTFDate As Date, ByVal DTFTime As Date)
        Dim arParams(4) As SqlClient.SqlParameter

        arParams(0) = New SqlClient.SqlParameter("@PMAlertId", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = PMAlertId

        arParams(1) = New SqlClient.SqlParameter("@DTSDate", SqlDbType.DateTime)
        arParams(1).Direction = ParameterDirection.Input
        ' .Date removes the time of day, so a value that carries 14:30 is sent as midnight of the
        ' same day, which matches the date-only DTSDate column.
        arParams(1).Value = DTSDate.Date

        arParams(2) = New SqlClient.SqlParameter("@DTSTime", SqlDbType.DateTime)
        arParams(2).Direction = ParameterDirection.Input
        ' The time parameters keep their full value, date part included, and only the date
        ' parameters are cut down to the day.
        arParams(2).Value = DTSTime

        arParams(3) = New SqlClient.SqlParameter("@DTFDate", SqlDbType.DateTime)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = DTFDate.Date

        arParams(4) = New SqlClient.SqlParameter("@DTFTime", SqlDbType.DateTime)
        arParams(4).Direction = ParameterDirection.Input
        arParams(4).Value = DTFTime

        ' Runs as a non-query, so any rows the procedure selects are thrown away.
        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "spCreateJobFromAlert", arParams)
    End Sub

    ''' <summary>
    ''' Returns the raw DataSet of every job for one asset without turning the rows into Job
    ''' objects.
    ''' </summary>
    Public Shared Function SelectAll_ByIDAsset(ByVal IDAsset As Long) As DataSet
        Dim arParams(1) As SqlClient.SqlParameter
        arParams(0) = New SqlClient.SqlParameter("@IDAsset", SqlDbType.BigInt)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = IDAsset

        ' The caller gets every table that the procedure returns, not only the first.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Job_SelectAll_ByIDAsset", arParams)
        Return ds
    End Function

End Class
