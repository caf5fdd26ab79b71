' Holds the application's system-wide settings, which are stored as rows of the SystemSetting
' table, with two email values kept in SystemSettingExt. getFirstSetting reads the settings by
' running a select and mapping the first returned row onto this object's properties through
' Utils.MapRow2Object. Each shared save method writes one group of columns with parameterized SQL
' through SqlHelper and Utils.ConnectionString. None of the update statements has a where clause,
' so each one changes every row in its table. The save methods do not touch a loaded instance, so
' callers must call getFirstSetting again to see new values.
Imports System.ComponentModel.DataAnnotations
Imports System.ComponentModel.DataAnnotations.Schema
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports _365.Attachment

Namespace DAL
Public Class SystemSetting


    Public Property SystemSettingID As Integer
    <StringLength(10)>
    Public Property Phone As String
    <StringLength(10)>
    Public Property Fax As String
    <StringLength(50)>
    Public Property Email As String
    <StringLength(50)>
    Public Property URL As String
    ''' <summary>
    ''' Stored in an image column as raw bytes. save_Setting_General overwrites it on every call
    ''' with whatever array it is given.
    ''' </summary>
    <Schema.Column(TypeName:="image")>
    Public Property Logo As Byte()
    <StringLength(25)>
    Public Property IsTrial As String
    <StringLength(25)>
    Public Property EndTrialDate As String
    Public Property SystemColors As String
    Public Property AvailableDays As String
    <StringLength(100)>
    Public Property AttachmentLocation As String

    <StringLength(10)>
    Public Property SqlVersion As String
    Public Property UpdatedBy As Integer
    Public Property DateUpdated As DateTime
    ''' <summary>
    ''' Maps to an 8-byte timestamp column and is marked as a concurrency token for frameworks that
    ''' read these annotations. The save methods here neither send nor compare it.
    ''' </summary>
    <System.ComponentModel.DataAnnotations.Schema.Column(TypeName:="timestamp"), System.ComponentModel.DataAnnotations.MaxLength(8), System.ComponentModel.DataAnnotations.Timestamp()>
    Public Property UpdateVer As Byte()

    ''' <summary>
    ''' Property initializers run before this body, so GridFindMethod and SearchFindMethod are
    ''' already 0. When the row is Nothing, the method returns at once and every other property
    ''' keeps its type default.
    ''' </summary>
    Public Sub New(row As System.Data.DataRow)

        If row Is Nothing Then Return
        ' New on an enum gives its zero value. It is set before mapping, so it keeps that value
        ' unless the row mapping assigns the column.
        Me.FileLocationType = New _365.Attachment.DAL.FileLocations.FileLocationTypes
        Utils.MapRow2Object(Me, row)


    End Sub

    '*
    '  select first setting
    '*
    Public Shared Function getFirstSetting() As SystemSetting

        Dim ds As DataSet

        ' Every row is fetched but only the first is used. With no order by, the server decides
        ' which row comes first if the table holds several.
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from SystemSetting")
        If ds.Tables(0).Rows.Count > 0 Then
            Return New SystemSetting(ds.Tables(0).Rows(0))
        Else
            ' An empty table still yields an instance holding only defaults, never Nothing, so
            ' callers can read properties without a null check.
            Return New SystemSetting(Nothing)
        End If

    End Function


    <StringLength(1000)>
    Public Property GPSIntegration As String

    ''' <summary>
    ''' Replaces GPSIntegration on every row. The scalar result is discarded, so the call is used
    ''' only for its side effect.
    ''' </summary>
    Public Shared Sub saveGPSTab(GPSIntegration As String)

        Dim sqlPara(0) As SqlParameter
        sqlPara(0) = New SqlParameter("@GPSIntegration", SqlDbType.NVarChar)
        sqlPara(0).Direction = ParameterDirection.Input
        sqlPara(0).Value = GPSIntegration

        SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.Text, "update SystemSetting set GPSIntegration=@GPSIntegration ", sqlPara)

    End Sub


    ''' <summary>
    ''' Writes the company, contact, attachment and logo columns in one statement. Parameters are
    ''' matched to the SQL by name, so their order in the array does not matter, but all twelve must
    ''' be filled.
    ''' </summary>
    Public Shared Sub save_Setting_General(CompanyName As String, Address1 As String, Address2 As String, Phone As String, Fax As String, Email As String, ABN As String, URL As String, _
                                           AttachmentLocation As String, Logo() As Byte, FileLocationType As Int32, ACN As String)

        Dim sqlPara(11) As SqlParameter

        sqlPara(0) = New SqlParameter("@CompanyName", SqlDbType.VarChar)
        sqlPara(0).Direction = ParameterDirection.Input
        sqlPara(0).Value = CompanyName


        sqlPara(1) = New SqlParameter("@Address1", SqlDbType.VarChar)
        sqlPara(1).Direction = ParameterDirection.Input
        sqlPara(1).Value = Address1


        sqlPara(2) = New SqlParameter("@Address2", SqlDbType.VarChar)
        sqlPara(2).Direction = ParameterDirection.Input
        sqlPara(2).Value = Address2


        sqlPara(3) = New SqlParameter("@Phone", SqlDbType.VarChar)
        sqlPara(3).Direction = ParameterDirection.Input
        sqlPara(3).Value = Phone


        sqlPara(4) = New SqlParameter("@Fax", SqlDbType.VarChar)
        sqlPara(4).Direction = ParameterDirection.Input
        sqlPara(4).Value = Fax


        sqlPara(5) = New SqlParameter("@Email", SqlDbType.VarChar)
        sqlPara(5).Direction = ParameterDirection.Input
        sqlPara(5).Value = Email


        sqlPara(6) = New SqlParameter("@ABN", SqlDbType.VarChar)
        sqlPara(6).Direction = ParameterDirection.Input
        sqlPara(6).Value = ABN


        sqlPara(7) = New SqlParameter("@URL", SqlDbType.VarChar)
        sqlPara(7).Direction = ParameterDirection.Input
        sqlPara(7).Value = URL


        sqlPara(8) = New SqlParameter("@AttachmentLocation", SqlDbType.VarChar)
        sqlPara(8).Direction = ParameterDirection.Input
        sqlPara(8).Value = AttachmentLocation


        sqlPara(9) = New SqlParameter("@Logo", SqlDbType.Image)
        sqlPara(9).Direction = ParameterDirection.Input
        sqlPara(9).Value = Logo

        ' The Int32 argument is sent as smallint, so it must fit that range, for example 0 through
        ' 32767 on the positive side.
        sqlPara(10) = New SqlParameter("@FileLocationType", SqlDbType.SmallInt)
        sqlPara(10).Direction = ParameterDirection.Input
        sqlPara(10).Value = FileLocationType

        sqlPara(11) = New SqlParameter("@ACN", SqlDbType.VarChar)
        sqlPara(11).Direction = ParameterDirection.Input
        sqlPara(11).Value = ACN


        ' Each appended fragment begins with a comma, so the SET list stays valid when it is
        ' joined. Any new column must follow the same pattern.
        Dim strSql As String = "Update SystemSetting set " _
                              & "CompanyName=@CompanyName, " _
                              & "Address1=@Address1, " _
                              & "Address2=@Address2 "
        strSql &= ",Phone=@Phone, Fax = @Fax, Email = @Email, ABN = @ABN, URL = @URL, AttachmentLocation = @AttachmentLocation, Logo = @Logo "
        strSql &= ",FileLocationType = @FileLocationType"
        strSql &= ",ACN = @ACN"

        SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.Text, strSql, sqlPara)

    End Sub


    Public Property isConnect2Allocate365 As Boolean
    <System.ComponentModel.DataAnnotations.StringLength(50)> _
    Public Property Allocate365DBName As String
    ''' <summary>
    ''' Sets the connection flag and database name together on every row, so one can never be saved
    ''' without the other.
    ''' </summary>
    Public Shared Sub saveAllocateIntegration(isConnect2Allocate365 As Boolean, Allocate365DBName As String)
        Dim sqlPara(1) As SqlParameter

        sqlPara(0) = New SqlParameter("@isConnect2Allocate365", SqlDbType.Bit)
        sqlPara(0).Direction = ParameterDirection.Input
        sqlPara(0).Value = isConnect2Allocate365

        sqlPara(1) = New SqlParameter("@Allocate365DBName", SqlDbType.VarChar)
        sqlPara(1).Direction = ParameterDirection.Input
        sqlPara(1).Value = Allocate365DBName

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update SystemSetting set isConnect2Allocate365=@isConnect2Allocate365, Allocate365DBName=@Allocate365DBName ", sqlPara)

    End Sub


    ''' <summary>
    ''' No method here saves these SMS values; they are filled only when getFirstSetting maps a row
    ''' that has matching columns.
    ''' </summary>
    Public Property SMSAccountID As String
    Public Property SMSUsername As String
    Public Property SMSPassword As String
    Public Property SMSFormat As String

    Public Property DefaultNextDay As Boolean

    Public Property FileLocationType As _365.Attachment.DAL.FileLocations.FileLocationTypes
    Public Property CompanyName As String
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property ABN As String
    Public Property ACN As String
    ''' <summary>
    ''' Both find-method arguments are sent as smallint. Callers should pass the same values that
    ''' the GridFindMethod and SearchFindMethod properties hold.
    ''' </summary>
    Public Shared Sub saveJob(DefaultNextDay As Boolean, GridFindMethod As Int32, SearchFindMethod As Int32)

        Dim sqlPara(2) As SqlParameter

        sqlPara(0) = New SqlParameter("@DefaultNextDay", SqlDbType.Bit)
        sqlPara(0).Direction = ParameterDirection.Input
        sqlPara(0).Value = DefaultNextDay

        sqlPara(1) = New SqlParameter("@GridFindMethod", SqlDbType.SmallInt)
        sqlPara(1).Direction = ParameterDirection.Input
        sqlPara(1).Value = GridFindMethod

        sqlPara(2) = New SqlParameter("@SearchFindMethod", SqlDbType.SmallInt)
        sqlPara(2).Direction = ParameterDirection.Input
        sqlPara(2).Value = SearchFindMethod


        Dim sqlstring As String = "update SystemSetting set DefaultNextDay=@DefaultNextDay, GridFindMethod=@GridFindMethod, SearchFindMethod=@SearchFindMethod "

        SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, sqlstring, sqlPara)

    End Sub
    ''' <summary>
    ''' Defaults to 0 when the row is Nothing, and also when the mapping leaves it unset.
    ''' </summary>
    Public Property GridFindMethod As Int32 = 0

    Public Property SearchFindMethod As Int32 = 0

    ''' <summary>
    ''' Targets SystemSettingExt rather than SystemSetting. getFirstSetting never reads that table,
    ''' so the subject and content saved here never appear on a SystemSetting instance.
    ''' </summary>
    Public Shared Sub setting_Save_SupplierWorksheet(subject As String, content As String)
        Dim sqlPara(1) As SqlParameter

        sqlPara(0) = New SqlParameter("@subject", SqlDbType.NVarChar)
        sqlPara(0).Direction = ParameterDirection.Input
        sqlPara(0).Value = subject

        sqlPara(1) = New SqlParameter("@content", SqlDbType.NVarChar)
        sqlPara(1).Direction = ParameterDirection.Input
        sqlPara(1).Value = content

        SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.Text, "update SystemSettingExt set SupplierWorksheetEmailSubject=@subject,SupplierWorksheetEmailContent=@content ", sqlPara)
    End Sub
End Class
End Namespace
