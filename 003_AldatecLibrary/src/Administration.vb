' Defines data-access classes for four tables: Store, Tax, Manufacturer and
' JobInstructionTemplateLink. Each class holds one row as properties and has shared methods that
' read, delete and save rows through SqlHelper using ConnectionString. Reads run select text or a
' stored procedure and take the first table of the returned DataSet. Objects are built by passing
' each DataRow to a row constructor, which hands it to MapRow2Object. Saves send the object's
' values as typed parameters to a save_ stored procedure and return the "id" column of the first
' row it sends back. The calls do not depend on each other's order, and each one supplies the
' connection string to SqlHelper itself.
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports DevExpress.Utils.Drawing

''' <summary>
''' One row of the [Store] table. Its property names are the names the row constructor and save pass
''' on, so renaming a property can break reads or the save parameters.
''' </summary>
Public Class Store

    Public Property StoreID As Integer
    Public Property StoreCode As String
    Public Property StoreDescription As String
    Public Property StreetAddress As String
    Public Property StreetSuburb As String
    Public Property StreetCity As String
    Public Property StreetState As String
    Public Property StreetCountry As String
    Public Property StreetPostcode As String
    Public Property PhoneNumber As String
    Public Property MobilePhoneNumber As String
    Public Property FaxNumber As String
    Public Property EmailAddress As String
    Public Property WebAddress As String
    Public Property Active As Boolean
    Public Property Comments As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' This constructor has no Nothing check, unlike the Tax, Manufacturer and link constructors.
    ''' The row is passed to MapRow2Object as it is.
    ''' </summary>
    Public Sub New(row As DataRow)
        MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Returns the whole table unmapped, with every column the select produces, for callers that
    ''' bind or inspect raw rows. An empty table gives a DataTable with zero rows, not Nothing.
    ''' </summary>
    Public Shared Function getAll() As DataTable
        Dim sql As String = "select * from [Store] "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, Nothing)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' Same query as getAll, but each row is wrapped in a Store through the row constructor. The
    ''' list keeps the order the rows come back in, which this query does not fix with an ORDER BY.
    ''' </summary>
    Public Shared Function getAllAsObjects() As List(Of Store)
        Dim list As New List(Of Store)
        Dim sql As String = "select * from [Store] "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, Nothing)
        For Each row As DataRow In ds.Tables(0).Rows
            list.Add(New Store(row))
        Next
        Return list
    End Function

    ''' <summary>
    ''' The Long id is sent as BigInt, so any stored Integer StoreID can be looked up.
    ''' </summary>
    Public Shared Function GetObject(StoreID As Long) As Store
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@StoreID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = StoreID
        Dim sql As String = "select * from [Store] where StoreID=@StoreID "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, params)
        ' Only the first matching row is used. If no row matches, the caller gets Nothing rather
        ' than an empty Store, so callers must test for Nothing before reading properties.
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Store(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The stored procedure decides which stores relate to the inventory item. This method only
    ''' wraps each row of its first result set in a Store, and returns an empty list when there are
    ''' none.
    ''' </summary>
    Public Shared Function getAllByInventoryID(InventoryItemID As Long) As List(Of Store)
        Dim result As New List(Of Store)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = InventoryItemID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__Store_SelectAll_ByInventoryItemID", params)
        For Each row As DataRow In ds.Tables(0).Rows
            result.Add(New Store(row))
        Next
        Return result
    End Function


    ''' <summary>
    ''' ExecuteNonQuery's affected-row count is discarded. Deleting an id that does not exist
    ''' therefore does nothing and raises no error.
    ''' </summary>
    Public Shared Sub delete(StoreID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@StoreID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = StoreID
        Dim sql As String = "delete from [Store] where StoreID=@StoreID "
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, sql, params)
    End Sub

    ''' <summary>
    ''' Returns the id that save_Store reports, so callers should use this return value rather than
    ''' obj.StoreID for the stored row's key. userId is sent as an Int parameter even though it
    ''' arrives as a Long.
    ''' </summary>
    Public Shared Function save(ByVal obj As Store, userId As Long) As Long
        ' A VB array bound of 16 gives slots 0 to 16. That is 17 parameters: the 16 properties in
        ' declaration order, followed by @userid.
        Dim params(16) As SqlParameter
        params(0) = New SqlParameter("@StoreID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.StoreID
        ' The sizes given to the NVarChar parameters set how much of each string ADO.NET sends.
        ' For example, @StoreCode is declared with 20 characters and @StoreDescription with 100.
        params(1) = New SqlParameter("@StoreCode", SqlDbType.NVarChar, 20)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.StoreCode
        params(2) = New SqlParameter("@StoreDescription", SqlDbType.NVarChar, 100)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.StoreDescription
        params(3) = New SqlParameter("@StreetAddress", SqlDbType.NVarChar, 255)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = obj.StreetAddress
        params(4) = New SqlParameter("@StreetSuburb", SqlDbType.NVarChar, 50)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = obj.StreetSuburb
        params(5) = New SqlParameter("@StreetCity", SqlDbType.NVarChar, 50)
        params(5).Direction = ParameterDirection.Input
        params(5).Value = obj.StreetCity
        params(6) = New SqlParameter("@StreetState", SqlDbType.NVarChar, 50)
        params(6).Direction = ParameterDirection.Input
        params(6).Value = obj.StreetState
        params(7) = New SqlParameter("@StreetCountry", SqlDbType.NVarChar, 50)
        params(7).Direction = ParameterDirection.Input
        params(7).Value = obj.StreetCountry
        params(8) = New SqlParameter("@StreetPostcode", SqlDbType.NVarChar, 10)
        params(8).Direction = ParameterDirection.Input
        params(8).Value = obj.StreetPostcode
        params(9) = New SqlParameter("@PhoneNumber", SqlDbType.NVarChar, 25)
        params(9).Direction = ParameterDirection.Input
        params(9).Value = obj.PhoneNumber
        params(10) = New SqlParameter("@MobilePhoneNumber", SqlDbType.NVarChar, 25)
        params(10).Direction = ParameterDirection.Input
        params(10).Value = obj.MobilePhoneNumber
        params(11) = New SqlParameter("@FaxNumber", SqlDbType.NVarChar, 25)
        params(11).Direction = ParameterDirection.Input
        params(11).Value = obj.FaxNumber
        params(12) = New SqlParameter("@EmailAddress", SqlDbType.NVarChar, 100)
        params(12).Direction = ParameterDirection.Input
        params(12).Value = obj.EmailAddress
        params(13) = New SqlParameter("@WebAddress", SqlDbType.NVarChar, 100)
        params(13).Direction = ParameterDirection.Input
        params(13).Value = obj.WebAddress
        params(14) = New SqlParameter("@Active", SqlDbType.Bit)
        params(14).Direction = ParameterDirection.Input
        params(14).Value = obj.Active
        params(15) = New SqlParameter("@Comments", SqlDbType.NVarChar, 255)
        params(15).Direction = ParameterDirection.Input
        params(15).Value = obj.Comments
        params(16) = New SqlParameter("@userid", SqlDbType.Int)
        params(16).Direction = ParameterDirection.Input
        params(16).Value = userId
        ' The procedure must return a result set, because the next line reads its first table.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Store", params)
        ' This reads the "id" column of row 0. If the procedure returns no rows, Rows(0) throws.
        ' If id is NULL, the CType to Long throws. For example, an id of 42 in that row makes save
        ' return 42.
        Return CType(ds.Tables(0).Rows(0).Item("id"), Long)
    End Function

End Class


''' <summary>
''' One row of the Tax table.
''' </summary>
Public Class Tax

    Public Property TaxID As Integer
    Public Property TaxCode As String
    Public Property TaxDescription As String
    Public Property TaxPercentage As Double

    Public Sub New()

    End Sub

    Public Sub New(row As DataRow)
        ' A Nothing row leaves a Tax with default values: TaxID 0, Nothing strings and
        ' TaxPercentage 0.0. No exception is thrown.
        If row Is Nothing Then Exit Sub
        MapRow2Object(Me, row)
    End Sub

    Public Shared Function getAllAsObjects() As List(Of Tax)
        Dim list As New List(Of Tax)
        Dim sql As String = "select * from Tax  "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, Nothing)
        For Each row As DataRow In ds.Tables(0).Rows
            list.Add(New Tax(row))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Returns the first row with this TaxID, or Nothing when none matches.
    ''' </summary>
    Public Shared Function GetObject(TaxID As Long) As Tax
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@TaxID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = TaxID
        Dim sql As String = "select * from Tax where TaxID=@TaxID "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Tax(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    Public Shared Sub delete(TaxID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@TaxID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = TaxID
        Dim sql As String = "delete from Tax where TaxID=@TaxID "
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, sql, params)
    End Sub

    ''' <summary>
    ''' Returns the "id" from the first row of save_Tax's first result set. It throws in the same
    ''' cases as the other saves when that row or value is missing.
    ''' </summary>
    Public Shared Function Save(ByVal obj As Tax, userId As Long) As Long
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@TaxID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.TaxID
        params(1) = New SqlParameter("@TaxCode", SqlDbType.NVarChar, 20)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.TaxCode
        params(2) = New SqlParameter("@TaxDescription", SqlDbType.NVarChar, 50)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.TaxDescription
        ' TaxPercentage is a Double and is sent as SQL float. The value goes to the procedure as
        ' it is, with no scaling or rounding here.
        params(3) = New SqlParameter("@TaxPercentage", SqlDbType.Float)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = obj.TaxPercentage

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Tax", params)
        Return CType(ds.Tables(0).Rows(0).Item("id"), Long)
    End Function

End Class

''' <summary>
''' One row of the Manufacturer table. It follows the same read, delete and save pattern as Tax.
''' </summary>
Public Class Manufacturer

    Public Property ManufacturerID As Integer
    Public Property ManufacturerName As String


    Public Sub New()

    End Sub

    Public Sub New(row As DataRow)
        ' With a Nothing row, ManufacturerID stays 0 and ManufacturerName stays Nothing.
        If row Is Nothing Then Exit Sub
        MapRow2Object(Me, row)
    End Sub

    Public Shared Function getAllAsObjects() As List(Of Manufacturer)
        Dim list As New List(Of Manufacturer)
        Dim sql As String = "select * from Manufacturer  "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, Nothing)
        For Each row As DataRow In ds.Tables(0).Rows
            list.Add(New Manufacturer(row))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Returns the first row with this id, or Nothing when the id matches no row.
    ''' </summary>
    Public Shared Function GetObject(ManufacturerID As Long) As Manufacturer
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@ManufacturerID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ManufacturerID
        Dim sql As String = "select * from Manufacturer where ManufacturerID=@ManufacturerID "
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New Manufacturer(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    Public Shared Sub delete(ManufacturerID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@ManufacturerID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = ManufacturerID
        Dim sql As String = "delete from Manufacturer where ManufacturerID=@ManufacturerID "
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, sql, params)
    End Sub

    ''' <summary>
    ''' Returns the id reported by save_Manufacturer in the "id" column of its first result row.
    ''' </summary>
    Public Shared Function Save(ByVal obj As Manufacturer, userId As Long) As Long
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@ManufacturerID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = obj.ManufacturerID
        params(1) = New SqlParameter("@ManufacturerName", SqlDbType.NVarChar, 50)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.ManufacturerName

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Manufacturer", params)
        Return CType(ds.Tables(0).Rows(0).Item("id"), Long)
    End Function

