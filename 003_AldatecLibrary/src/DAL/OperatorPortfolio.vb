' Maps portfolio records between SQL Server and an in-memory object, and provides shared methods
' to list, fetch, insert, update and delete them through stored procedures run by SqlHelper. A row
' read from a result set becomes an instance through the DataRow constructor, which turns NULL
' columns into defaults: zero IDs, empty strings, DateTime.MinValue dates and False flags. Update
' and Insert turn those defaults back into NULL (non-positive IDs, sentinel or missing dates), so
' a read, edit and save keeps NULLs intact. Insert returns the new key and row version through
' ByRef arguments, which callers must keep for later updates. AllowUsers uses the instance's
' OperatorPortfolioID, so that ID must be set before it is called.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.Web
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors

Namespace DAL
''' <summary>
''' Each instance holds one portfolio row. The shared methods below take plain values instead of an
''' instance, so a caller copies properties into their arguments when saving.
''' </summary>
Public Class OperatorPortfolio
    ''' <summary>
    ''' Zero until the instance is loaded from a row or given the key that Insert returns.
    ''' AllowUsers queries with whatever value is here.
    ''' </summary>
    Private m_OperatorPortfolioID As Long = 0
    ''' <summary>
    ''' Zero stands for no labourer. Update and Insert send NULL for any value that is not positive.
    ''' </summary>
    Private m_LabourerID As Integer = 0
    Private m_SupplierID As Integer = 0
    Private m_IDAsset As Long = 0
    Private m_PortfolioTypeID As Long = 0
    Private m_Name As String = ""
    Private m_Identifier As String = ""
    Private m_Description As String = ""
    ''' <summary>
    ''' DateTime.MinValue marks "no expiry date". Update relies on this because it writes NULL for
    ''' any year not after 1900.
    ''' </summary>
    Private m_ExpiryDate As DateTime = DateTime.MinValue
    Private m_SMSExpiryReminder As Boolean = False
    Private m_BookingReminder As Boolean = False
    Private m_GeneralNotes As String = ""
    Private m_AddedBy As Integer = 0
    Private m_LastUpdated As DateTime = DateTime.MinValue
    Private m_UpdatedBy As Integer = 0
    ''' <summary>
    ''' Row version bytes read from the UpdateVer column. Insert fills them through its output
    ''' parameter, and Update sends them back as an input value.
    ''' </summary>
    Private m_UpdateVer() As Byte = Nothing
    ''' <summary>
    ''' Same MinValue convention as m_ExpiryDate, applied to the obtained date.
    ''' </summary>
    Private m_Obtained As DateTime = DateTime.MinValue

    ''' <summary>
    ''' The bare Boolean fields below default to False, which is also what the DataRow constructor
    ''' leaves when a column is NULL.
    ''' </summary>
    Private m_isPrivate As Boolean

    Private mIsArchive As Boolean
    Private misPublic As Boolean
    Private misHide As Boolean

    Private mBrokerCompanyName As String = ""
    Private mBrokerName As String = ""
    Private mBrokerEmail As String = ""
    Private mBrokerPhone As String = ""

    ''' <summary>
    ''' Zero means no broker is linked. Update and Insert send NULL for non-positive values.
    ''' </summary>
    Private m_BrokerId As Long = 0

    ''' <summary>
    ''' Read from and written to the PortfolioTags column. The save methods take it as their Labels
    ''' argument.
    ''' </summary>
    Private m_PortfolioTags As String = ""

    ''' <summary>
    ''' Reads the user IDs linked to this portfolio in OperatorPortfolioUser. It returns an empty
    ''' list when no rows match. There is no Try block, so database errors reach the caller and are
    ''' not logged.
    ''' </summary>
    Public Function AllowUsers() As List(Of Long)
        Dim allowUser As List(Of Long) = New List(Of Long)
        ' The array is declared with upper bound 0, which gives exactly one parameter slot.
        Dim sqlPortfolio(0) As SqlParameter

        sqlPortfolio(0) = New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt, 8)
        sqlPortfolio(0).Direction = ParameterDirection.Input
        sqlPortfolio(0).Value = OperatorPortfolioID

        ' Runs an inline parameterised text command rather than a stored procedure. The ID is
        ' bound as @OperatorPortfolioID, not concatenated into the SQL text.
        Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select userid from OperatorPortfolioUser where OperatorPortfolioID=@OperatorPortfolioID", sqlPortfolio)
        For Each r As DataRow In ds.Tables(0).Rows

            ' DataRow column lookup ignores case, so "UserID" finds the selected "userid" column.
            ' The value is converted implicitly to Long, and a NULL user ID would throw an invalid
            ' cast.
            allowUser.Add(r("UserID"))

        Next
        Return allowUser
    End Function

    Public Property BrokerId() As Long
        Get
            Return m_BrokerId
        End Get
        Set(ByVal Value As Long)
            m_BrokerId = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every field at its declared default, so the instance behaves like an unsaved record
    ''' with ID 0.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every argument into its field without any NULL or range mapping. LabourerID,
    ''' SupplierID and PortfolioTypeID arrive as Long, and LabourerID and SupplierID are narrowed
    ''' into Integer fields, so a value above Integer.MaxValue raises OverflowException. The
    ''' UpdateVer array reference is stored as given.
    ''' </summary>
    Sub New(ByVal OperatorPortfolioID As Long, ByVal LabourerID As Long, ByVal PortfolioTypeID As Long, ByVal [Name] As String, ByVal Identifier As String, ByVal Description As String, ByVal ExpiryDate As DateTime, ByVal SMSExpiryReminder As Boolean, ByVal BookingReminder As Boolean, ByVal GeneralNotes As String, ByVal AddedBy As Integer, ByVal LastUpdated As DateTime, ByVal UpdatedBy As Integer, ByVal UpdateVer() As Byte, ByVal Obtained As DateTime, SupplierID As Long, IDAsset As Long, isPrivate As Boolean, isArchive As Boolean, brokerName As String, BrokerEmail As String, BrokerPhone As String, BrokerCompanyName As String, PortfolioTags As String, BrokerId As Long, isPublic As Boolean, isHide As Boolean)
        m_BrokerId = BrokerId
        m_OperatorPortfolioID = OperatorPortfolioID
        m_LabourerID = LabourerID
        m_PortfolioTypeID = PortfolioTypeID
        m_Name = [Name]
        m_Identifier = Identifier
        m_Description = Description
        m_ExpiryDate = ExpiryDate
        m_SMSExpiryReminder = SMSExpiryReminder
        m_BookingReminder = BookingReminder
        m_GeneralNotes = GeneralNotes
        m_AddedBy = AddedBy
        m_LastUpdated = LastUpdated
        m_UpdatedBy = UpdatedBy
        m_UpdateVer = UpdateVer
        m_Obtained = Obtained
        m_SupplierID = SupplierID
        m_IDAsset = IDAsset
        m_isPrivate = isPrivate

        mIsArchive = isArchive

        mBrokerCompanyName = BrokerCompanyName
        mBrokerName = brokerName
        mBrokerPhone = BrokerPhone
        mBrokerEmail = BrokerEmail

        m_PortfolioTags = PortfolioTags

        misPublic = isPublic
        misHide = isHide
    End Sub

    ''' <summary>
    ''' Builds an instance from a result-set row. OperatorPortfolioID, PortfolioTypeID, Name, the
    ''' two reminder flags, AddedBy, LastUpdated, UpdatedBy and UpdateVer are read without a NULL
    ''' check, so NULL in any of them throws. Every column except isHide must exist in the row's
    ''' table, or indexing throws ArgumentException.
    ''' </summary>
    Sub New(ByVal Data As DataRow)
        m_OperatorPortfolioID = Data("OperatorPortfolioID")
        ' Assigning Nothing to a Long gives 0. A NULL BrokerId therefore ends as 0, which the save
        ' methods turn back into NULL.
        m_BrokerId = Nothing
        If Not TypeOf Data("BrokerId") Is DBNull Then
            m_BrokerId = Data("BrokerId")
        End If

        ' A NULL LabourerID keeps the field at 0. Sending that 0 back to Update or Insert writes
        ' NULL again, so the round trip preserves the missing value.
        If Not TypeOf Data("LabourerID") Is DBNull Then
            m_LabourerID = Data("LabourerID")
        End If
        If Not TypeOf Data("SupplierID") Is DBNull Then
            m_SupplierID = Data("SupplierID")
        End If
        m_PortfolioTypeID = Data("PortfolioTypeID")
        m_Name = Data("Name")
        If Not TypeOf Data("Identifier") Is DBNull Then
            m_Identifier = Data("Identifier")
        End If
        If Not TypeOf Data("Description") Is DBNull Then
            m_Description = Data("Description")
        End If
        ' A NULL expiry keeps DateTime.MinValue. For example, year 1 fails Update's Year > 1900
        ' test, so saving the loaded object writes NULL again.
        If Not TypeOf Data("ExpiryDate") Is DBNull Then
            m_ExpiryDate = Data("ExpiryDate")
        End If
        m_SMSExpiryReminder = Data("SMSExpiryReminder")
        m_BookingReminder = Data("BookingReminder")
        If Not TypeOf Data("GeneralNotes") Is DBNull Then
            m_GeneralNotes = Data("GeneralNotes")
        End If
        m_AddedBy = Data("AddedBy")
        m_LastUpdated = Data("LastUpdated")
        m_UpdatedBy = Data("UpdatedBy")
        ' A timestamp column comes back as a Byte array, so it is assigned directly to the
        ' row-version field.
        m_UpdateVer = Data("UpdateVer")
        If Not TypeOf Data("Obtained") Is DBNull Then
            m_Obtained = Data("Obtained")
        End If

        ' Nothing resets the Long to 0, matching the "no asset" value that Update and Insert turn
        ' into NULL.
        m_IDAsset = Nothing
        If Not TypeOf Data("IDAsset") Is DBNull Then
            m_IDAsset = Data("IDAsset")
        End If

        ' Nothing for a Boolean is False, so a NULL isPrivate reads as not private. The isArchive
        ' and isPublic blocks below follow the same pattern.
        m_isPrivate = Nothing
        If Not TypeOf Data("isPrivate") Is DBNull Then
            m_isPrivate = Data("isPrivate")
        End If
        mIsArchive = Nothing
        If Not TypeOf Data("isArchive") Is DBNull Then
            mIsArchive = Data("isArchive")
        End If
        ' The broker and tag strings use DBNull.Value.Equals with ToString instead of TypeOf
        ' checks. The outcome is the same: an empty string when the column is NULL, otherwise its
        ' text.
        mBrokerCompanyName = ""
        If Not DBNull.Value.Equals(Data("BrokerCompanyName")) Then
            mBrokerCompanyName = Data("BrokerCompanyName").ToString()
        End If
        mBrokerName = ""
        If Not DBNull.Value.Equals(Data("BrokerName")) Then
            mBrokerName = Data("BrokerName").ToString()
        End If
        mBrokerEmail = ""
        If Not DBNull.Value.Equals(Data("BrokerEmail")) Then
            mBrokerEmail = Data("BrokerEmail").ToString()
        End If
        mBrokerPhone = ""
        If Not DBNull.Value.Equals(Data("BrokerPhone")) Then
            mBrokerPhone = Data("BrokerPhone").ToString()
        End If

        m_PortfolioTags = ""
        If Not DBNull.Value.Equals(Data("PortfolioTags")) Then
            m_PortfolioTags = Data("PortfolioTags").ToString()
        End If
        misPublic = Nothing
        If Not TypeOf Data("isPublic") Is DBNull Then
            misPublic = Data("isPublic")
        End If
        misHide = Nothing
        ' isHide is the only optional column. Result sets without it leave the flag False instead
        ' of throwing, so this constructor accepts rows both with and without that column.
        If Data.Table.Columns.Contains("isHide") Then
            If Not TypeOf Data("isHide") Is DBNull Then
                misHide = Data("isHide")
            End If
        End If

    End Sub

#Region "Database"
    ''' <summary>
    ''' Returns the raw DataSet from OperatorPortfolio_SelectAll. On any exception it passes the
    ''' error to LogError.Write and returns Nothing, so callers must test for Nothing before reading
    ''' tables.
    ''' </summary>
    Public Shared Function SelectAllOperatorPortfolio() As DataSet
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "OperatorPortfolio_SelectAll", Nothing)
            Return ds
        Catch ex As Exception
            LogError.Write(ex)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Runs the same procedure as SelectAllOperatorPortfolio but converts every row through the
    ''' DataRow constructor. Zero rows give an empty list. An error, including one bad row, logs and
    ''' returns Nothing instead of a partial list.
    ''' </summary>
    Public Shared Function SelectAllAsListOperatorPortfolio() As List(Of OperatorPortfolio)
        Dim ls As New List(Of OperatorPortfolio)
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "OperatorPortfolio_SelectAll", Nothing)
            For Each dRow As DataRow In ds.Tables(0).Rows
                ls.Add(New OperatorPortfolio(dRow))
            Next
            Return ls
        Catch ex As Exception
            LogError.Write(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fetches a single portfolio by key with OperatorPortfolio_Select and builds it from the first
    ''' row only. A missing record and a database error both return Nothing, so callers cannot tell
    ''' them apart by the result.
    ''' </summary>
    Public Shared Function SelectOperatorPortfolio(ByVal OperatorPortfolioID As Long) As OperatorPortfolio
        Dim sqlOperatorPortfolio(0) As SqlParameter

        sqlOperatorPortfolio(0) = New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt, 8)
        sqlOperatorPortfolio(0).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(0).Value = OperatorPortfolioID

        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "OperatorPortfolio_Select", sqlOperatorPortfolio)
            ' Each guard covers one empty shape: no DataSet, no result table, or a table with no
            ' rows. Any of these returns Nothing instead of indexing into nothing.
            If ds Is Nothing Then Return Nothing
            If ds.Tables.Count < 1 Then Return Nothing
            If ds.Tables(0).Rows.Count < 1 Then Return Nothing
            Return New OperatorPortfolio(ds.Tables(0).Rows(0))
        Catch ex As Exception
            LogError.Write(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Saves every column of an existing portfolio through OperatorPortfolio_Update with 28
    ''' parameters. It maps non-positive IDs and dates with years up to 1900 to NULL. It returns 0
    ''' on success and rethrows on failure. The row version is sent as input only, so the caller's
    ''' copy is not refreshed afterwards.
    ''' </summary>
    Public Shared Function UpdateOperatorPortfolio(ByVal OperatorPortfolioID As Long, ByVal LabourerID As Integer, ByVal PortfolioTypeID As Integer, ByVal [Name] As String _
    , ByVal Identifier As String, ByVal Description As String, ByVal ExpiryDate As DateTime, ByVal SMSExpiryReminder As Boolean, ByVal BookingReminder As Boolean, ByVal GeneralNotes As String _
    , ByVal AddedBy As Integer, ByVal LastUpdated As DateTime, ByVal UpdatedBy As Integer, ByVal UpdateVer As Byte(), ByVal Obtained As DateTime, SupplierID As Integer _
    , ByVal IDAsset As Long, isPrivate As Boolean, ByVal IsArchive As Boolean _
    , ByVal BrokerCompanyName As String, ByVal BrokerName As String, ByVal BrokerEmail As String, ByVal BrokerPhone As String, ByVal Labels As String, BrokerId As Long, ByVal isPublic As Boolean, ByVal isHide As Boolean, CustomerId As Integer) As Integer
        ' The upper bound 27 gives 28 slots, indexes 0 to 27. Adding a procedure parameter means
        ' raising this bound and filling the new index, or the call receives a null slot.
        Dim sqlOperatorPortfolio(27) As SqlParameter

        sqlOperatorPortfolio(0) = New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt, 8)
        sqlOperatorPortfolio(0).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(0).Value = OperatorPortfolioID

        sqlOperatorPortfolio(1) = New SqlParameter("@LabourerID", SqlDbType.Int, 4)
        sqlOperatorPortfolio(1).Direction = ParameterDirection.Input
        ' IDs of 0 or less, the defaults the DataRow constructor leaves for NULL, are sent as NULL
        ' instead of an invalid key.
        If LabourerID > 0 Then
            sqlOperatorPortfolio(1).Value = LabourerID
        Else
            sqlOperatorPortfolio(1).Value = DBNull.Value
        End If
        sqlOperatorPortfolio(2) = New SqlParameter("@PortfolioTypeID", SqlDbType.Int, 4)
        sqlOperatorPortfolio(2).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(2).Value = PortfolioTypeID

        ' The NVarChar sizes 255, 30 and 1024 set the parameter lengths for Name, Identifier and
        ' Description. Text longer than a set size can be cut to that size when sent.
        sqlOperatorPortfolio(3) = New SqlParameter("@Name", SqlDbType.NVarChar, 255)
        sqlOperatorPortfolio(3).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(3).Value = [Name]
        sqlOperatorPortfolio(4) = New SqlParameter("@Identifier", SqlDbType.NVarChar, 30)
        sqlOperatorPortfolio(4).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(4).Value = Identifier
        sqlOperatorPortfolio(5) = New SqlParameter("@Description", SqlDbType.NVarChar, 1024)
        sqlOperatorPortfolio(5).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(5).Value = Description
        sqlOperatorPortfolio(6) = New SqlParameter("@ExpiryDate", SqlDbType.DateTime, 8)
        sqlOperatorPortfolio(6).Direction = ParameterDirection.Input
        ' The year test turns the DateTime.MinValue "no date" marker into NULL. For example,
        ' MinValue (year 1) or 1900-12-31 becomes NULL, while 1901-01-01 is sent as given. This
        ' also keeps pre-1753 values away from SQL Server's datetime range.
        If ExpiryDate.Year > 1900 Then
            sqlOperatorPortfolio(6).Value = ExpiryDate
        Else
            sqlOperatorPortfolio(6).Value = DBNull.Value
        End If
        sqlOperatorPortfolio(7) = New SqlParameter("@SMSExpiryReminder", SqlDbType.Bit, 1)
        sqlOperatorPortfolio(7).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(7).Value = SMSExpiryReminder
        sqlOperatorPortfolio(8) = New SqlParameter("@BookingReminder", SqlDbType.Bit, 1)
        sqlOperatorPortfolio(8).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(8).Value = BookingReminder
        sqlOperatorPortfolio(9) = New SqlParameter("@GeneralNotes", SqlDbType.NVarChar, 1024)
        sqlOperatorPortfolio(9).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(9).Value = GeneralNotes
        sqlOperatorPortfolio(10) = New SqlParameter("@AddedBy", SqlDbType.Int, 4)
        sqlOperatorPortfolio(10).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(10).Value = AddedBy
        sqlOperatorPortfolio(11) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 8)
        sqlOperatorPortfolio(11).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(11).Value = LastUpdated
        sqlOperatorPortfolio(12) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 4)
        sqlOperatorPortfolio(12).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(12).Value = UpdatedBy
        ' The version bytes from the loaded row go in as a Timestamp input. No value is read back
        ' from this parameter.
        sqlOperatorPortfolio(13) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        sqlOperatorPortfolio(13).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(13).Value = UpdateVer
        sqlOperatorPortfolio(14) = New SqlParameter("@Obtained", SqlDbType.DateTime, 8)
        sqlOperatorPortfolio(14).Direction = ParameterDirection.Input
        ' Obtained uses the same year-1900 sentinel as ExpiryDate, so an unset date is stored as
        ' NULL.
        If Obtained.Year > 1900 Then
            sqlOperatorPortfolio(14).Value = Obtained
        Else
            sqlOperatorPortfolio(14).Value = DBNull.Value
        End If
        ' No size is given here. The 0-or-less rule still maps a missing supplier to NULL.
        sqlOperatorPortfolio(15) = New SqlParameter("@SupplierID", SqlDbType.Int)
        sqlOperatorPortfolio(15).Direction = ParameterDirection.Input
        If SupplierID > 0 Then
            sqlOperatorPortfolio(15).Value = SupplierID
        Else
            sqlOperatorPortfolio(15).Value = DBNull.Value
        End If

        sqlOperatorPortfolio(16) = New SqlParameter("@IDAsset", SqlDbType.Int)
        sqlOperatorPortfolio(16).Direction = ParameterDirection.Input
        If IDAsset > 0 Then
            sqlOperatorPortfolio(16).Value = IDAsset
        Else
            sqlOperatorPortfolio(16).Value = DBNull.Value
        End If

        sqlOperatorPortfolio(17) = New SqlParameter("@isPrivate", SqlDbType.Bit)
        sqlOperatorPortfolio(17).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(17).Value = isPrivate

        sqlOperatorPortfolio(18) = New SqlParameter("@isArchive", SqlDbType.Bit)
        sqlOperatorPortfolio(18).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(18).Value = IsArchive

        ' The broker and tag parameters have no explicit size, so SqlClient infers the size from
        ' each value's length.
        sqlOperatorPortfolio(19) = New SqlParameter("@BrokerName", SqlDbType.NVarChar)
        sqlOperatorPortfolio(19).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(19).Value = BrokerName

        sqlOperatorPortfolio(20) = New SqlParameter("@BrokerEmail", SqlDbType.VarChar)
        sqlOperatorPortfolio(20).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(20).Value = BrokerEmail

        sqlOperatorPortfolio(21) = New SqlParameter("@BrokerPhone", SqlDbType.VarChar)
        sqlOperatorPortfolio(21).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(21).Value = BrokerPhone

        sqlOperatorPortfolio(22) = New SqlParameter("@BrokerCompanyName", SqlDbType.VarChar)
        sqlOperatorPortfolio(22).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(22).Value = BrokerCompanyName

        sqlOperatorPortfolio(23) = New SqlParameter("@PortfolioTags", SqlDbType.VarChar)
        sqlOperatorPortfolio(23).Direction = ParameterDirection.Input
        ' The Labels argument is what fills the @PortfolioTags column.
        sqlOperatorPortfolio(23).Value = Labels

        sqlOperatorPortfolio(24) = New SqlParameter("@BrokerId", SqlDbType.BigInt)
        sqlOperatorPortfolio(24).Direction = ParameterDirection.Input
        If BrokerId > 0 Then
            sqlOperatorPortfolio(24).Value = BrokerId
        Else
            sqlOperatorPortfolio(24).Value = DBNull.Value
        End If

        sqlOperatorPortfolio(25) = New SqlParameter("@isPublic", SqlDbType.Bit)
        sqlOperatorPortfolio(25).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(25).Value = isPublic
        sqlOperatorPortfolio(26) = New SqlParameter("@isHide", SqlDbType.Bit)
        sqlOperatorPortfolio(26).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(26).Value = isHide

        sqlOperatorPortfolio(27) = New SqlParameter("@CustomerId", SqlDbType.Int)
        sqlOperatorPortfolio(27).Direction = ParameterDirection.Input
        ' CustomerId is passed only to the procedure and never stored on the object. Non-positive
        ' values become NULL.
        If CustomerId > 0 Then
            sqlOperatorPortfolio(27).Value = CustomerId
        Else
            sqlOperatorPortfolio(27).Value = DBNull.Value
        End If

        Try
            ' The scalar result is ignored. Success is signalled only by reaching the Return 0
            ' below.
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "OperatorPortfolio_Update", sqlOperatorPortfolio)
            Return 0
        Catch ex As Exception
            LogError.Write(ex)
            ' Unlike the Select and Delete methods, a failed update is logged and then rethrown,
            ' so callers must handle exceptions rather than check a return code.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Deletes by key with OperatorPortfolio_Delete. It returns 0 when the call completes and -1
    ''' after logging any exception, so failures surface as a code rather than an exception.
    ''' </summary>
    Public Shared Function DeleteOperatorPortfolio(ByVal OperatorPortfolioID As Long) As Integer
        Dim sqlOperatorPortfolio(0) As SqlParameter

        sqlOperatorPortfolio(0) = New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt, 8)
        sqlOperatorPortfolio(0).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(0).Value = OperatorPortfolioID

        Try
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "OperatorPortfolio_Delete", sqlOperatorPortfolio)
            Return 0
        Catch ex As Exception
            LogError.Write(ex)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Creates a portfolio through OperatorPortfolio_Insert. The dates here are Nullable, so
    ''' HasValue decides NULL instead of a year sentinel. OperatorPortfolioID and UpdateVer are
    ''' ByRef: the database-assigned key and row version are written back into the caller's
    ''' variables after a successful call.
    ''' </summary>
    Public Shared Function InsertOperatorPortfolio(ByVal LabourerID As Integer, ByVal PortfolioTypeID As Integer, ByVal [Name] As String _
    , ByVal Identifier As String, ByVal Description As String, ByVal ExpiryDate As Nullable(Of DateTime), ByVal SMSExpiryReminder As Boolean, ByVal BookingReminder As Boolean, ByVal GeneralNotes As String _
    , ByVal AddedBy As Integer, ByVal LastUpdated As DateTime, ByVal UpdatedBy As Integer, ByRef UpdateVer As Byte(), ByVal Obtained As Nullable(Of DateTime) _
    , ByRef OperatorPortfolioID As Long, SupplierID As Long, ByVal IDAsset As Long, ByVal isPrivate As Boolean, ByVal isArchive As Boolean _
    , ByVal BrokerCompanyName As String, ByVal BrokerName As String, ByVal BrokerEmail As String, ByVal BrokerPhone As String, ByVal Labels As String, BrokerId As Long, ByVal isPublic As Boolean, ByVal isHide As Boolean, CustomerId As Integer) As Integer

        ' This uses the same 28-slot layout as Update, but in a different order:
        ' @OperatorPortfolioID sits at index 14 and @UpdateVer at 12. The read-back lines below
        ' depend on those two indexes.
        Dim sqlOperatorPortfolio(27) As SqlParameter

        sqlOperatorPortfolio(0) = New SqlParameter("@LabourerID", SqlDbType.Int, 4)
        sqlOperatorPortfolio(0).Direction = ParameterDirection.Input
        If LabourerID > 0 Then
            sqlOperatorPortfolio(0).Value = LabourerID
        Else
            sqlOperatorPortfolio(0).Value = DBNull.Value
        End If
        sqlOperatorPortfolio(1) = New SqlParameter("@PortfolioTypeID", SqlDbType.Int, 4)
        sqlOperatorPortfolio(1).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(1).Value = PortfolioTypeID

        sqlOperatorPortfolio(2) = New SqlParameter("@Name", SqlDbType.NVarChar, 255)
        sqlOperatorPortfolio(2).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(2).Value = [Name]
        sqlOperatorPortfolio(3) = New SqlParameter("@Identifier", SqlDbType.NVarChar, 30)
        sqlOperatorPortfolio(3).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(3).Value = Identifier
        sqlOperatorPortfolio(4) = New SqlParameter("@Description", SqlDbType.NVarChar, 1024)
        sqlOperatorPortfolio(4).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(4).Value = Description
        sqlOperatorPortfolio(5) = New SqlParameter("@ExpiryDate", SqlDbType.DateTime, 8)
        sqlOperatorPortfolio(5).Direction = ParameterDirection.Input
        ' A DateTime with no value is sent as NULL. Any set date is sent as given, with no year
        ' check.
        If ExpiryDate.HasValue Then
            sqlOperatorPortfolio(5).Value = ExpiryDate
        Else
            sqlOperatorPortfolio(5).Value = DBNull.Value
        End If
        sqlOperatorPortfolio(6) = New SqlParameter("@SMSExpiryReminder", SqlDbType.Bit, 1)
        sqlOperatorPortfolio(6).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(6).Value = SMSExpiryReminder
        sqlOperatorPortfolio(7) = New SqlParameter("@BookingReminder", SqlDbType.Bit, 1)
        sqlOperatorPortfolio(7).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(7).Value = BookingReminder
        sqlOperatorPortfolio(8) = New SqlParameter("@GeneralNotes", SqlDbType.NVarChar, 1024)
        sqlOperatorPortfolio(8).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(8).Value = GeneralNotes
        sqlOperatorPortfolio(9) = New SqlParameter("@AddedBy", SqlDbType.Int, 4)
        sqlOperatorPortfolio(9).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(9).Value = AddedBy
        sqlOperatorPortfolio(10) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 8)
        sqlOperatorPortfolio(10).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(10).Value = LastUpdated
        sqlOperatorPortfolio(11) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 4)
        sqlOperatorPortfolio(11).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(11).Value = UpdatedBy
        sqlOperatorPortfolio(12) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        ' InputOutput lets the procedure return the new row's version, which is copied back to the
        ' caller's UpdateVer below.
        sqlOperatorPortfolio(12).Direction = ParameterDirection.InputOutput
        sqlOperatorPortfolio(12).Value = UpdateVer
        sqlOperatorPortfolio(13) = New SqlParameter("@Obtained", SqlDbType.DateTime, 8)
        sqlOperatorPortfolio(13).Direction = ParameterDirection.Input
        If Obtained.HasValue Then
            sqlOperatorPortfolio(13).Value = Obtained
        Else
            sqlOperatorPortfolio(13).Value = DBNull.Value
        End If
        sqlOperatorPortfolio(14) = New SqlParameter("@OperatorPortfolioID", SqlDbType.BigInt, 8)
        ' InputOutput sends the caller's current value in and lets the procedure hand the new key
        ' back in the same parameter.
        sqlOperatorPortfolio(14).Direction = ParameterDirection.InputOutput
        sqlOperatorPortfolio(14).Value = OperatorPortfolioID
        ' SupplierID and IDAsset are bound as BigInt here, matching their Long arguments.
        sqlOperatorPortfolio(15) = New SqlParameter("@SupplierID", SqlDbType.BigInt, 8)
        sqlOperatorPortfolio(15).Direction = ParameterDirection.Input
        If SupplierID > 0 Then
            sqlOperatorPortfolio(15).Value = SupplierID
        Else
            sqlOperatorPortfolio(15).Value = DBNull.Value
        End If
        sqlOperatorPortfolio(16) = New SqlParameter("@IDAsset", SqlDbType.BigInt, 8)
        sqlOperatorPortfolio(16).Direction = ParameterDirection.Input
        If IDAsset > 0 Then
            sqlOperatorPortfolio(16).Value = IDAsset
        Else
            sqlOperatorPortfolio(16).Value = DBNull.Value
        End If

        sqlOperatorPortfolio(17) = New SqlParameter("@isPrivate", SqlDbType.Bit)
        sqlOperatorPortfolio(17).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(17).Value = isPrivate

        sqlOperatorPortfolio(18) = New SqlParameter("@isArchive", SqlDbType.Bit)
        sqlOperatorPortfolio(18).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(18).Value = isArchive

        sqlOperatorPortfolio(19) = New SqlParameter("@BrokerName", SqlDbType.NVarChar)
        sqlOperatorPortfolio(19).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(19).Value = BrokerName

        sqlOperatorPortfolio(20) = New SqlParameter("@BrokerEmail", SqlDbType.VarChar)
        sqlOperatorPortfolio(20).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(20).Value = BrokerEmail

        sqlOperatorPortfolio(21) = New SqlParameter("@BrokerPhone", SqlDbType.VarChar)
        sqlOperatorPortfolio(21).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(21).Value = BrokerPhone

        sqlOperatorPortfolio(22) = New SqlParameter("@BrokerCompanyName", SqlDbType.VarChar)
        sqlOperatorPortfolio(22).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(22).Value = BrokerCompanyName

        sqlOperatorPortfolio(23) = New SqlParameter("@PortfolioTags", SqlDbType.VarChar)
        sqlOperatorPortfolio(23).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(23).Value = Labels

        sqlOperatorPortfolio(24) = New SqlParameter("@BrokerId", SqlDbType.BigInt)
        sqlOperatorPortfolio(24).Direction = ParameterDirection.Input
        If BrokerId > 0 Then
            sqlOperatorPortfolio(24).Value = BrokerId
        Else
            sqlOperatorPortfolio(24).Value = DBNull.Value
        End If

        sqlOperatorPortfolio(25) = New SqlParameter("@isPublic", SqlDbType.Bit)
        sqlOperatorPortfolio(25).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(25).Value = isPublic
        sqlOperatorPortfolio(26) = New SqlParameter("@isHide", SqlDbType.Bit)
        sqlOperatorPortfolio(26).Direction = ParameterDirection.Input
        sqlOperatorPortfolio(26).Value = isHide

        sqlOperatorPortfolio(27) = New SqlParameter("@CustomerId", SqlDbType.Int)
        sqlOperatorPortfolio(27).Direction = ParameterDirection.Input
        If CustomerId > 0 Then
            sqlOperatorPortfolio(27).Value = CustomerId
        Else
            sqlOperatorPortfolio(27).Value = DBNull.Value
        End If

        Try
            ' As in Update, the scalar result is ignored. The useful outputs are the two
            ' InputOutput parameters.
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "OperatorPortfolio_Insert", sqlOperatorPortfolio)
            ' The output values are read only after the call succeeds. If it throws, the caller's
            ' OperatorPortfolioID and UpdateVer keep the values passed in.
            UpdateVer = sqlOperatorPortfolio(12).Value
            OperatorPortfolioID = sqlOperatorPortfolio(14).Value

            Return 0
        Catch ex As Exception
            LogError.Write(ex)
            ' A failed insert is logged and rethrown, so no new key is produced and the caller
            ' sees the exception.
            Throw ex
        End Try
    End Function

