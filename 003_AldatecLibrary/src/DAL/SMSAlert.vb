' Stores and fetches records of SMS alerts sent for bookings through the SMSAlert_* stored
' procedures, with the same shape as PaymentType. Shared methods build SqlParameter arrays and
' call SqlHelper with Utils.ConnectionString. Rows come back as a raw DataSet, as a list, or as
' one instance built by the DataRow constructor. Failure surfaces as Nothing or -1. Most methods
' write the exception to Trace.TraceError, while SelectAllAsListSMSAlert and DeleteSMSAlert return
' without recording it.
Imports System.Collections.Generic
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.Data

Namespace DAL

    ''' <summary>
    ''' Maps one row of the SMSAlert stored procedures, recording a booking, when the alert was
    ''' sent, and who sent it. Methods here catch exceptions rather than throw them.
    ''' </summary>
    Public Class SMSAlert

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets all five properties from the arguments with no database access and no validation.
        ''' </summary>
        Public Sub New(SMSAlertID As Integer, BookingID As Integer, DateSent As DateTime, SentBy As Integer, UpdateVer As Byte())
            Me.SMSAlertID = SMSAlertID
            Me.BookingID = BookingID
            Me.DateSent = DateSent
            Me.SentBy = SentBy
            Me.UpdateVer = UpdateVer
        End Sub

        ''' <summary>
        ''' Reads the columns by name. An absent column throws ArgumentException, and a DBNull in
        ''' any of them throws InvalidCastException, which the calling select method turns into
        ''' Nothing.
        ''' </summary>
        Public Sub New(Data As DataRow)
            Me.SMSAlertID = Data("SMSAlertID")
            Me.BookingID = Data("BookingID")
            Me.DateSent = Data("DateSent")
            Me.SentBy = Data("SentBy")
            Me.UpdateVer = Data("UpdateVer")
        End Sub

        ''' <summary>
        ''' Passes the DataSet through as the procedure produced it, with no check on how many
        ''' tables or rows it holds.
        ''' </summary>
        Public Shared Function SelectAllSMSAlert() As DataSet

            Try
                ' Any failure returns Nothing, and the exception is written to the trace.
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SMSAlert_SelectAll", Nothing)
                Return ds
            Catch ex As Exception
                System.Diagnostics.Trace.TraceError(ex.ToString())
            End Try
            Return Nothing
        End Function

        Public Shared Function SelectAllAsListSMSAlert() As List(Of SMSAlert)
            Dim ReturnList As New List(Of SMSAlert)

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SMSAlert_SelectAll", Nothing)
                ' An empty first table yields an empty list. A DataSet without tables, or any row
                ' that fails to convert, makes the whole call fall through to Nothing, discarding
                ' rows already added.
                For Each r As DataRow In ds.Tables(0).Rows
                    ReturnList.Add(New SMSAlert(r))
                Next
                Return ReturnList
            Catch ex As Exception

            End Try
            ' Reached only after an exception, which is dropped without a trace entry, unlike
            ' SelectAllSMSAlert.
            Return Nothing
        End Function

        Public Shared Function SelectSMSAlert(SMSAlertID As Integer) As SMSAlert

            ' The Int size of 0 is ignored. This setup sits outside the Try, so only the query and
            ' the row mapping are guarded.
            Dim params(0) As SqlParameter
            params(0) = New SqlParameter("@SMSAlertID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = SMSAlertID

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "SMSAlert_Select", params)
                ' No match and a traced error both return Nothing, so callers cannot tell them
                ' apart. Only the first row is used.
                If ds Is Nothing Then Return Nothing
                If ds.Tables.Count < 1 Then Return Nothing
                If ds.Tables(0).Rows.Count < 1 Then Return Nothing
                Return New SMSAlert(ds.Tables(0).Rows(0))
            Catch ex As Exception
                System.Diagnostics.Trace.TraceError(ex.ToString())
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' 0 means no exception was raised and -1 means one was traced. The scalar result is
        ''' ignored.
        ''' </summary>
        Public Shared Function UpdateSMSAlert(SMSAlertID As Integer, BookingID As Integer, DateSent As DateTime, SentBy As Integer, UpdateVer As Byte()) As Integer
            Dim params(4) As SqlParameter
            params(0) = New SqlParameter("@SMSAlertID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = SMSAlertID

            ' SqlClient binds stored-procedure parameters by name, so the @ names must match the
            ' procedure's arguments, whatever their order in the array.
            params(1) = New SqlParameter("@BookingID", SqlDbType.Int, 0)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = BookingID


            params(2) = New SqlParameter("@DateSent", SqlDbType.DateTime, 0)
            params(2).Direction = ParameterDirection.Input
            params(2).Value = DateSent


            params(3) = New SqlParameter("@SentBy", SqlDbType.Int, 0)
            params(3).Direction = ParameterDirection.Input
            params(3).Value = SentBy


            ' Timestamp is the 8-byte rowversion type. The caller's bytes are sent as input only,
            ' and nothing is read back after the update.
            params(4) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            params(4).Direction = ParameterDirection.Input
            params(4).Value = UpdateVer


            Try
                SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "SMSAlert_Update", params)
                Return 0
            Catch ex As Exception
                System.Diagnostics.Trace.TraceError(ex.ToString())
            End Try
            Return -1 'indicates failure
        End Function


        ''' <summary>
        ''' Sends only the key and the version bytes. It returns 0 when ExecuteScalar raises
        ''' nothing, whether or not a row was removed.
        ''' </summary>
        Public Shared Function DeleteSMSAlert(SMSAlertID As Integer, UpdateVer As Byte()) As Integer

            Dim params(1) As SqlParameter

            params(0) = New SqlParameter("@SMSAlertID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = SMSAlertID


            params(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = UpdateVer


            Try
                SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "SMSAlert_Delete", params)
                Return 0
            Catch ex As Exception

            End Try
            ' Reached only after an exception, which is not traced here. The -1 is therefore the
            ' only sign of the failure.
            Return -1 'indicates failure
        End Function


        ''' <summary>
        ''' BookingID, DateSent and SentBy are input only. UpdateVer and SMSAlertID travel both
        ''' ways, and their incoming values are sent as the input half.
        ''' </summary>
        Public Shared Function InsertSMSAlert(BookingID As Integer, DateSent As DateTime, SentBy As Integer, ByRef UpdateVer As Byte(), ByRef SMSAlertID As Integer) As Integer
            Dim params(4) As SqlParameter

            params(0) = New SqlParameter("@BookingID", SqlDbType.Int, 0)
            params(0).Direction = ParameterDirection.Input
            params(0).Value = BookingID


            params(1) = New SqlParameter("@DateSent", SqlDbType.DateTime, 0)
            params(1).Direction = ParameterDirection.Input
            params(1).Value = DateSent

            params(2) = New SqlParameter("@SentBy", SqlDbType.Int, 0)
            params(2).Direction = ParameterDirection.Input
            params(2).Value = SentBy


            params(3) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            params(3).Direction = ParameterDirection.InputOutput
            params(3).Value = UpdateVer


            params(4) = New SqlParameter("@SMSAlertID", SqlDbType.Int, 0)
            params(4).Direction = ParameterDirection.InputOutput
            params(4).Value = SMSAlertID


            Try
                SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "SMSAlert_Insert", params)
                ' These copies happen only after a successful call, so on an exception the
                ' caller's UpdateVer and SMSAlertID are left as they were. For example, a call
                ' with SMSAlertID 0 ends with the caller's variable holding whatever the procedure
                ' put in @SMSAlertID.
                UpdateVer = params(3).Value
                SMSAlertID = params(4).Value
                Return 0
            Catch ex As Exception
                System.Diagnostics.Trace.TraceError(ex.ToString())
            End Try
            Return -1 'indicate error
        End Function

        Public Property SMSAlertID() As Integer
            Get
                Return m_SMSAlertID
            End Get
            Set(value As Integer)
                m_SMSAlertID = value
            End Set
        End Property
        ''' <summary>
        ''' Initialising an Integer with Nothing gives 0, so a new instance from the parameterless
        ''' constructor has SMSAlertID 0, and BookingID and SentBy are 0 as well.
        ''' </summary>
        Private m_SMSAlertID As Integer = Nothing

        Public Property BookingID() As Integer
            Get
                Return m_BookingID
            End Get
            Set(value As Integer)
                m_BookingID = value
            End Set
        End Property
        Private m_BookingID As Integer = Nothing
        Public Property DateSent() As DateTime
            Get
                Return m_DateSent
            End Get
            Set(value As DateTime)
                m_DateSent = value
            End Set
        End Property
        ''' <summary>
        ''' DateTime.MinValue is the default until a constructor or setter replaces it.
        ''' </summary>
        Private m_DateSent As DateTime = DateTime.MinValue
        Public Property SentBy() As Integer
            Get
                Return m_SentBy
            End Get
            Set(value As Integer)
                m_SentBy = value
            End Set
        End Property
        Private m_SentBy As Integer = Nothing
        Public Property UpdateVer() As Byte()
            Get
                Return m_UpdateVer
            End Get
            Set(value As Byte())
                m_UpdateVer = value
            End Set
        End Property
        ''' <summary>
        ''' Remains Nothing until a value constructor, the DataRow constructor or the setter assigns
        ''' the version bytes.
        ''' </summary>
        Private m_UpdateVer As Byte() = Nothing
    End Class

End Namespace
