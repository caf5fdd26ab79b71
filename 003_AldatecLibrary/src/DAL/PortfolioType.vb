' Maps rows of the PortfolioType table to objects and wraps its database commands in shared
' methods. Read methods run a stored procedure or SQL text through SqlHelper, then pass each
' returned DataRow to the DataRow constructor, which fills unset or null flags with defaults.
' Write methods build a SqlParameter array and call the PortfolioType_Update, PortfolioType_Delete
' or PortfolioType_Insert procedure. The insert returns the new key and row version through its
' ByRef arguments. Instances keep the UpdateVer bytes they were loaded with, so a caller can pass
' them back to the update and delete methods.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports System.ComponentModel.DataAnnotations
Imports System.Data
Namespace DAL
''' <summary>
''' Instances only carry values between the database and callers. Every database call is Shared and
''' takes plain arguments, not an instance, so a changed object is saved only when the caller passes
''' its properties back to UpdatePortfolioType.
''' </summary>
Public Class PortfolioType

#Region "Private Variables"
    ''' <summary>
    ''' Declared as Object because the DataRow constructor stores the raw cell value here. The
    ''' PortfolioTypeID property converts it to Integer when it is read.
    ''' </summary>
    Private m_PortfolioTypeID As Object
    Private m_TypeName As String
    Private m_UpdatedBy As Integer
    Private m_LastUpdated As DateTime
    ''' <summary>
    ''' Row version bytes read from the UpdateVer column. They are sent back as a Timestamp
    ''' parameter on update and delete, and replaced with the value the insert procedure returns.
    ''' </summary>
    Private m_UpdateVer As Byte()
    Private mAllowSupplier As Boolean
    Private mAllowOperator As Boolean
    Private mAllowAsset As Boolean
    Private mShowBroker As Boolean
    Private mDisplayOrder As Integer
    Private misActive As Boolean
    Private misExcludeFromAlert As Boolean
    Private mNotes As String
    Private mAllowCustomer As Boolean
#End Region


    ''' <summary>
    ''' Leaves every field at its type default, and PortfolioTypeID reads as 0 because Nothing
    ''' converts to 0.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its field unchanged, with no null or range checks, so Notes or
    ''' UpdateVer may be Nothing.
    ''' </summary>
    Public Sub New(ByVal PortfolioTypeID As Integer, ByVal TypeName As String, ByVal UpdatedBy As Integer, ByVal LastUpdated As DateTime, ByVal UpdateVer As Byte(), ByVal AllowSupplier As Boolean, ByVal AllowOperator As Boolean, ByVal AllowAsset As Boolean, ByVal DisplayOrder As Integer, ByVal ShowBroker As Boolean, ByVal isActive As Boolean, ByVal isExcludeFromAlert As Boolean, ByVal Notes As String, ByVal AllowCustomer As Boolean)
        mNotes = Notes
        m_PortfolioTypeID = PortfolioTypeID
        m_TypeName = TypeName
        m_UpdatedBy = UpdatedBy
        m_LastUpdated = LastUpdated
        m_UpdateVer = UpdateVer
        mAllowSupplier = AllowSupplier
        mAllowOperator = AllowOperator
        mAllowAsset = AllowAsset
        mAllowCustomer = AllowCustomer
        mDisplayOrder = DisplayOrder
        mShowBroker = ShowBroker
        misActive = isActive
        misExcludeFromAlert = isExcludeFromAlert
    End Sub
    ''' <summary>
    ''' PortfolioTypeID, TypeName, UpdatedBy, LastUpdated and UpdateVer are read without checks. The
    ''' row must have these columns, or the indexer throws. UpdatedBy and LastUpdated must also be
    ''' non-null, or the narrowing conversion throws. The flags and DisplayOrder fall back to False
    ''' or 0 when the cell is DBNull.
    ''' </summary>
    Public Sub New(ByVal Data As DataRow)
        m_PortfolioTypeID = Data("PortfolioTypeID")
        m_TypeName = Data("TypeName")
        m_UpdatedBy = Data("UpdatedBy")
        m_LastUpdated = Data("LastUpdated")
        m_UpdateVer = Data("UpdateVer")
        ' Each optional value is first set to its default and then overwritten only if the cell is
        ' not DBNull. A null AllowSupplier in the database therefore reads as False, not as an
        ' error.
        mAllowSupplier = False
        If Not DBNull.Value.Equals(Data("AllowSupplier")) Then
            mAllowSupplier = Data("AllowSupplier")
        End If
        mAllowOperator = False
        If Not DBNull.Value.Equals(Data("AllowOperator")) Then
            mAllowOperator = Data("AllowOperator")
        End If
        mAllowAsset = False
        If Not DBNull.Value.Equals(Data("AllowAsset")) Then
            mAllowAsset = Data("AllowAsset")
        End If
        mDisplayOrder = 0
        If Not DBNull.Value.Equals(Data("DisplayOrder")) Then
            mDisplayOrder = Data("DisplayOrder")
        End If
        mShowBroker = False
        If Not DBNull.Value.Equals(Data("ShowBroker")) Then
            mShowBroker = (Data("ShowBroker"))
        End If
        misActive = False
        If Not DBNull.Value.Equals(Data("isActive")) Then
            misActive = Data("isActive")
        End If
        misExcludeFromAlert = False
        If Not DBNull.Value.Equals(Data("isExcludeFromAlert")) Then
            misExcludeFromAlert = Data("isExcludeFromAlert")
        End If
        ' Notes and AllowCustomer also check that the column exists. A row from a query that omits
        ' them still loads, with "" and False.
        mNotes = ""
        If Data.Table.Columns.Contains("Notes") Then
            If Not DBNull.Value.Equals(Data("Notes")) Then
                mNotes = (Data("Notes").ToString())
            End If
        End If
        mAllowCustomer = False
        If Data.Table.Columns.Contains("AllowCustomer") Then
            If Not DBNull.Value.Equals(Data("AllowCustomer")) Then
                mAllowCustomer = Data("AllowCustomer")
            End If
        End If
    End Sub

 
    ''' <summary>
    ''' Changes only the displayOrder column of one row, matched by key. The key is bound as BigInt
    ''' from a Long. If no row matches, the statement changes nothing and raises no error here.
    ''' </summary>
    Public Shared Sub UpdateOrd(displayOrder As Integer, id As Long)
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@Id", SqlDbType.BigInt)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = id
        params(1) = New SqlParameter("@displayOrder", SqlDbType.Int)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = displayOrder

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "update PortfolioType set displayOrder=@displayOrder where PortfolioTypeID=@Id", params)
    End Sub
    ''' <summary>
    ''' Returns the procedure's DataSet as is, with no error handling, so any failure reaches the
    ''' caller.
    ''' </summary>
    Public Shared Function SelectAllPortfolioType() As DataSet
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "PortfolioType_SelectAll")
        Return ds
    End Function

    ''' <summary>
    ''' Returns Nothing in two cases: the procedure gives no rows, or any exception is thrown during
    ''' the query or while building rows. Otherwise it returns one object per row in the order the
    ''' procedure returns them. Callers must check for Nothing, not for an empty list.
    ''' </summary>
    Public Shared Function SelectAllAsListPortfolioType() As List(Of PortfolioType)
        Dim myList As List(Of PortfolioType) = New List(Of PortfolioType)

        Try
            Using ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "PortfolioType_SelectAll")

                ' A missing DataSet, missing table or zero rows all give Nothing rather than an
                ' empty list.
                If ds Is Nothing OrElse ds.Tables.Count < 1 OrElse ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                End If

                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim obj = New PortfolioType(dr)

                    myList.Add(obj)

                Next
            End Using

            Return myList

        Catch ex As Exception
        End Try

        ' Reached only when the Try block threw, because every path inside it returns.
        Return Nothing

    End Function
    ''' <summary>
    ''' Same pattern as SelectAllAsListPortfolioType, but uses inline SQL to keep only rows with
    ''' AllowSupplier = 1, sorted by DisplayOrder ascending. A null AllowSupplier does not equal 1,
    ''' so those rows are left out.
    ''' </summary>
    Public Shared Function SelectAllAsListPortfolioType_Supplier() As List(Of PortfolioType)
        Dim myList As List(Of PortfolioType) = New List(Of PortfolioType)

        Try
            Using ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from PortfolioType where AllowSupplier=1 order by DisplayOrder")

                If ds Is Nothing OrElse ds.Tables.Count < 1 OrElse ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                End If

                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim obj = New PortfolioType(dr)

                    myList.Add(obj)

                Next
            End Using

            Return myList

        Catch ex As Exception
        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Same as the supplier list, filtered on AllowCustomer = 1 and sorted by DisplayOrder. It
    ''' returns Nothing when no rows match or any error occurs.
    ''' </summary>
    Public Shared Function SelectAllAsListPortfolioType_Customer() As List(Of PortfolioType)
        Dim myList As List(Of PortfolioType) = New List(Of PortfolioType)

        Try
            Using ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from PortfolioType where AllowCustomer=1 order by DisplayOrder")

                If ds Is Nothing OrElse ds.Tables.Count < 1 OrElse ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                End If

                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim obj = New PortfolioType(dr)

                    myList.Add(obj)

                Next
            End Using

            Return myList

        Catch ex As Exception
        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Filters on AllowOperator = 1 and sorts by DisplayOrder. There is no row-count test here, so
    ''' zero matching rows give an empty list, not Nothing. Nothing is returned only when an
    ''' exception is caught.
    ''' </summary>
    Public Shared Function SelectAllAsListPortfolioType_Operator() As List(Of PortfolioType)
        Dim myList As List(Of PortfolioType) = New List(Of PortfolioType)

        Try
            Using ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from PortfolioType where AllowOperator=1 order by DisplayOrder")

                ' If ds is Nothing or has no table, this line throws. The catch below then turns
                ' that into a Nothing result.
                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim obj = New PortfolioType(dr)

                    myList.Add(obj)

                Next
            End Using

            Return myList

        Catch ex As Exception
        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Filters on AllowAsset = 1 and sorts by DisplayOrder. As with the operator list, no matches
    ''' give an empty list, and any exception gives Nothing.
    ''' </summary>
    Public Shared Function SelectAllAsListPortfolioType_Asset() As List(Of PortfolioType)
        Dim myList As List(Of PortfolioType) = New List(Of PortfolioType)

        Try
            Using ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from PortfolioType where AllowAsset=1 order by DisplayOrder")

                For Each dr As DataRow In ds.Tables(0).Rows
                    Dim obj = New PortfolioType(dr)

                    myList.Add(obj)

                Next
            End Using

            Return myList

        Catch ex As Exception
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Runs PortfolioType_Select with the key and builds an object from the first row only. Not
    ''' found and any exception both return Nothing, so the two cases cannot be told apart.
    ''' </summary>
    Public Shared Function SelectPortfolioType(ByVal PortfolioTypeID As Integer) As PortfolioType
        Dim pm(0) As SqlParameter

        pm(0) = New SqlParameter("@PortfolioTypeID", SqlDbType.Int, 4)
        pm(0).Direction = ParameterDirection.Input
        pm(0).Value = PortfolioTypeID

        Try
            Using ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "PortfolioType_Select", pm)
                If ds Is Nothing OrElse ds.Tables.Count < 1 OrElse ds.Tables(0).Rows.Count < 1 Then
                    Return Nothing
                End If

                ' Extra rows after the first are ignored.
                Return New PortfolioType(ds.Tables(0).Rows(0))
            End Using

        Catch ex As Exception
        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' Sends all fourteen values to PortfolioType_Update and returns 0 once the call completes. Any
    ''' database error is rethrown, so the result never signals failure; only an exception does.
    ''' </summary>
    Public Shared Function UpdatePortfolioType(ByVal PortfolioTypeID As Integer, ByVal TypeName As String, ByVal UpdatedBy As Integer, ByVal LastUpdated As DateTime, ByVal UpdateVer As Byte(), ByVal AllowSupplier As Boolean, ByVal AllowOperator As Boolean, ByVal AllowAsset As Boolean, ByVal DisplayOrder As Integer, ByVal ShowBroker As Boolean, ByVal isActive As Boolean, ByVal isExcludeFromAlert As Boolean, ByVal Notes As String, ByVal AllowCustomer As Boolean) As Integer
        Dim pm(13) As SqlParameter

        pm(0) = New SqlParameter("@PortfolioTypeID", SqlDbType.Int, 4)
        pm(0).Direction = ParameterDirection.Input
        pm(0).Value = PortfolioTypeID

        pm(1) = New SqlParameter("@TypeName", SqlDbType.NVarChar, 255)
        pm(1).Direction = ParameterDirection.Input
        pm(1).Value = TypeName

        pm(2) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 4)
        pm(2).Direction = ParameterDirection.Input
        pm(2).Value = UpdatedBy

        pm(3) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 8)
        pm(3).Direction = ParameterDirection.Input
        pm(3).Value = LastUpdated

        ' The row version travels as a Timestamp parameter holding the bytes the caller read
        ' earlier, for example from the UpdateVer property.
        pm(4) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        pm(4).Direction = ParameterDirection.Input
        pm(4).Value = UpdateVer

        pm(5) = New SqlParameter("@AllowSupplier", SqlDbType.Bit)
        pm(5).Direction = ParameterDirection.Input
        pm(5).Value = AllowSupplier

        pm(6) = New SqlParameter("@AllowOperator", SqlDbType.Bit)
        pm(6).Direction = ParameterDirection.Input
        pm(6).Value = AllowOperator

        pm(7) = New SqlParameter("@AllowAsset", SqlDbType.Bit)
        pm(7).Direction = ParameterDirection.Input
        pm(7).Value = AllowAsset

        pm(8) = New SqlParameter("@DisplayOrder", SqlDbType.Int)
        pm(8).Direction = ParameterDirection.Input
        pm(8).Value = DisplayOrder

        pm(9) = New SqlParameter("@ShowBroker", SqlDbType.Bit)
        pm(9).Direction = ParameterDirection.Input
        pm(9).Value = ShowBroker

        pm(10) = New SqlParameter("@isActive", SqlDbType.Bit)
        pm(10).Direction = ParameterDirection.Input
        pm(10).Value = isActive

        pm(11) = New SqlParameter("@isExcludeFromAlert", SqlDbType.Bit)
        pm(11).Direction = ParameterDirection.Input
        pm(11).Value = isExcludeFromAlert

        ' Sent as VarChar limited to 1000 characters, while TypeName goes as NVarChar of up to
        ' 255.
        pm(12) = New SqlParameter("@Notes", SqlDbType.VarChar, 1000)
        pm(12).Direction = ParameterDirection.Input
        pm(12).Value = Notes

        pm(13) = New SqlParameter("@AllowCustomer", SqlDbType.Bit)
        pm(13).Direction = ParameterDirection.Input
        pm(13).Value = AllowCustomer

        Try
            ' ExecuteScalar is used, but the scalar it returns is discarded. Only completion or an
            ' exception matters.
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "PortfolioType_Update", pm)
            Return 0
        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Calls PortfolioType_Delete with the key and the caller's row version bytes. It returns 0
    ''' when the call completes and rethrows any error.
    ''' </summary>
    Public Shared Function DeletePortfolioType(ByVal PortfolioTypeID As Integer, ByVal UpdateVer As Byte()) As Integer
        Dim pm(1) As SqlParameter

        pm(0) = New SqlParameter("@PortfolioTypeID", SqlDbType.Int, 4)
        pm(0).Direction = ParameterDirection.Input
        pm(0).Value = PortfolioTypeID

        pm(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        pm(1).Direction = ParameterDirection.Input
        pm(1).Value = UpdateVer

        Try
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "PortfolioType_Delete", pm)
            Return 0
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Unlike update, this takes UpdateVer and PortfolioTypeID ByRef. Their incoming values are
    ''' sent in, and after the procedure runs both are overwritten with what it wrote back to the
    ''' parameters.
    ''' </summary>
    Public Shared Function InsertPortfolioType(ByVal TypeName As String, ByVal UpdatedBy As Integer, ByVal LastUpdated As DateTime, ByRef UpdateVer As Byte(), ByRef PortfolioTypeID As Integer, ByVal AllowSupplier As Boolean, ByVal AllowOperator As Boolean, ByVal AllowAsset As Boolean, ByVal DisplayOrder As Integer, ByVal ShowBroker As Boolean, ByVal isActive As Boolean, ByVal isExcludeFromAlert As Boolean, ByVal Notes As String, ByVal AllowCustomer As Boolean) As Integer
        Dim pm(13) As SqlParameter

        pm(0) = New SqlParameter("@TypeName", SqlDbType.NVarChar, 255)
        pm(0).Direction = ParameterDirection.Input
        pm(0).Value = TypeName

        pm(1) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 4)
        pm(1).Direction = ParameterDirection.Input
        pm(1).Value = UpdatedBy

        pm(2) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 8)
        pm(2).Direction = ParameterDirection.Input
        pm(2).Value = LastUpdated

        pm(3) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        ' InputOutput is needed so that pm(3).Value holds the procedure's output after execution.
        ' With Input only, the value read back below would still be the caller's original.
        pm(3).Direction = ParameterDirection.InputOutput
        pm(3).Value = UpdateVer

        pm(4) = New SqlParameter("@PortfolioTypeID", SqlDbType.Int, 4)
        pm(4).Direction = ParameterDirection.InputOutput
        pm(4).Value = PortfolioTypeID

        pm(5) = New SqlParameter("@AllowSupplier", SqlDbType.Bit)
        pm(5).Direction = ParameterDirection.Input
        pm(5).Value = AllowSupplier

        pm(6) = New SqlParameter("@AllowOperator", SqlDbType.Bit)
        pm(6).Direction = ParameterDirection.Input
        pm(6).Value = AllowOperator

        pm(7) = New SqlParameter("@AllowAsset", SqlDbType.Bit)
        pm(7).Direction = ParameterDirection.Input
        pm(7).Value = AllowAsset

        pm(8) = New SqlParameter("@DisplayOrder", SqlDbType.Int)
        pm(8).Direction = ParameterDirection.Input
        pm(8).Value = DisplayOrder

        pm(9) = New SqlParameter("@ShowBroker", SqlDbType.Bit)
        pm(9).Direction = ParameterDirection.Input
        pm(9).Value = ShowBroker

        pm(10) = New SqlParameter("@IsActive", SqlDbType.Bit)
        pm(10).Direction = ParameterDirection.Input
        pm(10).Value = isActive

        pm(11) = New SqlParameter("@isExcludeFromAlert", SqlDbType.Bit)
        pm(11).Direction = ParameterDirection.Input
        pm(11).Value = isExcludeFromAlert
        pm(12) = New SqlParameter("@Notes", SqlDbType.VarChar, 1000)
        pm(12).Direction = ParameterDirection.Input
        pm(12).Value = Notes
        pm(13) = New SqlParameter("@AllowCustomer", SqlDbType.Bit)
        pm(13).Direction = ParameterDirection.Input
        pm(13).Value = AllowCustomer
        Try
            ' The output parameters are only filled once execution finishes, so they are read
            ' after this call and never before.
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "PortfolioType_Insert", pm)

            ' These assignments change the caller's variables through ByRef. For example, a caller
            ' passing PortfolioTypeID = 0 gets back whatever key the procedure set in
            ' @PortfolioTypeID.
            UpdateVer = pm(3).Value
            PortfolioTypeID = pm(4).Value
            Return 0

        Catch ex As Exception
            Throw ex

        End Try

    End Function
