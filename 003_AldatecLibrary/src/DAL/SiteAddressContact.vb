' Data-access code for site address contacts, site address extras and reports, and supplier assets
' and operators, all run against SQL Server through SqlHelper with the shared ConnectionString.
' SiteAddressContact works both as an entity, built from a DataRow or from values, and as a shared
' gateway whose lookups return raw DataTables or a filled object. Its save method returns the Id
' the procedure reports. SiteAddressExtended and SupplierExtended hold only shared methods that
' send parameters to stored procedures or parameterised text queries and hand back tables or
' DataSets. Between calls they share nothing but the connection string, so callers need no order
' of calls.
Imports Aldatec.Library.Utils
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
''' <summary>
''' One contact row of a site address, plus shared methods that read, save and delete such rows
''' through spSiteAddressContact and Save_SiteAddressContact.
''' </summary>
Public Class SiteAddressContact
    Private m_SiteAddressID As Integer = 0
    Private m_ID As Integer = 0
    Private m_Name As String = ""
    Private m_Email As String = ""
    Private m_Phone As String = ""
    Private m_Position As String = ""
    ''' <summary>
    ''' Neither constructor sets this and save does not send it, so it only exists on the object in
    ''' memory and is "" until the Tmp_id property is set.
    ''' </summary>
    Private m_TmpID As String = ""
    Private m_SiteAddContactTags As String = ""
    ''' <summary>
    ''' Stays False unless a constructor or the property sets it; the DataRow constructor also
    ''' leaves it False when the column is absent or null.
    ''' </summary>
    Private m_isSendWebDocket As Boolean

    ''' <summary>
    ''' Leaves every field at its declared default: 0 for the numbers, "" for the strings and False
    ''' for the flag.
    ''' </summary>
    Sub New()

    End Sub

    ''' <summary>
    ''' Copies values straight into the fields with no checks, so Nothing strings stay Nothing here,
    ''' unlike the DataRow constructor, which turns nulls into "".
    ''' </summary>
    Sub New(ID As Long, SiteAddressID As Long, Name As String, Email As String, Phone As String, Position As String, SiteAddContactTags As String, isSendWebDocket As Boolean)
        m_SiteAddressID = SiteAddressID
        m_ID = ID
        m_Name = Name
        m_Email = Email
        m_Phone = Phone
        m_Position = Position
        m_SiteAddContactTags = SiteAddContactTags
        m_isSendWebDocket = isSendWebDocket
    End Sub

    ''' <summary>
    ''' The row must come from a spSiteAddressContact style result set with id, SiteAddressID, Name,
    ''' Email, Phone, Position and SiteAddContactTags columns.
    ''' </summary>
    Sub New(Data As DataRow)
        ' id, SiteAddressID and Name are assigned with no DBNull check, so a null in any of them
        ' makes the conversion throw instead of giving a default.
        m_ID = Data("id")
        m_SiteAddressID = Data("SiteAddressID")
        m_Name = Data("Name")

        ' Each optional text column is first reset to "" and then overwritten only when the row
        ' holds a real value, so a null Email, Phone, Position or tag list comes out as "".
        m_Email = ""
        If Not (System.DBNull.Value.Equals(Data("Email"))) Then m_Email = Data("Email").ToString

        m_Phone = ""
        If Not (System.DBNull.Value.Equals(Data("Phone"))) Then m_Phone = Data("Phone").ToString

        m_Position = ""
        If Not (System.DBNull.Value.Equals(Data("Position"))) Then m_Position = Data("Position").ToString

        m_SiteAddContactTags = ""
        If Not (System.DBNull.Value.Equals(Data("SiteAddContactTags"))) Then m_SiteAddContactTags = Data("SiteAddContactTags").ToString

        m_isSendWebDocket = False
        ' Checking the column first lets rows from queries that omit isSendWebDocket still load,
        ' with the flag staying False instead of the row lookup throwing for a missing column.
        If Data.Table.Columns.Contains("isSendWebDocket") Then
            If Not (System.DBNull.Value.Equals(Data("isSendWebDocket"))) Then m_isSendWebDocket = Data("isSendWebDocket")
        End If

    End Sub

    ''' <summary>
    ''' Returns the raw first table of the "by_id" mode, which may hold no rows;
    ''' SelectSiteAddressContact runs the same call and wraps the first row as an object instead.
    ''' </summary>
    Shared Function getContact(ID As Integer) As DataTable
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(1) {}
        params(0) = New SqlClient.SqlParameter("@ID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ID

        params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = "by_id"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spSiteAddressContact", params)

        Return ds.Tables(0)
    End Function

    Shared Function allSiteAddressContacts(SiteAddressID As Long) As DataTable
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(1) {}
        params(0) = New SqlClient.SqlParameter("@Id", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = "all_siteaddress_contact"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spSiteAddressContact", params)

        Return ds.Tables(0)

    End Function

    ''' <summary>
    ''' Returns Nothing when the "by_id" query finds no row, so callers must check for Nothing
    ''' before using the result. Only the first row is used if more come back.
    ''' </summary>
    Shared Function SelectSiteAddressContact(ID As Integer) As SiteAddressContact
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(1) {}
        params(0) = New SqlClient.SqlParameter("@ID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ID

        params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = "by_id"


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spSiteAddressContact", params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New SiteAddressContact(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Sends all eight values to Save_SiteAddressContact, which decides between insert and update,
    ''' and returns the Id column of the first row it selects. If the procedure returns no row,
    ''' Rows(0) throws.
    ''' </summary>
    Shared Function save(Id As Long, SiteAddressID As Long, Name As String, Email As String, Phone As String, Position As String, SiteAddContactTags As String, isSendWebDocket As Boolean) As Long

        Dim sqlParams As SqlParameter() = New SqlParameter(7) {}
        sqlParams(0) = New SqlParameter("@SiteAddressID", SqlDbType.BigInt)
        sqlParams(0).Direction = ParameterDirection.Input
        sqlParams(0).Value = SiteAddressID

        sqlParams(1) = New SqlParameter("@Name", SqlDbType.VarChar, 125)
        sqlParams(1).Direction = ParameterDirection.Input
        sqlParams(1).Value = Name

        sqlParams(2) = New SqlParameter("@Email", SqlDbType.VarChar, 125)
        sqlParams(2).Direction = ParameterDirection.Input
        sqlParams(2).Value = Email

        sqlParams(3) = New SqlParameter("@Phone", SqlDbType.VarChar, 50)
        sqlParams(3).Direction = ParameterDirection.Input
        sqlParams(3).Value = Phone

        sqlParams(4) = New SqlParameter("@Position", SqlDbType.VarChar, 50)
        sqlParams(4).Direction = ParameterDirection.Input
        sqlParams(4).Value = Position

        sqlParams(5) = New SqlParameter("@Id", SqlDbType.BigInt)
        sqlParams(5).Direction = ParameterDirection.Input
        sqlParams(5).Value = Id

        ' No length is given for the tag list, unlike Name and Email, so the value is passed as a
        ' VarChar of whatever length it has.
        sqlParams(6) = New SqlParameter("@SiteAddContactTags", SqlDbType.VarChar)
        sqlParams(6).Direction = ParameterDirection.Input
        sqlParams(6).Value = SiteAddContactTags

        sqlParams(7) = New SqlParameter("@isSendWebDocket", SqlDbType.Bit)
        sqlParams(7).Direction = ParameterDirection.Input
        sqlParams(7).Value = isSendWebDocket

        ' ExecuteDataset is used rather than ExecuteNonQuery because the saved Id comes back as a
        ' result set, not as an output parameter.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Save_SiteAddressContact", sqlParams)

        Return ds.Tables(0).Rows(0).Item("Id")

    End Function

    ''' <summary>
    ''' The same spSiteAddressContact procedure is reused with mode "delete"; nothing is returned,
    ''' so a missing Id is not reported to the caller.
    ''' </summary>
    Shared Sub deleteContactByID(Id As Long)
        Dim sqlParams As SqlParameter() = New SqlParameter(1) {}
        sqlParams(0) = New SqlParameter("@Id", SqlDbType.BigInt)
        sqlParams(0).Direction = ParameterDirection.Input
        sqlParams(0).Value = Id

        sqlParams(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        sqlParams(1).Direction = ParameterDirection.Input
        sqlParams(1).Value = "delete"

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "spSiteAddressContact", sqlParams)
    End Sub

    Property isSendWebDocket() As Boolean
        Get
            Return m_isSendWebDocket
        End Get
        Set(value As Boolean)
            m_isSendWebDocket = value
        End Set
    End Property

    Property Id() As Long
        Get
            Return m_ID
        End Get
        Set(value As Long)
            m_ID = value
        End Set
    End Property

    Property SiteAddressID() As Long
        Get
            Return m_SiteAddressID
        End Get
        Set(value As Long)
            m_SiteAddressID = value
        End Set
    End Property

    Property Name() As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Property Phone As String
        Get
            Return m_Phone
        End Get
        Set(ByVal value As String)
            m_Phone = value
        End Set
    End Property

    Property Email As String
        Get
            Return m_Email
        End Get
        Set(ByVal value As String)
            m_Email = value
        End Set
    End Property

    Property Position As String
        Get
            Return m_Position
        End Get
        Set(ByVal value As String)
            m_Position = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes m_TmpID, the value that is never loaded from or written to the database.
    ''' </summary>
    Property Tmp_id As String
        Get
            Return m_TmpID
        End Get
        Set(value As String)
            m_TmpID = value
        End Set
    End Property

    Property SiteAddContactTags As String
        Get
            Return m_SiteAddContactTags
        End Get
        Set(value As String)
            m_SiteAddContactTags = value
        End Set
    End Property

End Class

''' <summary>
''' Stateless shared helpers for data tied to a site address: JSA steps, extra rates, pin-point
''' coordinates, allowance, report DataSets and contact emails.
''' </summary>
Public Class SiteAddressExtended


    Shared Function getJSASteps(SiteAddressID As Long) As DataTable
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(0) {New SqlClient.SqlParameter("@SiteAddressID", SqlDbType.BigInt)}
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from SiteAddressJSAStep where SiteAddressID=@SiteAddressID", params)

        Return ds.Tables(0)

    End Function

    ''' <summary>
    ''' Returns the whole DataSet instead of the first table, so every result set rptSiteReport
    ''' produces reaches the caller.
    ''' </summary>
    Shared Function rptSiteReport(CustomerId As Long, SiteAddressID As Long, ReportDate As DateTime) As DataSet
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(2) {}
        params(0) = New SqlClient.SqlParameter("@SiteAddressID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        params(1) = New SqlClient.SqlParameter("@CustomerId", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = CustomerId

        params(2) = New SqlClient.SqlParameter("@ReportDate", SqlDbType.DateTime)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = ReportDate

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "rptSiteReport", params)

        Return ds
    End Function

    ''' <summary>
    ''' The ids go in as one VarChar string, unchanged; any splitting of the list happens inside
    ''' rptOnHireReport.
    ''' </summary>
    Shared Function rptOnHireReport(CustomerId As Long, SiteAddressIDs As String, ReportDate As DateTime) As DataSet
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(2) {}
        params(0) = New SqlClient.SqlParameter("@SiteAddressIDs", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressIDs

        params(1) = New SqlClient.SqlParameter("@CustomerId", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = CustomerId

        params(2) = New SqlClient.SqlParameter("@ReportDate", SqlDbType.DateTime)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = ReportDate

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "rptOnHireReport", params)

        Return ds
    End Function

    ''' <summary>
    ''' Results come back through the ByRef arguments, and the return value is always "". When no
    ''' row matches, or a column is null, that argument keeps whatever the caller passed in, so
    ''' callers should set defaults first.
    ''' </summary>
    Shared Function getPinPointAddress(SiteAddressID As Long, ByRef PinPoint_Lat As Double, ByRef PinPoint_Lng As Double) As String
        Dim params() As SqlParameter = New SqlParameter(0) {}
        params(0) = New SqlParameter("@SiteAddressID", SqlDbType.BigInt)
        params(0).Direction = System.Data.ParameterDirection.Input
        params(0).Value = SiteAddressID

        Dim sSQL As String = "select PinPoint_Lat, PinPoint_Lng from SiteAddress where SiteAddressID=@SiteAddressID"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sSQL, params)
        If (ds.Tables(0).Rows.Count > 0) Then
            If Not (System.DBNull.Value.Equals(ds.Tables(0).Rows(0).Item("PinPoint_Lat"))) Then PinPoint_Lat = ds.Tables(0).Rows(0).Item("PinPoint_Lat")
            If Not (System.DBNull.Value.Equals(ds.Tables(0).Rows(0).Item("PinPoint_Lng"))) Then PinPoint_Lng = ds.Tables(0).Rows(0).Item("PinPoint_Lng")
        End If

        Return ""
    End Function
    ''' <summary>
    ''' The Double coordinates are bound to NVarChar parameters, so SqlClient converts them to text
    ''' before SQL Server stores them in the SiteAddress row.
    ''' </summary>
    Shared Sub updatePinPointAddress(SiteAddressID As Long, PinPoint_Lat As Double, PinPoint_Lng As Double)
        Dim sqlParams As SqlParameter() = New SqlParameter(2) {}
        sqlParams(0) = New SqlParameter("@SiteAddressID", SqlDbType.BigInt)
        sqlParams(0).Direction = ParameterDirection.Input
        sqlParams(0).Value = SiteAddressID

        sqlParams(1) = New SqlParameter("@PinPoint_Lat", SqlDbType.NVarChar, 255)
        sqlParams(1).Direction = ParameterDirection.Input
        sqlParams(1).Value = PinPoint_Lat

        sqlParams(2) = New SqlParameter("@PinPoint_Lng", SqlDbType.NVarChar, 255)
        sqlParams(2).Direction = ParameterDirection.Input
        sqlParams(2).Value = PinPoint_Lng

        Dim sSQL As String = "Update SiteAddress set PinPoint_Lat=@PinPoint_Lat,PinPoint_Lng=@PinPoint_Lng where SiteAddressID=@SiteAddressID"
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, sSQL, sqlParams)
    End Sub

    ''' <summary>
    ''' Reads the SiteAddressExtra rows written by saveExtra, all columns, for one site address.
    ''' </summary>
    Shared Function getExtra(SiteAddressID As Long) As DataTable
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(0) {New SqlClient.SqlParameter("@SiteAddressID", SqlDbType.BigInt)}
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from SiteAddressExtra where SiteAddressID=@SiteAddressID", params)

        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Deletes by the SiteAddressExtra row ID, not by site address, so only that one extra row is
    ''' removed.
    ''' </summary>
    Shared Sub deleteExtraByID(Id As Long)
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(0) {New SqlClient.SqlParameter("@Id", SqlDbType.BigInt)}
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Id

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from SiteAddressExtra where ID=@Id", params)
    End Sub

    ''' <summary>
    ''' Writes one SiteAddressExtra record through Save_SiteAddressExtra and returns the Id the
    ''' procedure selects back. Rows(0) throws if the procedure returns no row.
    ''' </summary>
    Shared Function saveExtra(Id As Long, SiteAddressID As Long, StartWorkingHour As Nullable(Of DateTime), EndWorkingHour As Nullable(Of DateTime), OvertimeRate As Decimal, StandDown As Decimal,
                          LAHA As Decimal, Minimum130T As Decimal, TraficControlHandlingFeePercent As Decimal, SiteAllowance As Decimal, CrewTravel As Decimal, Notes As String) As Long


        Dim sqlParams As SqlParameter() = New SqlParameter(11) {}
        sqlParams(0) = New SqlParameter("@SiteAddressID", SqlDbType.BigInt)
        sqlParams(0).Direction = ParameterDirection.Input
        sqlParams(0).Value = SiteAddressID

        sqlParams(1) = New SqlParameter("@StartWorkingHour", SqlDbType.DateTime)
        sqlParams(1).Direction = ParameterDirection.Input
        ' An empty Nullable is sent as DBNull so the working hour column is stored as NULL; the
        ' same rule applies to EndWorkingHour below.
        If StartWorkingHour.HasValue Then
            sqlParams(1).Value = StartWorkingHour
        Else
            sqlParams(1).Value = System.DBNull.Value
        End If

        sqlParams(2) = New SqlParameter("@EndWorkingHour", SqlDbType.DateTime)
        sqlParams(2).Direction = ParameterDirection.Input
        If EndWorkingHour.HasValue Then
            sqlParams(2).Value = EndWorkingHour
        Else
            sqlParams(2).Value = System.DBNull.Value
        End If

        ' The decimal parameters are created without precision or scale, so SqlClient takes them
        ' from each value passed in.
        sqlParams(3) = New SqlParameter("@OvertimeRate", SqlDbType.Decimal)
        sqlParams(3).Direction = ParameterDirection.Input
        sqlParams(3).Value = OvertimeRate

        sqlParams(4) = New SqlParameter("@StandDown", SqlDbType.Decimal)
        sqlParams(4).Direction = ParameterDirection.Input
        sqlParams(4).Value = StandDown

        sqlParams(5) = New SqlParameter("@LAHA", SqlDbType.Decimal)
        sqlParams(5).Direction = ParameterDirection.Input
        sqlParams(5).Value = LAHA

        sqlParams(6) = New SqlParameter("@Minimum130T", SqlDbType.Decimal)
        sqlParams(6).Direction = ParameterDirection.Input
        sqlParams(6).Value = Minimum130T

        sqlParams(7) = New SqlParameter("@TraficControlHandlingFeePercent", SqlDbType.Decimal)
        sqlParams(7).Direction = ParameterDirection.Input
        sqlParams(7).Value = TraficControlHandlingFeePercent

        sqlParams(8) = New SqlParameter("@SiteAllowance", SqlDbType.Decimal)
        sqlParams(8).Direction = ParameterDirection.Input
        sqlParams(8).Value = SiteAllowance

        sqlParams(9) = New SqlParameter("@CrewTravel", SqlDbType.Decimal)
        sqlParams(9).Direction = ParameterDirection.Input
        sqlParams(9).Value = CrewTravel

        sqlParams(10) = New SqlParameter("@Notes", SqlDbType.VarChar, 255)
        sqlParams(10).Direction = ParameterDirection.Input
        sqlParams(10).Value = Notes

        sqlParams(11) = New SqlParameter("@Id", SqlDbType.BigInt)
        sqlParams(11).Direction = ParameterDirection.Input
        sqlParams(11).Value = Id


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "Save_SiteAddressExtra", sqlParams)

        Return ds.Tables(0).Rows(0).Item("Id")

    End Function

    ''' <summary>
    ''' Reads EX_SiteAllowance from the SiteAddress row itself, not from SiteAddressExtra. Both a
    ''' null column, through isnull, and a missing site row give 0, so callers cannot tell the two
    ''' cases apart.
    ''' </summary>
    Shared Function getAllowance(SiteAddressID As Long) As Decimal
        Dim allowance As Decimal

        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(0) {New SqlClient.SqlParameter("@SiteAddressID", SqlDbType.BigInt)}
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        Dim sSQL As String = "select isnull(v.EX_SiteAllowance,0) as allowance FROM SiteAddress v " &
                    "where v.SiteAddressID = @SiteAddressID"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sSQL, params)
        If ds.Tables(0).Rows.Count > 0 Then
            allowance = ds.Tables(0).Rows(0).Item("allowance")
        Else
            allowance = 0
        End If

        Return allowance
    End Function

    ''' <summary>
    ''' Collects the contact names and emails of every site address that shares the job number. The
    ''' Email&lt;&gt;'' filter drops empty and NULL emails, and the GROUP BY merges duplicates: a
    ''' contact listed with the same name and email on two sites with this job number comes back as
    ''' one row.
    ''' </summary>
    Shared Function getSiteAddressEmailsBySiteJobNumber(SiteJobNumber As String) As DataTable
        Dim params() As SqlParameter = New SqlParameter(0) {}
        params(0) = New SqlParameter("@SiteJobNumber", SqlDbType.VarChar)
        params(0).Direction = System.Data.ParameterDirection.Input
        params(0).Value = SiteJobNumber

        Dim sSQL As String = "select v1.Name, v1.Email "
        sSQL &= " FROM SiteAddress v inner join SiteAddressContact v1 on v.SiteAddressID = v1.SiteAddressID "
        sSQL &= " WHERE v1.Email<>'' and v.SiteJobNumber=@SiteJobNumber "
        sSQL &= " group by v1.Name, v1.Email"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sSQL, params)
        Return ds.Tables(0)
    End Function

    Shared Function SelectSiteAddress_ByCustomerID(CustomerID As Integer) As DataSet

        Dim params() As SqlClient.SqlParameter

        params = New SqlClient.SqlParameter(2) {}
        params(0) = New SqlClient.SqlParameter("@CustomerID", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = CustomerID

        params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.SmallInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = 1

        Return SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "SiteAddress_Select_ByCustomerID", params)
    End Function

    Public Shared Function Search(SiteAdddressID As Integer, CustomerID As Integer, Optional mode As Integer = 1, Optional SiteName As String = "") As DataTable
        Dim params() As SqlClient.SqlParameter
        params = New SqlClient.SqlParameter(3) {}
        params(0) = New SqlClient.SqlParameter("@CustomerID", SqlDbType.Int)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = CustomerID

        params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.SmallInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = mode

        params(2) = New SqlClient.SqlParameter("@Id", SqlDbType.Int)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = SiteAdddressID


        params(3) = New SqlClient.SqlParameter("@SiteName", SqlDbType.NVarChar)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = SiteName

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "SiteAddress_Select_ByCustomerID", params)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Joins the trimmed parts as "StreetNum StreetName StreetType, Suburb". For example "12 ",
    ''' "High", "St", "Northside" gives "12 High St, Northside". An empty part leaves its separating
    ''' space, so an empty StreetNum gives " High St, Northside".
    ''' </summary>
    Public Shared Function GetAddressFromEntity(siteAddressInfo As SiteAddress) As String
        Return RTrim(siteAddressInfo.StreetNum.ToString()) & " " & RTrim(siteAddressInfo.StreetName.ToString()) & " " & RTrim(siteAddressInfo.StreetType.ToString()) & ", " & RTrim(siteAddressInfo.Suburb.ToString())
    End Function

    ''' <summary>
    ''' Returns True once the procedure runs without error. Any exception is logged with its message
    ''' and stack trace and then swallowed, so the caller only sees False.
    ''' </summary>
    Shared Function SiteAddress_UpdateBooking_Pickup_Delivery(siteAddressID As Long) As Boolean
        Dim sqlParams() As SqlParameter = New SqlParameter(0) {}
        sqlParams(0) = New SqlParameter("@SiteAddressID", SqlDbType.BigInt, 0)
        sqlParams(0).Direction = ParameterDirection.Input
        sqlParams(0).Value = siteAddressID
        Try
            SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "SiteAddress_UpdateBooking_Pickup_Delivery", sqlParams)
            Return True
        Catch ex As Exception
            Errors.LogError.Write(ex.Message + vbCrLf + ex.StackTrace, ex)
        End Try
        Return False
    End Function

End Class

''' <summary>
''' Stateless shared lookups of supplier asset types, assets and operator contacts through the
''' spSupplierScreen and spManageOperators procedures.
''' </summary>
Public Class SupplierExtended

    ''' <summary>
    ''' Uses spSupplierScreen with mode "supplier_asset_types" and returns only its first table.
    ''' </summary>
    Shared Function getSupplierAssetTypes(SupplierID As Long) As DataTable
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(1) {}
        params(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SupplierID

        params(1) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = "supplier_asset_types"


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spSupplierScreen", params)

        Return ds.Tables(0)
    End Function

    Public Shared Function SelectAllSuppliersContactsBySupplier(SupplierID As Integer, Optional LabourerID As Integer = 0) As DataTable

        Dim params() As SqlParameter = New SqlParameter(2) {}

        params(0) = New SqlParameter("@SupplierID", SqlDbType.BigInt)
        params(0).Direction = System.Data.ParameterDirection.Input
        params(0).Value = SupplierID

        params(1) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(1).Direction = System.Data.ParameterDirection.Input
        params(1).Value = "Search"

        params(2) = New SqlParameter("@Id", SqlDbType.Int)
        params(2).Direction = System.Data.ParameterDirection.Input
        params(2).Value = LabourerID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spManageOperators", params)

        Return ds.Tables(0)
    End Function

    Shared Function getSupplierAssets(SupplierID As Long, MachineIDs As String, IncludeOutOfService As Boolean, Optional IDAsset As Long = 0) As DataTable
        Dim params As SqlClient.SqlParameter() = New SqlClient.SqlParameter(4) {}
        params(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SupplierID

        params(1) = New SqlClient.SqlParameter("@id", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = IDAsset

        params(2) = New SqlClient.SqlParameter("@SelectedMachineIDs", SqlDbType.VarChar)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = MachineIDs

        ' Sent as a Bit so the procedure can include or leave out assets marked out of service;
        ' only the first returned table is given back.
        params(3) = New SqlClient.SqlParameter("@IncludeOutOfService", SqlDbType.Bit)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = IncludeOutOfService

        params(4) = New SqlClient.SqlParameter("@mode", SqlDbType.VarChar)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = "assets"

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "spSupplierScreen", params)

        Return ds.Tables(0)
    End Function

End Class

End Namespace
