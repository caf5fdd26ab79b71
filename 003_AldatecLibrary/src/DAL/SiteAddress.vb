' Holds one site address record with its site-level charge settings, and moves it between callers
' and the SQL Server stored procedures named SiteAddress_*. An instance is filled either from
' explicit values through the long constructor or from a DataRow returned by SiteAddress_Select or
' SiteAddress_SelectAll, with DBNull columns falling back to zero, empty or False. The Shared
' methods each build their own SqlParameter array and run one stored procedure through SqlHelper
' with Utils.ConnectionString, so they share no state and need no call order. The two list reads,
' the single-record read, the update and the insert log exceptions through Errors.LogError.Write
' and return Nothing or -1, while SelectOneSideAddress, canDeleteMe and DeleteSiteAddress let
' exceptions reach the caller. AddressAsString builds a one-line printable address from the
' street, corner, suburb, state and UBDRef fields.
Option Explicit On

Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports Aldatec.Library.DAL

Namespace DAL
Public Class SiteAddress

    Dim m_SiteAddressID As Integer = 0

    ''' <summary>
    ''' Every field below is set by the DataRow constructor; fields with an initializer keep that
    ''' value on the parameterless constructor, and the DataRow constructor falls back to the same
    ''' value when the column is DBNull.
    ''' </summary>
    Dim m_Name As String = ""

    Dim m_CustomerID As Integer = 0

    Dim m_IsLot As Boolean = False

    ''' <summary>
    ''' Street parts are joined by AddressAsString in the order number, name, type; StreetNum is
    ''' used without trimming, the others are trimmed.
    ''' </summary>
    Dim m_StreetNum As String = ""

    Dim m_StreetName As String = ""

    Dim m_StreetType As String = ""

    Dim m_Suburb As String = ""

    ''' <summary>
    ''' Integer key passed to DAL.State.SelectState by AddressAsString; only values greater than
    ''' zero are looked up, so 0 means no state in the printed address.
    ''' </summary>
    Dim m_State As Integer = 0

    ''' <summary>
    ''' Appended last before the country by AddressAsString, after trimming.
    ''' </summary>
    Dim m_UBDRef As String = ""

    Dim m_SiteNotes As String = ""

    Dim m_AutoAdd As Boolean = False

    Dim m_PostalCode As String = ""

    ''' <summary>
    ''' Corner fields are printed only when m_hasCorner is True and m_CornerStreetName is not empty.
    ''' </summary>
    Dim m_CornerStreetType As String = ""

    Dim m_hasCorner As Boolean = False

    Dim m_CornerStreetName As String = ""

    Dim m_SiteJobNumber As String = ""

    ''' <summary>
    ''' Stored as Double here but sent to the database as a Decimal parameter by UpdateSiteAddress
    ''' and InsertSiteAddress.
    ''' </summary>
    Dim m_EstimatedTravelTime As Double = 0

    ''' <summary>
    ''' Nothing means no start hour; UpdateSiteAddress and InsertSiteAddress send DBNull in that
    ''' case, and the DataRow constructor maps DBNull back to Nothing.
    ''' </summary>
    Dim m_EX_StartWorkingHour As Nullable(Of DateTime)

    Dim m_EX_EndWorkingHour As Nullable(Of DateTime)

    Dim m_EX_OvertimeRate As Decimal = 0

    Dim m_EX_StandDown As Decimal = 0

    Dim m_EX_LAHA As Decimal = 0

    ''' <summary>
    ''' Kept as Short although the constructor, update and insert take a Decimal for it; the
    ''' constructor narrows with CType.
    ''' </summary>
    Dim m_EX_Minimum130T As Short = 0

    Dim m_EX_HandlingFeePercent As Decimal = 0

    Dim m_EX_SiteAllowance As Decimal = 0

    Dim m_EX_CrewTravel As Decimal = 0

    Dim m_EX_Notes As String = ""

    ''' <summary>
    ''' Has no initializer, so it starts at the Long default 0; update and insert send DBNull for
    ''' any value of 0 or below, so 0 round-trips as an absent price list.
    ''' </summary>
    Dim m_EX_PriceListId As Long

    Dim m_EX_ContractualTravelTime As Decimal

    Dim m_EX_LunchDefault As Integer

    Dim m_EX_LunchIncluded As Boolean

    Dim m_EX_ApplyTolls As Boolean

    Dim m_EX_TollRate As Decimal

    Dim m_EX_MeetingRate As Decimal

    Dim m_EX_isIncludeLAHA As Boolean

    Dim m_S_isArchive As Boolean

    Dim m_EX_ChargeFuelLevy As Boolean

    ''' <summary>
    ''' Sent as a SmallInt parameter by update and insert.
    ''' </summary>
    Dim m_WorkingDays As Integer = 0
    Dim m_StandDownNonWorkingDays As Boolean = False
    Dim m_EX_SiteAllowanceNoCharge As Boolean

    Dim m_AssetAlwaysAvailable As Boolean

    Dim m_EX_ContractualMinHire As Decimal = 0

    ''' <summary>
    ''' Set only by the DataRow constructor and the ChargeMealAllowance property; the long
    ''' constructor has no parameter for it, so there it keeps the default False.
    ''' </summary>
    Dim m_ChargeMealAllowance As Boolean

    ''' <summary>
    ''' Returns a comma-separated address ending in ", Australia", or "" if any step throws.
    ''' Example: StreetNum "12", StreetName "George", StreetType "St", hasCorner True,
    ''' CornerStreetName "King", CornerStreetType "Rd", Suburb "Sydney", State 0 and UBDRef "" give
    ''' "12 George St &amp; King Rd, Sydney, Australia".
    ''' </summary>
    Function AddressAsString() As String

        Try
            Dim address As String

            ' StreetNum starts the string untrimmed; each later part adds its separator only when
            ' address is already non-empty, so no string starts with a separator except the fixed
            ' country suffix.
            address = m_StreetNum
            ' A field set to Nothing through the long constructor or a property makes .Trim throw
            ' a NullReferenceException, which the Catch turns into the "" result.
            If m_StreetName.Trim <> "" Then
                ' IIf evaluates both branches, which is harmless here because both are constant
                ' strings; the result is joined with & so the Object returned by IIf is converted
                ' to String.
                address += IIf(address <> "", " ", "") & m_StreetName.Trim
            End If
            If m_StreetType.Trim <> "" Then
                address += IIf(address <> "", " ", "") & m_StreetType.Trim
            End If

            ' The corner street is joined with " & " so a corner site reads as two street names;
            ' without hasCorner the corner fields are ignored even when filled.
            If m_hasCorner AndAlso m_CornerStreetName <> "" Then
                address += IIf(address <> "", " & ", "") & m_CornerStreetName.Trim
                ' The corner type is added only inside the corner branch, so a corner type with no
                ' corner name is never printed.
                If m_CornerStreetType <> "" Then
                    address += IIf(address <> "", " ", "") & m_CornerStreetType.Trim
                End If
            End If

            ' Suburb, state and UBDRef are each preceded by ", " once something is already in the
            ' string, e.g. "Sydney" after "12 George St" gives "12 George St, Sydney".
            If m_Suburb.Trim <> "" Then
                address += IIf(address <> "", ", ", "") & m_Suburb.Trim
            End If
            ' Zero and negative state keys skip the lookup entirely; only a positive key reaches
            ' DAL.State.SelectState, which runs once for every call of this method.
            If m_State <> 0 Then
                If m_State > 0 Then
                    Dim sresult = DAL.State.SelectState(m_State)
                    ' A lookup that returns Nothing adds nothing, so an unknown state key leaves
                    ' the address without a state part rather than failing.
                    If Not sresult Is Nothing Then
                        address += IIf(address <> "", ", ", "") & sresult.StateName.Trim
                    End If
                    sresult = Nothing
                End If
            End If
            If m_UBDRef.Trim <> "" Then
                address += IIf(address <> "", ", ", "") & m_UBDRef.Trim
            End If
            ' The country suffix is added unconditionally, so with every part empty the result is
            ' ", Australia".
            address += ", Australia"
            Return address
        Catch ex As Exception

        End Try
        ' Reached only when the Try block throws; the exception is discarded without logging.
        Return ""
    End Function


    ''' <summary>
    ''' Leaves every field at its declared initializer; callers fill the object through the
    ''' properties.
    ''' </summary>
    Sub New()

    End Sub


    ''' <summary>
    ''' Takes hasCorner, CornerStreetName, CornerStreetType in that order, whereas UpdateSiteAddress
    ''' and InsertSiteAddress take CornerStreetType before CornerStreetName; positional calls must
    ''' follow each signature separately. ChargeMealAllowance is not a parameter here.
    ''' </summary>
    Sub New(ByVal SiteAddressID As Integer, ByVal Name As String, ByVal CustomerID As Integer, ByVal IsLot As Boolean, ByVal StreetNum As String, ByVal StreetName As String, ByVal StreetType As String, ByVal Suburb As String, ByVal State As Integer, ByVal UBDRef As String, ByVal SiteNotes As String, ByVal AutoAdd As Boolean, ByVal PostalCode As String, ByVal hasCorner As Boolean, ByVal CornerStreetName As String, ByVal CornerStreetType As String, ByVal SiteJobNumber As String, ByVal EstimatedTravelTime As Double, ByVal EX_StartWorkingHour As Nullable(Of DateTime), ByVal EX_EndWorkingHour As Nullable(Of DateTime), ByVal EX_OvertimeRate As Decimal, ByVal EX_StandDown As Decimal, ByVal EX_LAHA As Decimal, ByVal EX_Minimum130T As Decimal, ByVal EX_HandlingFeePercent As Decimal, ByVal EX_SiteAllowance As Decimal, ByVal EX_CrewTravel As Decimal, ByVal EX_Notes As String, ByVal EX_PriceListId As Long, ByVal EX_ContractualTravelTime As Decimal, ByVal EX_LunchDefault As Integer, ByVal EX_LunchIncluded As Boolean, ByVal EX_ApplyTolls As Boolean, ByVal EX_TollRate As Decimal, ByVal EX_MeetingRate As Decimal, ByVal EX_isIncludeLAHA As Boolean, ByVal S_isArchive As Boolean, ByVal WorkingDays As Integer, ByVal StandDownNonWorkingDays As Boolean, ByVal EX_ChargeFuelLevy As Boolean, ByVal EX_SiteAllowanceNoCharge As Boolean, ByVal AssetAlwaysAvailable As Boolean, ByVal EX_ContractualMinHire As Decimal)

        m_SiteAddressID = SiteAddressID

        m_Name = Name

        m_CustomerID = CustomerID

        m_IsLot = IsLot

        m_StreetNum = StreetNum

        m_StreetName = StreetName

        m_StreetType = StreetType

        m_Suburb = Suburb

        m_State = State

        m_UBDRef = UBDRef

        m_SiteNotes = SiteNotes

        m_AutoAdd = AutoAdd

        m_PostalCode = PostalCode

        m_hasCorner = hasCorner

        m_CornerStreetName = CornerStreetName

        m_CornerStreetType = CornerStreetType

        m_SiteJobNumber = SiteJobNumber

        m_EstimatedTravelTime = EstimatedTravelTime

        m_EX_StartWorkingHour = EX_StartWorkingHour

        m_EX_EndWorkingHour = EX_EndWorkingHour

        m_EX_OvertimeRate = EX_OvertimeRate

        m_EX_StandDown = EX_StandDown

        m_EX_LAHA = EX_LAHA

        ' CType from Decimal to Short rounds to the nearest whole number with halves going to the
        ' even neighbour, so 2.5 becomes 2 and 3.5 becomes 4; a value outside -32768 to 32767
        ' throws OverflowException from the constructor.
        m_EX_Minimum130T = CType(EX_Minimum130T, Short)

        m_EX_HandlingFeePercent = EX_HandlingFeePercent

        m_EX_SiteAllowance = EX_SiteAllowance

        m_EX_CrewTravel = EX_CrewTravel

        m_EX_Notes = EX_Notes

        m_EX_PriceListId = EX_PriceListId

        m_EX_ContractualTravelTime = EX_ContractualTravelTime

        m_EX_LunchDefault = EX_LunchDefault

        m_EX_LunchIncluded = EX_LunchIncluded

        m_EX_ApplyTolls = EX_ApplyTolls

        m_EX_TollRate = EX_TollRate

        m_EX_MeetingRate = EX_MeetingRate

        m_EX_isIncludeLAHA = EX_isIncludeLAHA

        m_S_isArchive = S_isArchive
        ' Assignment order among these fields has no effect; each parameter goes to its own field.
        m_StandDownNonWorkingDays = StandDownNonWorkingDays
        m_WorkingDays = WorkingDays

        m_EX_ChargeFuelLevy = EX_ChargeFuelLevy

        m_EX_SiteAllowanceNoCharge = EX_SiteAllowanceNoCharge

        m_AssetAlwaysAvailable = AssetAlwaysAvailable
        m_EX_ContractualMinHire = EX_ContractualMinHire

    End Sub

    ''' <summary>
    ''' Maps one row from SiteAddress_Select or SiteAddress_SelectAll by column name. Every column
    ''' read here without a Columns.Contains check must exist in the row's table, or indexing throws
    ''' ArgumentException.
    ''' </summary>
    Sub New(ByVal Data As DataRow)
        ' SiteAddressID and Name are read without a DBNull check, so a null in either column
        ' throws InvalidCastException and the row cannot be loaded.
        m_SiteAddressID = CType(Data("SiteAddressID"), Integer)
        m_Name = CType(Data("Name"), String)

        ' CustomerID is reset to 0 before the check, so a DBNull customer gives 0.
        m_CustomerID = 0
        If Not DBNull.Value.Equals(Data("CustomerID")) Then m_CustomerID = CType(Data("CustomerID"), Integer)
        ' These columns use TypeOf ... Is DBNull instead of DBNull.Value.Equals; both skip the
        ' assignment on null and leave the field at its initializer.
        If Not TypeOf Data("IsLot") Is DBNull Then m_IsLot = CType(Data("IsLot"), Boolean)
        If Not TypeOf Data("StreetNum") Is DBNull Then m_StreetNum = CType(Data("StreetNum"), String)
        If Not TypeOf Data("StreetName") Is DBNull Then m_StreetName = CType(Data("StreetName"), String)
        If Not TypeOf Data("StreetType") Is DBNull Then m_StreetType = CType(Data("StreetType"), String)
        If Not TypeOf Data("Suburb") Is DBNull Then m_Suburb = CType(Data("Suburb"), String)
        If Not TypeOf Data("State") Is DBNull Then m_State = CType(Data("State"), Integer)
        If Not TypeOf Data("UBDRef") Is DBNull Then m_UBDRef = CType(Data("UBDRef"), String)
        If Not TypeOf Data("SiteNotes") Is DBNull Then m_SiteNotes = CType(Data("SiteNotes"), String)
        ' AutoAdd has no DBNull check, so a null AutoAdd column throws InvalidCastException.
        m_AutoAdd = CType(Data("AutoAdd"), Boolean)
        m_PostalCode = ""
        If Not DBNull.Value.Equals(Data("PostalCode")) Then
            ' ToString is used rather than CType so a postal code stored in a numeric column still
            ' loads as text.
            m_PostalCode = Data("PostalCode").ToString()
        End If

        m_hasCorner = False
        If Not DBNull.Value.Equals(Data("hasCorner")) Then
            m_hasCorner = CType(Data("hasCorner"), Boolean)
        End If
        m_CornerStreetName = ""
        If Not DBNull.Value.Equals(Data("CornerStreetName")) Then
            m_CornerStreetName = Data("CornerStreetName").ToString()
        End If
        m_CornerStreetType = ""
        If Not DBNull.Value.Equals(Data("CornerStreetType")) Then
            m_CornerStreetType = Data("CornerStreetType").ToString()
        End If
        m_SiteJobNumber = ""
        If Not DBNull.Value.Equals(Data("SiteJobNumber")) Then
            m_SiteJobNumber = Data("SiteJobNumber").ToString()
        End If
        m_EstimatedTravelTime = 0
        If Not DBNull.Value.Equals(Data("EstimatedTravelTime")) Then
            m_EstimatedTravelTime = CType(Data("EstimatedTravelTime"), Double)
        End If
        ' Each remaining field is first set to its fallback and then overwritten only when the
        ' column holds a value, so a DBNull column always yields the fallback shown.
        m_EX_StartWorkingHour = Nothing
        If Not DBNull.Value.Equals(Data("EX_StartWorkingHour")) Then
            ' The boxed DateTime from the row converts directly into Nullable(Of DateTime).
            m_EX_StartWorkingHour = CType(Data("EX_StartWorkingHour"), Nullable(Of DateTime))
        End If
        m_EX_EndWorkingHour = Nothing
        If Not DBNull.Value.Equals(Data("EX_EndWorkingHour")) Then
            m_EX_EndWorkingHour = CType(Data("EX_EndWorkingHour"), Nullable(Of DateTime))
        End If
        m_EX_OvertimeRate = 0
        If Not DBNull.Value.Equals(Data("EX_OvertimeRate")) Then
            m_EX_OvertimeRate = CType(Data("EX_OvertimeRate"), Decimal)
        End If
        m_EX_StandDown = 0
        If Not DBNull.Value.Equals(Data("EX_StandDown")) Then
            m_EX_StandDown = CType(Data("EX_StandDown"), Decimal)
        End If
        m_EX_LAHA = 0
        If Not DBNull.Value.Equals(Data("EX_LAHA")) Then
            m_EX_LAHA = CType(Data("EX_LAHA"), Decimal)
        End If
        m_EX_Minimum130T = 0
        If Not DBNull.Value.Equals(Data("EX_Minimum130T")) Then
            ' CType from the boxed column value to Short throws OverflowException if the stored
            ' number is outside the Short range.
            m_EX_Minimum130T = CType(Data("EX_Minimum130T"), Short)
        End If
        m_EX_HandlingFeePercent = 0
        If Not DBNull.Value.Equals(Data("EX_HandlingFeePercent")) Then
            m_EX_HandlingFeePercent = CType(Data("EX_HandlingFeePercent"), Decimal)
        End If
        m_EX_SiteAllowance = 0
        If Not DBNull.Value.Equals(Data("EX_SiteAllowance")) Then
            m_EX_SiteAllowance = CType(Data("EX_SiteAllowance"), Decimal)
        End If
        m_EX_CrewTravel = 0
        If Not DBNull.Value.Equals(Data("EX_CrewTravel")) Then
            m_EX_CrewTravel = CType(Data("EX_CrewTravel"), Decimal)
        End If
        m_EX_Notes = ""
        If Not DBNull.Value.Equals(Data("EX_Notes")) Then
            m_EX_Notes = CType(Data("EX_Notes"), String)
        End If
        m_EX_PriceListId = 0
        If Not DBNull.Value.Equals(Data("EX_PriceListId")) Then
            ' Read as Long; a stored 0 gives the same value as DBNull here.
            m_EX_PriceListId = CType(Data("EX_PriceListId"), Long)
        End If
        m_EX_ContractualTravelTime = 0
        If Not DBNull.Value.Equals(Data("EX_ContractualTravelTime")) Then
            m_EX_ContractualTravelTime = CType(Data("EX_ContractualTravelTime"), Decimal)
        End If
        m_EX_LunchDefault = 0
        If Not DBNull.Value.Equals(Data("EX_LunchDefault")) Then
            m_EX_LunchDefault = CType(Data("EX_LunchDefault"), Integer)
        End If
        m_EX_LunchIncluded = False
        If Not DBNull.Value.Equals(Data("EX_LunchIncluded")) Then
            m_EX_LunchIncluded = CType(Data("EX_LunchIncluded"), Boolean)
        End If
        m_EX_ApplyTolls = False
        If Not DBNull.Value.Equals(Data("EX_ApplyTolls")) Then
            m_EX_ApplyTolls = CType(Data("EX_ApplyTolls"), Boolean)
        End If
        m_EX_TollRate = 0
        If Not DBNull.Value.Equals(Data("EX_TollRate")) Then
            m_EX_TollRate = CType(Data("EX_TollRate"), Decimal)
        End If
        m_EX_MeetingRate = 0
        If Not DBNull.Value.Equals(Data("EX_MeetingRate")) Then
            m_EX_MeetingRate = CType(Data("EX_MeetingRate"), Decimal)
        End If
        m_EX_isIncludeLAHA = False
        If Not DBNull.Value.Equals(Data("EX_isIncludeLAHA")) Then
            m_EX_isIncludeLAHA = CType(Data("EX_isIncludeLAHA"), Boolean)
        End If
        m_S_isArchive = False
        If Not DBNull.Value.Equals(Data("S_isArchive")) Then
            m_S_isArchive = CType(Data("S_isArchive"), Boolean)
        End If
        m_WorkingDays = 0
        If Not DBNull.Value.Equals(Data("WorkingDays")) Then
            m_WorkingDays = CType(Data("WorkingDays"), Integer)
        End If

        m_StandDownNonWorkingDays = False
        If Not DBNull.Value.Equals(Data("StandDownNonWorkingDays")) Then
            m_StandDownNonWorkingDays = CType(Data("StandDownNonWorkingDays"), Boolean)
        End If

        m_EX_ChargeFuelLevy = False
        ' Columns.Contains lets rows from result sets that lack these later columns still load,
        ' with False or 0 as the fallback; the earlier columns have no such check.
        If Data.Table.Columns.Contains("EX_ChargeFuelLevy") AndAlso Not DBNull.Value.Equals(Data("EX_ChargeFuelLevy")) Then
            m_EX_ChargeFuelLevy = CType(Data("EX_ChargeFuelLevy"), Boolean)
        End If

        m_EX_SiteAllowanceNoCharge = False
        If Data.Table.Columns.Contains("EX_SiteAllowanceNoCharge") AndAlso Not DBNull.Value.Equals(Data("EX_SiteAllowanceNoCharge")) Then
            m_EX_SiteAllowanceNoCharge = CType(Data("EX_SiteAllowanceNoCharge"), Boolean)
        End If

        m_AssetAlwaysAvailable = False
        If Data.Table.Columns.Contains("AssetAlwaysAvailable") AndAlso Not DBNull.Value.Equals(Data("AssetAlwaysAvailable")) Then
            m_AssetAlwaysAvailable = CType(Data("AssetAlwaysAvailable"), Boolean)
        End If

        m_EX_ContractualMinHire = 0
        If Data.Table.Columns.Contains("EX_ContractualMinHire") AndAlso Not DBNull.Value.Equals(Data("EX_ContractualMinHire")) Then
            m_EX_ContractualMinHire = CType(Data("EX_ContractualMinHire"), Decimal)
        End If

        ' ChargeMealAllowance is filled only here and through its property, since the long
        ' constructor does not take it.
        m_ChargeMealAllowance = False
        If Data.Table.Columns.Contains("ChargeMealAllowance") AndAlso Not DBNull.Value.Equals(Data("ChargeMealAllowance")) Then
            m_ChargeMealAllowance = CType(Data("ChargeMealAllowance"), Boolean)
        End If
    End Sub

    ''' <summary>
    ''' Returns the raw DataSet from SiteAddress_SelectAll, which takes no parameters, or Nothing
    ''' after logging if the call throws.
    ''' </summary>
    Shared Function SelectAllSiteAddress() As DataSet
        Try
            Return SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_SelectAll", Nothing)
        Catch ex As Exception
            Errors.LogError.Write(ex)
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Wraps each row of the first table of SiteAddress_SelectAll in a SiteAddress through the
    ''' DataRow constructor. An empty table gives an empty list, while a failure anywhere, including
    ''' one bad row in the DataRow constructor, logs the exception and returns Nothing instead of a
    ''' partial list.
    ''' </summary>
    Shared Function SelectAllAsListSiteAddress() As List(Of SiteAddress)
        Dim lst As New List(Of SiteAddress)
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_SelectAll", Nothing)
            ' A DataSet with no tables makes Tables(0) throw, which ends in the Catch and a
            ' Nothing result.
            For Each r As DataRow In ds.Tables(0).Rows
                lst.Add(New SiteAddress(r))
            Next
            Return lst
        Catch ex As Exception
            Errors.LogError.Write(ex)
        End Try

        ' Reached only after an exception, so callers must tell Nothing (failure) apart from an
        ' empty list (no rows).
        Return Nothing

    End Function

    ''' <summary>
    ''' Runs SiteAddress_Select for one key and returns the first row as a SiteAddress, or Nothing
    ''' when there is no DataSet, no table or no row, or when the call or row mapping throws
    ''' (logged).
    ''' </summary>
    Shared Function SelectSiteAddress(ByVal SiteAddressID As Integer) As SiteAddress
        Dim params(0) As SqlParameter

        ' Size 4 matches the byte width of SqlDbType.Int.
        params(0) = New SqlParameter("@SiteAddressID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_Select", params)

            If ds Is Nothing Then Return Nothing
            If ds.Tables.Count < 1 Then Return Nothing
            If ds.Tables(0).Rows.Count < 1 Then Return Nothing
            ' Only the first row is used; any further rows returned by the procedure are ignored.
            Return New SiteAddress(ds.Tables(0).Rows(0))
        Catch ex As Exception
            Errors.LogError.Write(ex)
        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' Runs the same SiteAddress_Select procedure as SelectSiteAddress but returns its first table
    ''' unwrapped; there is no Try, so SQL errors propagate, and a DataSet with no tables makes
    ''' Tables(0) throw.
    ''' </summary>
    Shared Function SelectOneSideAddress(ByVal SiteAddressID As Integer) As DataTable
        Dim params(0) As SqlParameter

        params(0) = New SqlParameter("@SiteAddressID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID


        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_Select", params)
        Return ds.Tables(0)

    End Function

    ''' <summary>
    ''' Writes every column of one record through SiteAddress_Update and returns 0 when the
    ''' procedure runs without throwing, -1 after logging otherwise. The return value does not
    ''' report how many rows matched, so an unknown SiteAddressID still returns 0.
    ''' </summary>
    Shared Function UpdateSiteAddress(ByVal SiteAddressID As Integer, ByVal Name As String, ByVal CustomerID As Integer, ByVal IsLot As Boolean, ByVal StreetNum As String, ByVal StreetName As String, ByVal StreetType As String, ByVal Suburb As String, ByVal State As Integer, ByVal UBDRef As String, ByVal SiteNotes As String, ByVal AutoAdd As Boolean, ByVal PostalCode As String, ByVal hasCorner As Boolean, ByVal CornerStreetType As String, ByVal CornerStreetName As String, ByVal SiteJobNumber As String, ByVal EstimatedTravelTime As Double, ByVal EX_StartWorkingHour As Nullable(Of DateTime), ByVal EX_EndWorkingHour As Nullable(Of DateTime), ByVal EX_OvertimeRate As Decimal, ByVal EX_StandDown As Decimal, ByVal EX_LAHA As Decimal, ByVal EX_Minimum130T As Decimal, ByVal EX_HandlingFeePercent As Decimal, ByVal EX_SiteAllowance As Decimal, ByVal EX_CrewTravel As Decimal, ByVal EX_Notes As String, ByVal EX_PriceListId As Long, ByVal EX_ContractualTravelTime As Decimal, ByVal EX_LunchDefault As Integer, ByVal EX_LunchIncluded As Boolean, ByVal EX_ApplyTolls As Boolean, ByVal EX_TollRate As Decimal, ByVal EX_MeetingRate As Decimal, ByVal EX_isIncludeLAHA As Boolean, ByVal S_isArchive As Boolean, ByVal WorkingDays As Integer, ByVal StandDownNonWorkingDays As Boolean, ByVal EX_ChargeFuelLevy As Boolean, ByVal EX_SiteAllowanceNoCharge As Boolean, ByVal AssetAlwaysAvailable As Boolean, ByVal EX_ContractualMinHire As Decimal, ByVal ChargeMealAllowance As Boolean) As Integer

        ' The array has 44 slots, indexes 0 to 43; adding a column means growing this bound and
        ' adding a parameter at the new index, and every slot must be filled before the call.
        Dim params(43) As SqlParameter

        params(0) = New SqlParameter("@SiteAddressID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        ' Sizes on the string parameters set the maximum length sent for each value.
        params(1) = New SqlParameter("@Name", SqlDbType.NVarChar, 100)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Name

        params(2) = New SqlParameter("@CustomerID", SqlDbType.Int, 4)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = CustomerID

        params(3) = New SqlParameter("@IsLot", SqlDbType.Bit, 1)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = IsLot

        params(4) = New SqlParameter("@StreetNum", SqlDbType.NVarChar, 15)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = StreetNum

        params(5) = New SqlParameter("@StreetName", SqlDbType.NVarChar, 255)
        params(5).Direction = ParameterDirection.Input
        params(5).Value = StreetName

        params(6) = New SqlParameter("@StreetType", SqlDbType.VarChar, 15)
        params(6).Direction = ParameterDirection.Input
        params(6).Value = StreetType

        params(7) = New SqlParameter("@Suburb", SqlDbType.NVarChar, 100)
        params(7).Direction = ParameterDirection.Input
        params(7).Value = Suburb

        params(8) = New SqlParameter("@State", SqlDbType.Int, 4)
        params(8).Direction = ParameterDirection.Input
        params(8).Value = State

        params(9) = New SqlParameter("@UBDRef", SqlDbType.NVarChar, 10)
        params(9).Direction = ParameterDirection.Input
        params(9).Value = UBDRef

        params(10) = New SqlParameter("@SiteNotes", SqlDbType.VarChar, 1000)
        params(10).Direction = ParameterDirection.Input
        params(10).Value = SiteNotes

        params(11) = New SqlParameter("@AutoAdd", SqlDbType.Bit, 1)
        params(11).Direction = ParameterDirection.Input
        params(11).Value = AutoAdd

        ' No size is given for @PostalCode, so the size comes from the value itself.
        params(12) = New SqlParameter("@PostalCode", SqlDbType.VarChar)
        params(12).Direction = ParameterDirection.Input
        params(12).Value = PostalCode

        ' The corner type comes before the corner name here, the reverse of the long constructor's
        ' parameter order.
        params(13) = New SqlParameter("@CornerStreetType", SqlDbType.VarChar, 15)
        params(13).Direction = ParameterDirection.Input
        params(13).Value = CornerStreetType

        params(14) = New SqlParameter("@hasCorner", SqlDbType.Bit)
        params(14).Direction = ParameterDirection.Input
        params(14).Value = hasCorner

        params(15) = New SqlParameter("@CornerStreetName", SqlDbType.VarChar, 255)
        params(15).Direction = ParameterDirection.Input
        params(15).Value = CornerStreetName

        params(16) = New SqlParameter("@SiteJobNumber", SqlDbType.VarChar, 50)
        params(16).Direction = ParameterDirection.Input
        params(16).Value = SiteJobNumber

        ' EstimatedTravelTime arrives as Double and is sent as a Decimal parameter, so SqlClient
        ' converts it when the command runs.
        params(17) = New SqlParameter("@EstimatedTravelTime", SqlDbType.Decimal)
        params(17).Direction = ParameterDirection.Input
        params(17).Value = EstimatedTravelTime

        params(18) = New SqlParameter("@EX_StartWorkingHour", SqlDbType.DateTime)
        params(18).Direction = ParameterDirection.Input
        ' A Nullable with no value is sent as DBNull; assigning the Nullable itself would not
        ' express a database null.
        If EX_StartWorkingHour.HasValue Then
            params(18).Value = EX_StartWorkingHour
        Else
            params(18).Value = DBNull.Value
        End If

        params(19) = New SqlParameter("@EX_EndWorkingHour", SqlDbType.DateTime)
        params(19).Direction = ParameterDirection.Input
        If EX_EndWorkingHour.HasValue Then
            params(19).Value = EX_EndWorkingHour
        Else
            params(19).Value = DBNull.Value
        End If

        params(20) = New SqlParameter("@EX_OvertimeRate", SqlDbType.Decimal)
        params(20).Direction = ParameterDirection.Input
        params(20).Value = EX_OvertimeRate

        params(21) = New SqlParameter("@EX_StandDown", SqlDbType.Decimal)
        params(21).Direction = ParameterDirection.Input
        params(21).Value = EX_StandDown

        params(22) = New SqlParameter("@EX_LAHA", SqlDbType.Decimal)
        params(22).Direction = ParameterDirection.Input
        params(22).Value = EX_LAHA

        ' The Decimal argument is sent as an Int parameter, so the conversion to a whole number
        ' happens when the command runs rather than here.
        params(23) = New SqlParameter("@EX_Minimum130T", SqlDbType.Int)
        params(23).Direction = ParameterDirection.Input
        params(23).Value = EX_Minimum130T

        params(24) = New SqlParameter("@EX_HandlingFeePercent", SqlDbType.Decimal)
        params(24).Direction = ParameterDirection.Input
        params(24).Value = EX_HandlingFeePercent

        params(25) = New SqlParameter("@EX_SiteAllowance", SqlDbType.Decimal)
        params(25).Direction = ParameterDirection.Input
        params(25).Value = EX_SiteAllowance

        params(26) = New SqlParameter("@EX_CrewTravel", SqlDbType.Decimal)
        params(26).Direction = ParameterDirection.Input
        params(26).Value = EX_CrewTravel

        params(27) = New SqlParameter("@EX_Notes", SqlDbType.VarChar, 255)
        params(27).Direction = ParameterDirection.Input
        params(27).Value = EX_Notes

        params(28) = New SqlParameter("@EX_PriceListId", SqlDbType.BigInt)
        params(28).Direction = ParameterDirection.Input
        ' Zero and negative ids are sent as DBNull, so a site with no price list is stored as null
        ' instead of 0.
        If (EX_PriceListId > 0) Then
            params(28).Value = EX_PriceListId
        Else
            params(28).Value = DBNull.Value
        End If

        params(29) = New SqlParameter("@EX_ContractualTravelTime", SqlDbType.Decimal)
        params(29).Direction = ParameterDirection.Input
        params(29).Value = EX_ContractualTravelTime

        params(30) = New SqlParameter("@EX_LunchDefault", SqlDbType.Int)
        params(30).Direction = ParameterDirection.Input
        params(30).Value = EX_LunchDefault

        params(31) = New SqlParameter("@EX_LunchIncluded", SqlDbType.Bit)
        params(31).Direction = ParameterDirection.Input
        params(31).Value = EX_LunchIncluded

        params(32) = New SqlParameter("@EX_ApplyTolls", SqlDbType.Bit)
        params(32).Direction = ParameterDirection.Input
        params(32).Value = EX_ApplyTolls

        params(33) = New SqlParameter("@EX_TollRate", SqlDbType.Decimal)
        params(33).Direction = ParameterDirection.Input
        params(33).Value = EX_TollRate

        params(34) = New SqlParameter("@EX_MeetingRate", SqlDbType.Decimal)
        params(34).Direction = ParameterDirection.Input
        params(34).Value = EX_MeetingRate

        params(35) = New SqlParameter("@EX_isIncludeLAHA", SqlDbType.Bit)
        params(35).Direction = ParameterDirection.Input
        params(35).Value = EX_isIncludeLAHA

        params(36) = New SqlParameter("@S_isArchive", SqlDbType.Bit)
        params(36).Direction = ParameterDirection.Input
        params(36).Value = S_isArchive

        ' Sent as SmallInt even though the argument is an Integer.
        params(37) = New SqlParameter("@WorkingDays", SqlDbType.SmallInt)
        params(37).Direction = ParameterDirection.Input
        params(37).Value = WorkingDays

        params(38) = New SqlParameter("@StandDownNonWorkingDays", SqlDbType.Bit)
        params(38).Direction = ParameterDirection.Input
        params(38).Value = StandDownNonWorkingDays

        params(39) = New SqlParameter("@EX_ChargeFuelLevy", SqlDbType.Bit)
        params(39).Direction = ParameterDirection.Input
        params(39).Value = EX_ChargeFuelLevy

        params(40) = New SqlParameter("@EX_SiteAllowanceNoCharge", SqlDbType.Bit)
        params(40).Direction = ParameterDirection.Input
        params(40).Value = EX_SiteAllowanceNoCharge

        params(41) = New SqlParameter("@AssetAlwaysAvailable", SqlDbType.Bit)
        params(41).Direction = ParameterDirection.Input
        params(41).Value = AssetAlwaysAvailable

        params(42) = New SqlParameter("@EX_ContractualMinHire", SqlDbType.Decimal)
        params(42).Direction = ParameterDirection.Input
        params(42).Value = EX_ContractualMinHire

        params(43) = New SqlParameter("@ChargeMealAllowance", SqlDbType.Bit)
        params(43).Direction = ParameterDirection.Input
        params(43).Value = ChargeMealAllowance

        Try

            ' ExecuteScalar runs the procedure and its scalar result is discarded; only whether it
            ' throws decides the return value.
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_Update", params)

            ' 0 means the call completed; it says nothing about rows affected.
            Return 0
        Catch ex As Exception
            Errors.LogError.Write(ex)
        End Try
        ' Reached only after an exception, which has already been logged.
        Return -1

    End Function
    ''' <summary>
    ''' Asks SiteAddress_CanDelete whether the record may be removed and returns the "candelete"
    ''' column of its first row via CBool. There is no Try, so SQL errors, an empty result or a
    ''' DBNull value in that column surface as exceptions to the caller.
    ''' </summary>
    Shared Function canDeleteMe(ByVal SiteAddressID As Integer) As Boolean
        Dim params(0) As SqlParameter

        params(0) = New SqlParameter("@SiteAddressID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_CanDelete", params)
        ' Only the first row is read; CBool converts a bit, number or "True"/"False" text to
        ' Boolean.
        Return CBool(ds.Tables(0).Rows(0).Item("candelete"))
    End Function


    ''' <summary>
    ''' Runs SiteAddress_Delete for the key with no Try and no return value, so failures propagate
    ''' as exceptions; canDeleteMe is a separate call and is not consulted here.
    ''' </summary>
    Shared Sub DeleteSiteAddress(ByVal SiteAddressID As Integer)
        Dim params(0) As SqlParameter

        params(0) = New SqlParameter("@SiteAddressID", SqlDbType.Int, 4)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = SiteAddressID

        SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_Delete", params)

    End Sub

    ''' <summary>
    ''' Creates a record through SiteAddress_Insert and returns 0 on success or -1 after logging an
    ''' exception. The new key comes back through the ByRef SiteAddressID, which sits twelfth in the
    ''' parameter list, after AutoAdd, and its incoming value is also sent to the procedure.
    ''' </summary>
    Shared Function InsertSiteAddress(ByVal Name As String, ByVal CustomerID As Integer, ByVal IsLot As Boolean, ByVal StreetNum As String, ByVal StreetName As String, ByVal StreetType As String, ByVal Suburb As String, ByVal State As Integer, ByVal UBDRef As String, ByVal SiteNotes As String, ByVal AutoAdd As Boolean, ByRef SiteAddressID As Integer, ByVal PostalCode As String, ByVal hasCorner As Boolean, ByVal CornerStreetType As String, ByVal CornerStreetName As String, ByVal SiteJobNumber As String, ByVal EstimatedTravelTime As Double, ByVal EX_StartWorkingHour As Nullable(Of DateTime), ByVal EX_EndWorkingHour As Nullable(Of DateTime), ByVal EX_OvertimeRate As Decimal, ByVal EX_StandDown As Decimal, ByVal EX_LAHA As Decimal, ByVal EX_Minimum130T As Decimal, ByVal EX_HandlingFeePercent As Decimal, ByVal EX_SiteAllowance As Decimal, ByVal EX_CrewTravel As Decimal, ByVal EX_Notes As String, ByVal EX_PriceListId As Long, ByVal EX_ContractualTravelTime As Decimal, ByVal EX_LunchDefault As Integer, ByVal EX_LunchIncluded As Boolean, ByVal EX_ApplyTolls As Boolean, ByVal EX_TollRate As Decimal, ByVal EX_MeetingRate As Decimal, ByVal EX_isIncludeLAHA As Boolean, ByVal S_isArchive As Boolean, ByVal WorkingDays As Integer, ByVal StandDownNonWorkingDays As Boolean, ByVal EX_ChargeFuelLevy As Boolean, ByVal EX_SiteAllowanceNoCharge As Boolean, ByVal AssetAlwaysAvailable As Boolean, ByVal EX_ContractualMinHire As Decimal, ByVal ChargeMealAllowance As Boolean) As Integer

        ' Same 44-slot layout as UpdateSiteAddress except that @SiteAddressID moves from slot 0 to
        ' slot 11; index 11 is read back after the call, so it must stay the output slot.
        Dim params(43) As SqlParameter

        params(0) = New SqlParameter("@Name", SqlDbType.NVarChar, 100)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Name

        params(1) = New SqlParameter("@CustomerID", SqlDbType.Int, 4)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = CustomerID

        params(2) = New SqlParameter("@IsLot", SqlDbType.Bit, 1)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = IsLot

        params(3) = New SqlParameter("@StreetNum", SqlDbType.NVarChar, 15)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = StreetNum

        params(4) = New SqlParameter("@StreetName", SqlDbType.NVarChar, 255)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = StreetName

        params(5) = New SqlParameter("@StreetType", SqlDbType.VarChar, 15)
        params(5).Direction = ParameterDirection.Input
        params(5).Value = StreetType

        params(6) = New SqlParameter("@Suburb", SqlDbType.NVarChar, 100)
        params(6).Direction = ParameterDirection.Input
        params(6).Value = Suburb

        params(7) = New SqlParameter("@State", SqlDbType.Int, 4)
        params(7).Direction = ParameterDirection.Input
        params(7).Value = State

        params(8) = New SqlParameter("@UBDRef", SqlDbType.NVarChar, 10)
        params(8).Direction = ParameterDirection.Input
        params(8).Value = UBDRef

        params(9) = New SqlParameter("@SiteNotes", SqlDbType.VarChar, 1000)
        params(9).Direction = ParameterDirection.Input
        params(9).Value = SiteNotes

        params(10) = New SqlParameter("@AutoAdd", SqlDbType.Bit, 1)
        params(10).Direction = ParameterDirection.Input
        params(10).Value = AutoAdd

        ' InputOutput lets the procedure write the new key back into this parameter after it runs.
        params(11) = New SqlParameter("@SiteAddressID", SqlDbType.Int, 4)
        params(11).Direction = ParameterDirection.InputOutput
        params(11).Value = SiteAddressID

        params(12) = New SqlParameter("@PostalCode", SqlDbType.VarChar)
        params(12).Direction = ParameterDirection.Input
        params(12).Value = PostalCode

        ' As in UpdateSiteAddress, the corner type precedes the corner name here.
        params(13) = New SqlParameter("@CornerStreetType", SqlDbType.VarChar, 15)
        params(13).Direction = ParameterDirection.Input
        params(13).Value = CornerStreetType

        params(14) = New SqlParameter("@hasCorner", SqlDbType.Bit)
        params(14).Direction = ParameterDirection.Input
        params(14).Value = hasCorner

        params(15) = New SqlParameter("@CornerStreetName", SqlDbType.VarChar, 255)
        params(15).Direction = ParameterDirection.Input
        params(15).Value = CornerStreetName

        params(16) = New SqlParameter("@SiteJobNumber", SqlDbType.VarChar, 50)
        params(16).Direction = ParameterDirection.Input
        params(16).Value = SiteJobNumber

        params(17) = New SqlParameter("@EstimatedTravelTime", SqlDbType.Decimal)
        params(17).Direction = ParameterDirection.Input
        params(17).Value = EstimatedTravelTime

        params(18) = New SqlParameter("@EX_StartWorkingHour", SqlDbType.DateTime)
        params(18).Direction = ParameterDirection.Input
        ' No value becomes DBNull, matching the update path.
        If EX_StartWorkingHour.HasValue Then
            params(18).Value = EX_StartWorkingHour
        Else
            params(18).Value = DBNull.Value
        End If

        params(19) = New SqlParameter("@EX_EndWorkingHour", SqlDbType.DateTime)
        params(19).Direction = ParameterDirection.Input
        If EX_EndWorkingHour.HasValue Then
            params(19).Value = EX_EndWorkingHour
        Else
            params(19).Value = DBNull.Value
        End If

        params(20) = New SqlParameter("@EX_OvertimeRate", SqlDbType.Decimal)
        params(20).Direction = ParameterDirection.Input
        params(20).Value = EX_OvertimeRate

        params(21) = New SqlParameter("@EX_StandDown", SqlDbType.Decimal)
        params(21).Direction = ParameterDirection.Input
        params(21).Value = EX_StandDown

        params(22) = New SqlParameter("@EX_LAHA", SqlDbType.Decimal)
        params(22).Direction = ParameterDirection.Input
        params(22).Value = EX_LAHA

        params(23) = New SqlParameter("@EX_Minimum130T", SqlDbType.Int)
        params(23).Direction = ParameterDirection.Input
        params(23).Value = EX_Minimum130T

        params(24) = New SqlParameter("@EX_HandlingFeePercent", SqlDbType.Decimal)
        params(24).Direction = ParameterDirection.Input
        params(24).Value = EX_HandlingFeePercent

        params(25) = New SqlParameter("@EX_SiteAllowance", SqlDbType.Decimal)
        params(25).Direction = ParameterDirection.Input
        params(25).Value = EX_SiteAllowance

        params(26) = New SqlParameter("@EX_CrewTravel", SqlDbType.Decimal)
        params(26).Direction = ParameterDirection.Input
        params(26).Value = EX_CrewTravel

        params(27) = New SqlParameter("@EX_Notes", SqlDbType.VarChar, 255)
        params(27).Direction = ParameterDirection.Input
        params(27).Value = EX_Notes

        params(28) = New SqlParameter("@EX_PriceListId", SqlDbType.Int)
        params(28).Direction = ParameterDirection.Input
        ' Zero or negative ids become DBNull, as in UpdateSiteAddress.
        If (EX_PriceListId > 0) Then
            params(28).Value = EX_PriceListId
        Else
            params(28).Value = DBNull.Value
        End If

        params(29) = New SqlParameter("@EX_ContractualTravelTime", SqlDbType.Decimal)
        params(29).Direction = ParameterDirection.Input
        params(29).Value = EX_ContractualTravelTime

        params(30) = New SqlParameter("@EX_LunchDefault", SqlDbType.Int)
        params(30).Direction = ParameterDirection.Input
        params(30).Value = EX_LunchDefault

        params(31) = New SqlParameter("@EX_LunchIncluded", SqlDbType.Bit)
        params(31).Direction = ParameterDirection.Input
        params(31).Value = EX_LunchIncluded

        params(32) = New SqlParameter("@EX_ApplyTolls", SqlDbType.Bit)
        params(32).Direction = ParameterDirection.Input
        params(32).Value = EX_ApplyTolls

        params(33) = New SqlParameter("@EX_TollRate", SqlDbType.Decimal)
        params(33).Direction = ParameterDirection.Input
        params(33).Value = EX_TollRate

        params(34) = New SqlParameter("@EX_MeetingRate", SqlDbType.Decimal)
        params(34).Direction = ParameterDirection.Input
        params(34).Value = EX_MeetingRate

        params(35) = New SqlParameter("@EX_isIncludeLAHA", SqlDbType.Bit)
        params(35).Direction = ParameterDirection.Input
        params(35).Value = EX_isIncludeLAHA

        params(36) = New SqlParameter("@S_isArchive", SqlDbType.Bit)
        params(36).Direction = ParameterDirection.Input
        params(36).Value = S_isArchive

        params(37) = New SqlParameter("@WorkingDays", SqlDbType.SmallInt)
        params(37).Direction = ParameterDirection.Input
        params(37).Value = WorkingDays

        params(38) = New SqlParameter("@StandDownNonWorkingDays", SqlDbType.Bit)
        params(38).Direction = ParameterDirection.Input
        params(38).Value = StandDownNonWorkingDays

        params(39) = New SqlParameter("@EX_ChargeFuelLevy", SqlDbType.Bit)
        params(39).Direction = ParameterDirection.Input
        params(39).Value = EX_ChargeFuelLevy

        params(40) = New SqlParameter("@EX_SiteAllowanceNoCharge", SqlDbType.Bit)
        params(40).Direction = ParameterDirection.Input
        params(40).Value = EX_SiteAllowanceNoCharge

        params(41) = New SqlParameter("@AssetAlwaysAvailable", SqlDbType.Bit)
        params(41).Direction = ParameterDirection.Input
        params(41).Value = AssetAlwaysAvailable

        params(42) = New SqlParameter("@EX_ContractualMinHire", SqlDbType.Decimal)
        params(42).Direction = ParameterDirection.Input
        params(42).Value = EX_ContractualMinHire

        params(43) = New SqlParameter("@ChargeMealAllowance", SqlDbType.Bit)
        params(43).Direction = ParameterDirection.Input
        params(43).Value = ChargeMealAllowance
        Try

            ' The scalar result is ignored; the key is taken from the output parameter instead.
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "SiteAddress_Insert", params)
            ' The ByRef argument changes only after the procedure succeeds; if the output value is
            ' DBNull, CType throws, the Catch logs it and the caller gets -1 with SiteAddressID
            ' left as passed in.
            SiteAddressID = CType(params(11).Value, Integer)

            ' 0 signals success; the new key is only in the ByRef argument.
            Return 0
        Catch ex As Exception
            Errors.LogError.Write(ex)
        End Try
        ' Reached only after a logged exception; the ByRef key is unchanged.
        Return -1

    End Function


    ''' <summary>
    ''' The only public way besides the DataRow constructor to set this flag, since the long
    ''' constructor lacks it; it is passed to the database only by the explicit argument of
    ''' UpdateSiteAddress or InsertSiteAddress.
    ''' </summary>
    Public Property ChargeMealAllowance() As Boolean
        Get
            Return m_ChargeMealAllowance
        End Get
        Set(value As Boolean)
            m_ChargeMealAllowance = value
        End Set
    End Property
    ''' <summary>
    ''' Plain wrapper over m_WorkingDays; no range is enforced, though update and insert send it as
    ''' SmallInt.
    ''' </summary>
    Public Property WorkingDays() As Integer
        Get
            Return m_WorkingDays
        End Get
        Set(Value As Integer)
            m_WorkingDays = Value
        End Set
    End Property
    Public Property StandDownNonWorkingDays() As Boolean
        Get
            Return m_StandDownNonWorkingDays
        End Get
        Set(Value As Boolean)
            m_StandDownNonWorkingDays = Value
        End Set
    End Property

    Public Property EX_ChargeFuelLevy() As Boolean
        Get
            Return m_EX_ChargeFuelLevy
        End Get
        Set(Value As Boolean)
            m_EX_ChargeFuelLevy = Value
        End Set
    End Property

    Public Property EX_SiteAllowanceNoCharge() As Boolean
        Get
            Return m_EX_SiteAllowanceNoCharge
        End Get
        Set(Value As Boolean)
            m_EX_SiteAllowanceNoCharge = Value
        End Set
    End Property
    ''' <summary>
    ''' Double here, sent as Decimal by the update and insert calls.
    ''' </summary>
    Public Property EstimatedTravelTime() As Double
        Get
            Return m_EstimatedTravelTime
        End Get
        Set(ByVal Value As Double)
            m_EstimatedTravelTime = Value
        End Set
    End Property

    Public Property SiteJobNumber() As String
        Get
            Return m_SiteJobNumber
        End Get
        Set(ByVal Value As String)
            m_SiteJobNumber = Value
        End Set
    End Property

    Public Property PostalCode() As String
        Get
            Return m_PostalCode
        End Get
        Set(ByVal Value As String)
            m_PostalCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by the constructors from the row or argument; none of the Shared methods change this
    ''' field on an instance, because InsertSiteAddress returns the new key through its ByRef
    ''' argument instead.
    ''' </summary>
    Public Property SiteAddressID() As Integer

        Get
            Return m_SiteAddressID
        End Get
        Set(ByVal Value As Integer)
            m_SiteAddressID = Value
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

    Public Property CustomerID() As Integer

        Get
            Return m_CustomerID
        End Get
        Set(ByVal Value As Integer)
            m_CustomerID = Value
        End Set
    End Property

    Public Property IsLot() As Boolean

        Get
            Return m_IsLot
        End Get
        Set(ByVal Value As Boolean)
            m_IsLot = Value
        End Set
    End Property

    Public Property StreetNum() As String

        Get
            Return m_StreetNum
        End Get
        Set(ByVal Value As String)
            m_StreetNum = Value
        End Set
    End Property

    Public Property StreetName() As String

        Get
            Return m_StreetName
        End Get
        Set(ByVal Value As String)
            m_StreetName = Value
        End Set
    End Property

    Public Property StreetType() As String

        Get
            Return m_StreetType
        End Get
        Set(ByVal Value As String)
            m_StreetType = Value
        End Set
    End Property

    ''' <summary>
    ''' Gates whether AddressAsString prints the corner street name and type.
    ''' </summary>
    Public Property hasCorner() As Boolean

        Get
            Return m_hasCorner
        End Get
        Set(ByVal Value As Boolean)
            m_hasCorner = Value
        End Set
    End Property

    ''' <summary>
    ''' Printed by AddressAsString after the corner name, and only when hasCorner is True and the
    ''' corner name is not empty.
    ''' </summary>
    Public Property CornerStreetType() As String

        Get
            Return m_CornerStreetType
        End Get
        Set(ByVal Value As String)
            m_CornerStreetType = Value
        End Set
    End Property

    Public Property CornerStreetName() As String

        Get
            Return m_CornerStreetName
        End Get
        Set(ByVal Value As String)
            m_CornerStreetName = Value
        End Set
    End Property

    ''' <summary>
    ''' Trimmed and preceded by ", " in AddressAsString when not blank.
    ''' </summary>
    Public Property Suburb() As String

        Get
            Return m_Suburb
        End Get
        Set(ByVal Value As String)
            m_Suburb = Value
        End Set
    End Property

    ''' <summary>
    ''' Printed by AddressAsString only for values above zero, through DAL.State.SelectState.
    ''' </summary>
    Public Property State() As Integer

        Get
            Return m_State
        End Get
        Set(ByVal Value As Integer)
            m_State = Value
        End Set
    End Property

    ''' <summary>
    ''' Printed last before ", Australia" in AddressAsString when not blank.
    ''' </summary>
    Public Property UBDRef() As String

        Get
            Return m_UBDRef
        End Get
        Set(ByVal Value As String)
            m_UBDRef = Value
        End Set
    End Property

    Public Property SiteNotes() As String

        Get
            Return m_SiteNotes
        End Get
        Set(ByVal Value As String)
            m_SiteNotes = Value
        End Set
    End Property

    Public Property AutoAdd() As Boolean

        Get
            Return m_AutoAdd
        End Get
        Set(ByVal Value As Boolean)
            m_AutoAdd = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing means no start hour, which the update and insert calls send as DBNull.
    ''' </summary>
    Public Property EX_StartWorkingHour() As Nullable(Of DateTime)

        Get
            Return m_EX_StartWorkingHour
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            m_EX_StartWorkingHour = Value
        End Set
    End Property

    ''' <summary>
    ''' Same null handling as EX_StartWorkingHour.
    ''' </summary>
    Public Property EX_EndWorkingHour() As Nullable(Of DateTime)

        Get
            Return m_EX_EndWorkingHour
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            m_EX_EndWorkingHour = Value
        End Set
    End Property

    Public Property EX_OvertimeRate() As Decimal

        Get
            Return m_EX_OvertimeRate
        End Get
        Set(ByVal Value As Decimal)
            m_EX_OvertimeRate = Value
        End Set
    End Property

    Public Property EX_StandDown() As Decimal

        Get
            Return m_EX_StandDown
        End Get
        Set(ByVal Value As Decimal)
            m_EX_StandDown = Value
        End Set
    End Property

    Public Property EX_LAHA() As Decimal

        Get
            Return m_EX_LAHA
        End Get
        Set(ByVal Value As Decimal)
            m_EX_LAHA = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed Short here, while the constructor, update and insert take it as Decimal.
    ''' </summary>
    Public Property EX_Minimum130T() As Short

        Get
            Return m_EX_Minimum130T
        End Get
        Set(ByVal Value As Short)
            m_EX_Minimum130T = Value
        End Set
    End Property

    Public Property EX_HandlingFeePercent() As Decimal

        Get
            Return m_EX_HandlingFeePercent
        End Get
        Set(ByVal Value As Decimal)
            m_EX_HandlingFeePercent = Value
        End Set
    End Property

    Public Property EX_SiteAllowance() As Decimal

        Get
            Return m_EX_SiteAllowance
        End Get
        Set(ByVal Value As Decimal)
            m_EX_SiteAllowance = Value
        End Set
    End Property

    Public Property EX_CrewTravel() As Decimal

        Get
            Return m_EX_CrewTravel
        End Get
        Set(ByVal Value As Decimal)
            m_EX_CrewTravel = Value
        End Set
    End Property

    Public Property EX_Notes() As String

        Get
            Return m_EX_Notes
        End Get
        Set(ByVal Value As String)
            m_EX_Notes = Value
        End Set
    End Property

    ''' <summary>
    ''' A value of 0 or below is sent to the database as DBNull by update and insert.
    ''' </summary>
    Public Property EX_PriceListId() As Long

        Get
            Return m_EX_PriceListId
        End Get
        Set(ByVal Value As Long)
            m_EX_PriceListId = Value
        End Set
    End Property

    Public Property EX_ContractualTravelTime() As Decimal

        Get
            Return m_EX_ContractualTravelTime
        End Get
        Set(ByVal Value As Decimal)
            m_EX_ContractualTravelTime = Value
        End Set
    End Property

    Public Property EX_LunchDefault() As Integer

        Get
            Return m_EX_LunchDefault
        End Get
        Set(ByVal Value As Integer)
            m_EX_LunchDefault = Value
        End Set
    End Property

    Public Property EX_LunchIncluded() As Boolean

        Get
            Return m_EX_LunchIncluded
        End Get
        Set(ByVal Value As Boolean)
            m_EX_LunchIncluded = Value
        End Set
    End Property

    Public Property EX_ApplyTolls() As Boolean

        Get
            Return m_EX_ApplyTolls
        End Get
        Set(ByVal Value As Boolean)
            m_EX_ApplyTolls = Value
        End Set
    End Property

    Public Property EX_TollRate() As Decimal

        Get
            Return m_EX_TollRate
        End Get
        Set(ByVal Value As Decimal)
            m_EX_TollRate = Value
        End Set
    End Property

    Public Property EX_MeetingRate() As Decimal

        Get
            Return m_EX_MeetingRate
        End Get
        Set(ByVal Value As Decimal)
            m_EX_MeetingRate = Value
        End Set
    End Property

    Public Property EX_isIncludeLAHA() As Boolean

        Get
            Return m_EX_isIncludeLAHA
        End Get
        Set(ByVal Value As Boolean)
            m_EX_isIncludeLAHA = Value
        End Set
    End Property

    Public Property S_isArchive() As Boolean

        Get
            Return m_S_isArchive
        End Get
        Set(ByVal Value As Boolean)
            m_S_isArchive = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded by the DataRow constructor only when the column exists in the row's table.
    ''' </summary>
    Public Property AssetAlwaysAvailable() As Boolean
        Get
            Return m_AssetAlwaysAvailable
        End Get
        Set(Value As Boolean)
            m_AssetAlwaysAvailable = Value
        End Set
    End Property

    ''' <summary>
    ''' Loaded by the DataRow constructor only when the column exists; otherwise it stays 0.
    ''' </summary>
    Public Property EX_ContractualMinHire() As Decimal

        Get
            Return m_EX_ContractualMinHire
        End Get
        Set(ByVal Value As Decimal)
            m_EX_ContractualMinHire = Value
        End Set
    End Property

End Class
End Namespace