#Region "public Properties"
    Public Property Notes() As String
        Set(ByVal value As String)
            mNotes = value
        End Set
        Get
            Return mNotes
        End Get
    End Property
    Public Property DisplayOrder() As Integer
        Set(ByVal value As Integer)
            mDisplayOrder = value
        End Set
        Get
            Return mDisplayOrder
        End Get
    End Property
    ''' <summary>
    ''' The setter stores an Integer in the Object field. The getter narrows whatever is stored back
    ''' to Integer, including a raw DataRow cell, which would throw if the cell were DBNull.
    ''' </summary>
    Public Property PortfolioTypeID() As Integer
        Set(ByVal value As Integer)
            m_PortfolioTypeID = value
        End Set
        Get
            Return m_PortfolioTypeID
        End Get
    End Property

    Public Property TypeName() As String
        Set(ByVal value As String)
            m_TypeName = value
        End Set
        Get
            Return m_TypeName
        End Get
    End Property

    Public Property UpdatedBy() As Integer
        Set(ByVal value As Integer)
            m_UpdatedBy = value
        End Set
        Get
            Return m_UpdatedBy
        End Get
    End Property

    Public Property LastUpdated() As DateTime
        Set(ByVal value As DateTime)
            m_LastUpdated = value
        End Set
        Get
            Return m_LastUpdated
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored array itself, so a caller that changes its bytes also changes this
    ''' object's row version.
    ''' </summary>
    Public Property UpdateVer() As Byte()
        Set(ByVal value As Byte())
            m_UpdateVer = value
        End Set
        Get
            Return m_UpdateVer
        End Get
    End Property

    Public Property AllowSupplier() As Boolean
        Set(ByVal value As Boolean)
            mAllowSupplier = value
        End Set
        Get
            Return mAllowSupplier
        End Get
    End Property

    Public Property AllowOperator() As Boolean
        Set(ByVal value As Boolean)
            mAllowOperator = value
        End Set
        Get
            Return mAllowOperator
        End Get
    End Property

    Public Property AllowAsset() As Boolean
        Set(ByVal value As Boolean)
            mAllowAsset = value
        End Set
        Get
            Return mAllowAsset
        End Get
    End Property

    Public Property AllowCustomer() As Boolean
        Set(ByVal value As Boolean)
            mAllowCustomer = value
        End Set
        Get
            Return mAllowCustomer
        End Get
    End Property
    Public Property ShowBroker() As Boolean
        Set(ByVal value As Boolean)
            mShowBroker = value
        End Set
        Get
            Return mShowBroker
        End Get
    End Property
    ''' <summary>
    ''' Defaults to False when the isActive cell is DBNull.
    ''' </summary>
    Public Property isActive() As Boolean
        Set(ByVal value As Boolean)
            misActive = value
        End Set
        Get
            Return misActive
        End Get
    End Property

    Public Property isExcludeFromAlert() As Boolean
        Set(ByVal value As Boolean)
            misExcludeFromAlert = value
        End Set
        Get
            Return misExcludeFromAlert
        End Get
    End Property
#End Region


End Class
End Namespace
