' Reads and writes payment-type rows through the PaymentType_* stored procedures and holds one row
' as an instance. Shared methods build SqlParameter arrays whose names match the procedure
' arguments, then run them through SqlHelper against Utils.ConnectionString. Instances are filled
' either from plain values or from a DataRow returned by the select procedures. Each shared method
' catches its own exceptions, logs the message and stack trace through LogError.Write, and reports
' failure as Nothing or -1. Update and delete take the UpdateVer bytes that a select or an insert
' hands back.
Imports System.Collections.Generic
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.Data
Imports Aldatec.Library.Errors

Namespace DAL

    Public Class PaymentType

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets all five properties from the arguments without validating them or touching the
        ''' database.
        ''' </summary>
        Public Sub New(PaymentTypeID As Integer, PaymentName As String, LastUpdated As DateTime, UpdatedBy As Integer, UpdateVer As Byte())
            Me.PaymentTypeID = PaymentTypeID
            Me.PaymentName = PaymentName
            Me.LastUpdated = LastUpdated
            Me.UpdatedBy = UpdatedBy
            Me.UpdateVer = UpdateVer
        End Sub

        ''' <summary>
        ''' Copies the five columns by name. A missing column makes the indexer throw
        ''' ArgumentException, and a DBNull in any column throws InvalidCastException on assignment.
        ''' The select methods catch both and return Nothing.
        ''' </summary>
        Public Sub New(Data As DataRow)
            Me.PaymentTypeID = Data("PaymentTypeID")
            Me.PaymentName = Data("PaymentName")
            Me.LastUpdated = Data("LastUpdated")
            Me.UpdatedBy = Data("UpdatedBy")
            Me.UpdateVer = Data("UpdateVer")
        End Sub

        ''' <summary>
        ''' Returns the DataSet exactly as the procedure produced it, without checking how many
        ''' tables it holds. It returns Nothing only after an exception has been logged.
        ''' </summary>
        Public Shared Function SelectAllPaymentType() As DataSet

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "PaymentType_SelectAll", Nothing)
                Return ds
            Catch ex As Exception
                LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            End Try
            Return Nothing
        End Function

        Public Shared Function SelectAllAsListPaymentType() As List(Of PaymentType)
            Dim ReturnList As New List(Of PaymentType)

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "PaymentType_SelectAll", Nothing)
                ' An empty first table gives an empty list, but a DataSet with no tables makes
                ' Tables(0) throw, so the result is Nothing. A single row that fails to convert
                ' also discards the rows already added, so Nothing and an empty list mean
                ' different things.
                For Each r As DataRow In ds.Tables(0).Rows
                    ReturnList.Add(New PaymentType(r))
                Next
                Return ReturnList
            Catch ex As Exception
                LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            End Try
            Return Nothing
        End Function

        Public Shared Function SelectPaymentType(PaymentTypeID As Integer) As PaymentType

            ' For an Int parameter the size argument of 0 is ignored. The parameter is built
            ' outside the Try, so only the database call and the row mapping are guarded.
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@PaymentTypeID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = PaymentTypeID

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "PaymentType_Select", params)
                ' Three guards each return Nothing, for no DataSet, no table and no rows, so a
                ' missing ID looks the same as a logged failure. When the procedure returns
                ' several rows, all but the first are ignored.
                If ds Is Nothing Then Return Nothing
                If ds.Tables.Count < 1 Then Return Nothing
                If ds.Tables(0).Rows.Count < 1 Then Return Nothing
                Return New PaymentType(ds.Tables(0).Rows(0))
            Catch ex As Exception
                LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns 0 when the procedure raised no error. The scalar result is discarded, so a call
        ''' that changes no rows still returns 0. Returns -1 after logging an exception.
        ''' </summary>
        Public Shared Function UpdatePaymentType(PaymentTypeID As Integer, PaymentName As String, LastUpdated As DateTime, UpdatedBy As Integer, UpdateVer As Byte()) As Integer
            Dim params(4) As SqlParameter
            params(0) = New SqlParameter("@PaymentTypeID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = PaymentTypeID

            ' With size 50, SqlParameter sends at most 50 characters. A 60-character name
            ' therefore reaches the procedure as its first 50 characters rather than being
            ' rejected.
            params(1) = New SqlParameter("@PaymentName", SqlDbType.VarChar, 50)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = PaymentName


            params(2) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
            params(2).Direction = ParameterDirection.Input
            params(2).Value = LastUpdated


            params(3) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
            params(3).Direction = ParameterDirection.Input
            params(3).Value = UpdatedBy


            ' Timestamp is SQL Server's 8-byte rowversion type. The bytes come from the caller
            ' unchanged and are sent as input only.
            params(4) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            params(4).Direction = ParameterDirection.Input
            params(4).Value = UpdateVer


            Try
                SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "PaymentType_Update", params)
                Return 0
            Catch ex As Exception
                LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            End Try
            Return -1 'indicates failure
        End Function


        ''' <summary>
        ''' Sends only the key and the version bytes. The return codes match UpdatePaymentType: 0
        ''' when no exception occurs, and -1 after one is logged.
        ''' </summary>
        Public Shared Function DeletePaymentType(PaymentTypeID As Integer, UpdateVer As Byte()) As Integer

            Dim params(1) As SqlParameter

            params(0) = New SqlParameter("@PaymentTypeID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = PaymentTypeID


            params(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = UpdateVer


            Try
                SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "PaymentType_Delete", params)
                Return 0
            Catch ex As Exception
                LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            End Try
            Return -1 'indicates failure
        End Function


        ''' <summary>
        ''' The two values passed in by reference form the input half of the InputOutput parameters.
        ''' After the call, both are overwritten with whatever the procedure left in those
        ''' parameters.
        ''' </summary>
        Public Shared Function InsertPaymentType(PaymentName As String, LastUpdated As DateTime, UpdatedBy As Integer, ByRef UpdateVer As Byte(), ByRef PaymentTypeID As Integer) As Integer
            Dim params(4) As SqlParameter

            params(0) = New SqlParameter("@PaymentName", SqlDbType.VarChar, 50)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = PaymentName


            params(1) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = LastUpdated

            params(2) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
            params(2).Direction = ParameterDirection.Input
            params(2).Value = UpdatedBy


            params(3) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            params(3).Direction = ParameterDirection.InputOutput
            params(3).Value = UpdateVer


            params(4) = New SqlParameter("@PaymentTypeID", SqlDbType.Int, 0)
            params(4).Direction = ParameterDirection.InputOutput
            params(4).Value = PaymentTypeID


            Try
                SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "PaymentType_Insert", params)
                ' These copies run only once ExecuteScalar has returned, so on an exception both
                ' ByRef arguments keep the caller's values. For example, a call with PaymentTypeID
                ' 0 leaves the caller's variable holding the @PaymentTypeID value the procedure
                ' set.
                UpdateVer = params(3).Value
                PaymentTypeID = params(4).Value
                Return 0
            Catch ex As Exception
                LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
            End Try
            Return -1 'indicate error
        End Function

        Public Property PaymentTypeID() As Integer
            Get
                Return m_PaymentTypeID
            End Get
            Set(value As Integer)
                m_PaymentTypeID = value
            End Set
        End Property
        ''' <summary>
        ''' Initialising an Integer with Nothing gives 0, so an instance from the parameterless
        ''' constructor reports ID 0 and UpdatedBy 0.
        ''' </summary>
        Private m_PaymentTypeID As Integer = Nothing

        Public Property PaymentName() As String
            Get
                Return m_PaymentName
            End Get
            Set(value As String)
                m_PaymentName = value
            End Set
        End Property
        Private m_PaymentName As String = ""
        Public Property LastUpdated() As DateTime
            Get
                Return m_LastUpdated
            End Get
            Set(value As DateTime)
                m_LastUpdated = value
            End Set
        End Property
        Private m_LastUpdated As DateTime = DateTime.MinValue
        Public Property UpdatedBy() As Integer
            Get
                Return m_UpdatedBy
            End Get
            Set(value As Integer)
                m_UpdatedBy = value
            End Set
        End Property
        Private m_UpdatedBy As Integer = Nothing
        Public Property UpdateVer() As Byte()
            Get
                Return m_UpdateVer
            End Get
            Set(value As Byte())
                m_UpdateVer = value
            End Set
        End Property
        ''' <summary>
        ''' Stays Nothing until one of the value constructors or the property setter assigns it.
        ''' </summary>
        Private m_UpdateVer As Byte() = Nothing
    End Class

End Namespace