#End Region

#Region "Properties"

    ''' <summary>
    ''' This key is the value AllowUsers queries with. It is set automatically only by the DataRow
    ''' constructor or the full constructor.
    ''' </summary>
    Public Property OperatorPortfolioID() As Long
        Get
            Return m_OperatorPortfolioID
        End Get
        Set(ByVal Value As Long)
            m_OperatorPortfolioID = Value
        End Set
    End Property


    ''' <summary>
    ''' Backed by the same field that reads as False when the isPrivate column is NULL. isArchive,
    ''' isPublic and isHide below follow the same rule.
    ''' </summary>
    Public Property isPrivate() As Boolean
        Get
            Return m_isPrivate
        End Get
        Set(ByVal Value As Boolean)
            m_isPrivate = Value
        End Set
    End Property
    Public Property isArchive() As Boolean
        Get
            Return mIsArchive
        End Get
        Set(ByVal Value As Boolean)
            mIsArchive = Value
        End Set
    End Property

    Public Property isPublic() As Boolean
        Get
            Return misPublic
        End Get
        Set(ByVal Value As Boolean)
            misPublic = Value
        End Set
    End Property
    ''' <summary>
    ''' False also when the loaded row had no isHide column at all.
    ''' </summary>
    Public Property isHide() As Boolean
        Get
            Return misHide
        End Get
        Set(ByVal Value As Boolean)
            misHide = Value
        End Set
    End Property

    ''' <summary>
    ''' 0 means no asset, which the save methods store as NULL.
    ''' </summary>
    Public Property IDAsset() As Long
        Get
            Return m_IDAsset
        End Get
        Set(ByVal Value As Long)
            m_IDAsset = Value
        End Set
    End Property

    Public Property LabourerID() As Integer
        Get
            Return m_LabourerID
        End Get
        Set(ByVal Value As Integer)
            m_LabourerID = Value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is a Long but the property is Integer. The getter narrows the value, so a
    ''' stored value above Integer.MaxValue raises OverflowException on read.
    ''' </summary>
    Public Property PortfolioTypeID() As Integer
        Get
            Return m_PortfolioTypeID
        End Get
        Set(ByVal Value As Integer)
            m_PortfolioTypeID = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the value the save methods receive as Labels. It is an empty string when the column
    ''' was NULL.
    ''' </summary>
    Public Property PortfolioTags() As String
        Get
            Return m_PortfolioTags
        End Get
        Set(ByVal Value As String)
            m_PortfolioTags = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property
    Public Property Identifier() As String
        Get
            Return m_Identifier
        End Get
        Set(ByVal Value As String)
            m_Identifier = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns DateTime.MinValue when no expiry is set. Callers passing this to Update get NULL
    ''' stored because the year is not after 1900.
    ''' </summary>
    Public Property ExpiryDate() As DateTime
        Get
            Return m_ExpiryDate
        End Get
        Set(ByVal Value As DateTime)
            m_ExpiryDate = Value
        End Set
    End Property
    Public Property SMSExpiryReminder() As Boolean
        Get
            Return m_SMSExpiryReminder
        End Get
        Set(ByVal Value As Boolean)
            m_SMSExpiryReminder = Value
        End Set
    End Property
    Public Property BookingReminder() As Boolean
        Get
            Return m_BookingReminder
        End Get
        Set(ByVal Value As Boolean)
            m_BookingReminder = Value
        End Set
    End Property
    Public Property GeneralNotes() As String
        Get
            Return m_GeneralNotes
        End Get
        Set(ByVal Value As String)
            m_GeneralNotes = Value
        End Set
    End Property
    Public Property AddedBy() As Integer
        Get
            Return m_AddedBy
        End Get
        Set(ByVal Value As Integer)
            m_AddedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Read directly from the row and sent to both save methods as given, with no default or NULL
    ''' handling.
    ''' </summary>
    Public Property LastUpdated() As DateTime
        Get
            Return m_LastUpdated
        End Get
        Set(ByVal Value As DateTime)
            m_LastUpdated = Value
        End Set
    End Property
    Public Property UpdatedBy() As Integer
        Get
            Return m_UpdatedBy
        End Get
        Set(ByVal Value As Integer)
            m_UpdatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the array itself rather than a copy, so changing its bytes changes the version this
    ''' instance holds. Pass it unchanged to Update.
    ''' </summary>
    Public Property UpdateVer() As Byte()
        Get
            Return m_UpdateVer
        End Get
        Set(ByVal Value As Byte())
            m_UpdateVer = Value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same DateTime.MinValue "not set" convention as ExpiryDate.
    ''' </summary>
    Public Property Obtained() As DateTime
        Get
            Return m_Obtained
        End Get
        Set(ByVal Value As DateTime)
            m_Obtained = Value
        End Set
    End Property
    ''' <summary>
    ''' 0 means no supplier. Update and Insert send NULL for non-positive values.
    ''' </summary>
    Public Property SupplierID() As Integer
        Get
            Return m_SupplierID
        End Get
        Set(ByVal Value As Integer)
            m_SupplierID = Value
        End Set
    End Property
    ''' <summary>
    ''' The broker text properties read as empty strings, never Nothing, after loading from a row,
    ''' even when the columns were NULL.
    ''' </summary>
    Public Property BrokerCompanyName() As String
        Get
            Return mBrokerCompanyName
        End Get
        Set(ByVal Value As String)
            mBrokerCompanyName = Value
        End Set
    End Property
    Public Property BrokerName() As String
        Get
            Return mBrokerName
        End Get
        Set(ByVal Value As String)
            mBrokerName = Value
        End Set
    End Property
    Public Property BrokerEmail() As String
        Get
            Return mBrokerEmail
        End Get
        Set(ByVal Value As String)
            mBrokerEmail = Value
        End Set
    End Property
    Public Property BrokerPhone() As String
        Get
            Return mBrokerPhone
        End Get
        Set(ByVal Value As String)
            mBrokerPhone = Value
        End Set
    End Property


#End Region

End Class
End Namespace