End Class

''' <summary>
''' One link row in JobInstructionTemplateLink. JitLinkID identifies the link itself, and JitID and
''' InstructionID hold the two ids the link joins.
''' </summary>
Public Class JobInstructionTemplateLink
    Public Property JitID As Integer
    Public Property InstructionID As Integer
    Public Property JitLinkID As Integer

    Public Sub New()

    End Sub

    Public Sub New(row As DataRow)
        If row Is Nothing Then Exit Sub
        MapRow2Object(Me, row)
    End Sub

    ''' <summary>
    ''' Returns the link whose JitLinkID matches, or Nothing when there is none.
    ''' </summary>
    Public Shared Function GetObject(JitLinkID As Long) As JobInstructionTemplateLink
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JitLinkID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JitLinkID
        Dim sql As String = "select * from JobInstructionTemplateLink where JitLinkID=@JitLinkID"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, params)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New JobInstructionTemplateLink(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Lists every link whose JitID equals the argument. When none exist, the result is an empty
    ''' list, never Nothing.
    ''' </summary>
    Public Shared Function getAllByJitID(JitID As Long) As List(Of JobInstructionTemplateLink)
        Dim result As New List(Of JobInstructionTemplateLink)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JitID
        Dim sql As String = "select * from JobInstructionTemplateLink where JitID=@JitID"
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, sql, params)
        For Each row As DataRow In ds.Tables(0).Rows
            result.Add(New JobInstructionTemplateLink(row))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Removes one link by JitLinkID. Rows sharing its JitID are left in place.
    ''' </summary>
    Public Shared Sub delete(JitLinkID As Long)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JitLinkID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JitLinkID
        Dim sql As String = "delete from JobInstructionTemplateLink where JitLinkID=@JitLinkID "
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, sql, params)
    End Sub

    ''' <summary>
    ''' The JitID sent is the argument, not obj.JitID. For example, Save(7, obj, u) stores the link
    ''' under JitID 7 even if obj.JitID is 3. Like the other saves, it returns the "id" of the first
    ''' row returned.
    ''' </summary>
    Public Shared Function Save(JitID As Long, ByVal obj As JobInstructionTemplateLink, userId As Long) As Long
        Dim params(3) As SqlParameter
        params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JitID
        params(1) = New SqlParameter("@JitLinkID", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = obj.JitLinkID
        params(2) = New SqlParameter("@InstructionID", SqlDbType.BigInt)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = obj.InstructionID
        params(3) = New SqlParameter("@userId", SqlDbType.Int)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = userId
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_JobInstructionTemplateLink", params)
        Return CType(ds.Tables(0).Rows(0).Item("id"), Long)
    End Function

    ''' <summary>
    ''' Returns the stored procedure's first result set unmapped. Its columns are whatever the
    ''' procedure selects, not necessarily the three properties of this class.
    ''' </summary>
    Public Shared Function SelectByJitID_WithDetails(JitID As Long) As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = JitID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__JobInstructionTemplateLink_SelectByJitID_WithDetails", params)
        Return ds.Tables(0)
    End Function

End Class
