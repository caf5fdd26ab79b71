' Reads and writes supplier rows through SqlHelper, using parameterized inline SQL or stored
' procedures. Readers return either raw ADO.NET results (DataTable, DataRow, DataSet) or Supplier
' objects, and every Supplier object is built by passing one DataRow to the DataRow constructor.
' save sends every property to save_Supplier and returns the id the procedure reports. countInUse
' totals the Asset and Labourer rows that reference a supplier, and delete does not check that
' total itself. SelectAllAsListSupplier and SelectSupplier catch and log exceptions and return
' Nothing; every other method lets database errors reach the caller.
Imports Aldatec.Library.Errors
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Namespace DAL
    ''' <summary>
    ''' One supplier row from the Supplier table, plus shared methods that read and write suppliers;
    ''' every call opens its own connection through Aldatec.Library.Utils.ConnectionString.
    ''' </summary>
    Public Class Supplier

        Public Property SupplierID As Int32
        Public Property SupplierTypeID As Int32
        Public Property IsIndividual As Boolean
        Public Property Name As String
        Public Property LastName As String
        Public Property FirstName As String
        Public Property Address As String
        Public Property Suburb As String
        ''' <summary>
        ''' State and Country hold integer values, not text, and save binds both as SqlDbType.Int.
        ''' </summary>
        Public Property State As Integer
        Public Property Country As Integer
        Public Property City As String
        Public Property PostCode As String
        Public Property SMSMobile As String
        Public Property Phone As String
        Public Property Fax As String
        Public Property Email As String
        Public Property WebAddress As String
        Public Property Active As Boolean
        Public Property ContactName As String
        Public Property ContactNumber As String

        ''' <summary>
        ''' Returns every column and row of SupplierType with no filter or ordering; a failed query
        ''' throws to the caller.
        ''' </summary>
        Public Shared Function getSupplierTypes() As DataTable

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "select * from SupplierType")

            Return ds.Tables(0)
        End Function

        ''' <summary>
        ''' The Int64 argument is bound as SqlDbType.Int, so the value must fit the Int column type.
        ''' </summary>
        Public Shared Function getObject(SupplierID As Int64) As Supplier

            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "select * from Supplier Where SupplierId = @SupplierID", sqlParam)

            ' Only the first matching row is used; no match gives Nothing rather than an
            ' exception.
            If ds.Tables(0).Rows.Count > 0 Then

                Return New Supplier(ds.Tables(0).Rows(0))

            Else

                Return Nothing

            End If


        End Function

        ''' <summary>
        ''' Gives an empty list, never Nothing, when no supplier has the type; each row becomes one
        ''' Supplier through the DataRow constructor.
        ''' </summary>
        Public Shared Function getAllBySupplierTypeId(SupplierTypeID As Int64) As List(Of Supplier)

            Dim result As New List(Of Supplier)

            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierTypeID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierTypeID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "select * from Supplier Where SupplierTypeID = @SupplierTypeID", sqlParam)

            For Each row As DataRow In ds.Tables(0).Rows

                result.Add(New Supplier(row))

            Next

            Return result

        End Function

        ''' <summary>
        ''' Used by callers that fill the properties by hand, for example before calling save with
        ''' SupplierID still 0.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(row As DataRow)

            ' A Nothing row leaves every property at its default: 0 for numbers, False for flags
            ' and Nothing for strings.
            If row Is Nothing Then
                Exit Sub
            End If

            ' The row is handed, together with this instance, to Utils.MapRow2Object; every reader
            ' in this class that returns Supplier objects builds them through this constructor.
            Utils.MapRow2Object(Of Supplier)(Me, row)

        End Sub

        ''' <summary>
        ''' Returns the first result table of spSearchLabourer, with either filter optionally left
        ''' out.
        ''' </summary>
        Public Shared Function searchLSearchLabourer(ByVal SupplierID As Integer, ByVal SupplierTypeID As Integer) As DataTable

            Dim sqlParam(1) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            ' Zero or a negative ID is sent as DBNull, so the procedure gets NULL for that filter;
            ' for example (0, 3) sends @SupplierID NULL and @SupplierTypeID 3.
            If SupplierID > 0 Then
                sqlParam(0).Value = SupplierID
            Else
                sqlParam(0).Value = DBNull.Value
            End If

            sqlParam(1) = New SqlClient.SqlParameter("@SupplierTypeID", SqlDbType.Int, 0)
            sqlParam(1).Direction = ParameterDirection.Input
            If SupplierTypeID > 0 Then
                sqlParam(1).Value = SupplierTypeID
            Else
                sqlParam(1).Value = DBNull.Value
            End If

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "spSearchLabourer", sqlParam)

            Return ds.Tables(0)

        End Function
        ''' <summary>
        ''' Despite the name, returns every column of the supplier's Labourer rows, sorted by name.
        ''' </summary>
        Public Shared Function SelectAllContactsBySupplierId_NameAndId(ByVal SupplierID As Integer) As DataTable

            Dim sqlParam(1) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "select * from Labourer where SupplierID=@SupplierID order by name", sqlParam)

            Return ds.Tables(0)

        End Function


        Public Shared Function SelectAllSupplier() As DataTable
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "select * from Supplier")
            Return ds.Tables(0)
        End Function
        ''' <summary>
        ''' An empty Supplier table still gives an empty list. Only when an exception is thrown does
        ''' the method log the message and stack trace through LogError.Write and return Nothing, so
        ''' callers must handle both results.
        ''' </summary>
        Public Shared Function SelectAllAsListSupplier() As List(Of Supplier)
            Dim l As List(Of Supplier) = New List(Of Supplier)
            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "SELECT * from Supplier")
                For Each row As DataRow In ds.Tables(0).Rows
                    l.Add(New Supplier(row))
                Next
                Return l
            Catch ex As Exception
                LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Goes through the Supplier_Select procedure instead of the inline query that getObject
        ''' uses.
        ''' </summary>
        Public Shared Function SelectSupplier(SupplierID As Integer) As Supplier
            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierID
            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "Supplier_Select", sqlParam)
                ' The three checks cover a missing DataSet, no result table and no row, and each
                ' one returns Nothing instead of throwing.
                If ds Is Nothing Then
                    Return Nothing
                End If
                If ds.Tables.Count < 1 Then
                    Return Nothing
                End If
                If ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                End If
                Return New Supplier(ds.Tables(0).Rows(0))
            Catch ex As Exception
                LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            End Try
            Return Nothing
        End Function

        Public Shared Function SelectSupplierAsRow(SupplierID As Integer) As DataRow
            Dim sqlParam(0) As SqlClient.SqlParameter
            ' This procedure takes @Id, unlike the @SupplierID name that the other queries use.
            sqlParam(0) = New SqlClient.SqlParameter("@Id", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierID

            ' The same procedure that SelectAll_WithDetails calls without a parameter; here only
            ' the first row of the first table is returned, and exceptions are not caught.
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Supplier_SelectAll_WithDetails", sqlParam)
            If ds.Tables(0).Rows.Count > 0 Then
                Return ds.Tables(0).Rows(0)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Returns the whole DataSet, so callers see every result set the procedure produces, not
        ''' only the first table.
        ''' </summary>
        Public Shared Function SelectAll_WithDetails() As DataSet
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Supplier_SelectAll_WithDetails")
            Return ds
        End Function


        ''' <summary>
        ''' Builds exactly 21 parameters, indices 0 to 20, which is why the array is declared with
        ''' upper bound 20; each index must be filled before the call or an unset slot is passed on.
        ''' </summary>
        Public Shared Function save(obj As Supplier, userId As Int64) As Int64

            Dim sqlParam(20) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = obj.SupplierID


            sqlParam(1) = New SqlClient.SqlParameter("@Active", SqlDbType.Bit)
            sqlParam(1).Direction = ParameterDirection.Input
            sqlParam(1).Value = obj.Active

            sqlParam(2) = New SqlClient.SqlParameter("@SupplierTypeID", SqlDbType.Int, 0)
            sqlParam(2).Direction = ParameterDirection.Input
            sqlParam(2).Value = obj.SupplierTypeID

            sqlParam(3) = New SqlClient.SqlParameter("@IsIndividual", SqlDbType.Bit, 0)
            sqlParam(3).Direction = ParameterDirection.Input
            sqlParam(3).Value = obj.IsIndividual

            sqlParam(4) = New SqlClient.SqlParameter("@Name", SqlDbType.NVarChar, 255)
            sqlParam(4).Direction = ParameterDirection.Input
            sqlParam(4).Value = obj.Name

            sqlParam(5) = New SqlClient.SqlParameter("@LastName", SqlDbType.NVarChar, 255)
            sqlParam(5).Direction = ParameterDirection.Input
            sqlParam(5).Value = obj.LastName

            sqlParam(6) = New SqlClient.SqlParameter("@FirstName", SqlDbType.NVarChar, 255)
            sqlParam(6).Direction = ParameterDirection.Input
            sqlParam(6).Value = obj.FirstName

            sqlParam(7) = New SqlClient.SqlParameter("@Address", SqlDbType.NVarChar, 255)
            sqlParam(7).Direction = ParameterDirection.Input
            sqlParam(7).Value = obj.Address

            sqlParam(8) = New SqlClient.SqlParameter("@Suburb", SqlDbType.NVarChar, 50)
            sqlParam(8).Direction = ParameterDirection.Input
            sqlParam(8).Value = obj.Suburb

            sqlParam(9) = New SqlClient.SqlParameter("@State", SqlDbType.Int)
            sqlParam(9).Direction = ParameterDirection.Input
            sqlParam(9).Value = obj.State

            sqlParam(10) = New SqlClient.SqlParameter("@Country", SqlDbType.Int)
            sqlParam(10).Direction = ParameterDirection.Input
            sqlParam(10).Value = obj.Country

            sqlParam(11) = New SqlClient.SqlParameter("@PostCode", SqlDbType.VarChar, 6)
            sqlParam(11).Direction = ParameterDirection.Input
            sqlParam(11).Value = obj.PostCode

            sqlParam(12) = New SqlClient.SqlParameter("@SMSMobile", SqlDbType.NVarChar, 20)
            sqlParam(12).Direction = ParameterDirection.Input
            sqlParam(12).Value = obj.SMSMobile

            sqlParam(13) = New SqlClient.SqlParameter("@Phone", SqlDbType.NVarChar, 20)
            sqlParam(13).Direction = ParameterDirection.Input
            sqlParam(13).Value = obj.Phone

            sqlParam(14) = New SqlClient.SqlParameter("@Fax", SqlDbType.Char, 20)
            sqlParam(14).Direction = ParameterDirection.Input
            sqlParam(14).Value = obj.Fax

            sqlParam(15) = New SqlClient.SqlParameter("@Email", SqlDbType.NVarChar, 150)
            sqlParam(15).Direction = ParameterDirection.Input
            sqlParam(15).Value = obj.Email

            sqlParam(16) = New SqlClient.SqlParameter("@WebAddress", SqlDbType.NVarChar, 150)
            sqlParam(16).Direction = ParameterDirection.Input
            sqlParam(16).Value = obj.WebAddress

            sqlParam(17) = New SqlClient.SqlParameter("@ContactName", SqlDbType.NVarChar, 50)
            sqlParam(17).Direction = ParameterDirection.Input
            sqlParam(17).Value = obj.ContactName

            sqlParam(18) = New SqlClient.SqlParameter("@ContactNumber", SqlDbType.NVarChar, 50)
            sqlParam(18).Direction = ParameterDirection.Input
            sqlParam(18).Value = obj.ContactNumber

            sqlParam(19) = New SqlClient.SqlParameter("@userId", SqlDbType.BigInt)
            sqlParam(19).Direction = ParameterDirection.Input
            sqlParam(19).Value = userId

            ' No size is given for @City, so SqlClient works out the length from the value at
            ' execution time.
            sqlParam(20) = New SqlClient.SqlParameter("@City", SqlDbType.NVarChar)
            sqlParam(20).Direction = ParameterDirection.Input
            sqlParam(20).Value = obj.City

            ' The procedure must return at least one row with an "id" column; an empty result
            ' makes Rows(0) throw. For example, a returned id of 42 comes back to the caller as
            ' 42L.
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "save_Supplier", sqlParam)
            Return CLng(ds.Tables(0).Rows(0).Item("id"))
        End Function

        Public Shared Sub delete(SupplierID As Int64)
            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.BigInt)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierID
            ' Deletes straight away, without consulting countInUse; any database error, such as a
            ' rejected delete, goes to the caller.
            SqlHelper.ExecuteNonQuery(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "delete from [Supplier] where SupplierID=@SupplierID", sqlParam)
        End Sub

        ''' <summary>
        ''' The number of assets and labourers that belong to the supplier.
        ''' </summary>
        Public Shared Function countInUse(SupplierID As Int64) As Integer
            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@SupplierID", SqlDbType.BigInt)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = SupplierID
            ' Both counts run in one statement and are added into one column named sl; for
            ' example, 2 assets and 3 labourers give 5, and a supplier with neither gives 0.
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.Text, "select (select count(*) from Asset where SupplierID=@SupplierID) + (select count(*) from Labourer where SupplierID=@SupplierID) as sl", sqlParam)
            Return CInt(ds.Tables(0).Rows(0)("sl"))
        End Function

        ''' <summary>
        ''' Each row from the procedure becomes a Supplier; an item with no suppliers gives an empty
        ''' list.
        ''' </summary>
        Public Shared Function SelectAll_ByInventoryItemID(InventoryItemID As Integer) As List(Of Supplier)
            Dim sqlParam(0) As SqlClient.SqlParameter
            sqlParam(0) = New SqlClient.SqlParameter("@InventoryItemID", SqlDbType.Int, 0)
            sqlParam(0).Direction = ParameterDirection.Input
            sqlParam(0).Value = InventoryItemID

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString, CommandType.StoredProcedure, "CSP__Supplier_SelectAll_ByInventoryItemID", sqlParam)
            Dim lst As New List(Of Supplier)
            For Each row As DataRow In ds.Tables(0).Rows
                lst.Add(New Supplier(row))
            Next
            Return lst
        End Function
    End Class

End Namespace
