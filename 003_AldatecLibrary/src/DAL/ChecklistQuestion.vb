' Wraps the ChecklistQuestion_* stored procedures, which it calls through SqlHelper on the shared
' ConnectionString, and holds one row of results as an object. The read methods return a raw
' DataSet, a list, or a single instance, and each row becomes an instance through the DataRow
' constructor. The write methods return 0 when the procedure raises no error and -1 after logging
' the exception with LogError.Write, so callers branch on the number and never see the exception.
' UpdateVer is the 8-byte timestamp read with a row and passed back with its id on update and
' delete; insert hands the new id and timestamp back through ByRef arguments.
Imports Microsoft.ApplicationBlocks
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Imports System.Data
Imports Aldatec.Library.Errors

Namespace DAL


Public Class ChecklistQuestion
    ''' <summary>
    ''' Field defaults describe an unsaved question: id 0, empty text, no version, until an insert
    ''' or the DataRow constructor fills them.
    ''' </summary>
    Private m_ChecklistQuestionID As Integer = 0
    Private m_Question As String = ""
    Private m_UpdatedBy As Integer = 0
    Private m_LastUpdated As Date = Nothing
    ''' <summary>
    ''' Raw 8-byte timestamp taken from the UpdateVer column; Nothing for an instance built with the
    ''' parameterless constructor.
    ''' </summary>
    Private m_UpdateVer As Byte() = Nothing

    ''' <summary>
    ''' Any exception is logged with its message and stack trace and the method returns Nothing, so
    ''' callers must test the result for Nothing before using it.
    ''' </summary>
    Public Shared Function SelectAllChecklistQuestion() As DataSet
        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ChecklistQuestion_SelectAll", Nothing)
            Return ds
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Each row of the first table becomes an instance; an empty table yields an empty list, but
    ''' any failure, including a bad value in a single row, logs and returns Nothing rather than a
    ''' partial list.
    ''' </summary>
    Public Shared Function SelectAllAsListChecklistQuestion() As List(Of ChecklistQuestion)
        Dim result As New List(Of ChecklistQuestion)
        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ChecklistQuestion_SelectAll", Nothing)
            For Each Data As DataRow In ds.Tables(0).Rows
                result.Add(New ChecklistQuestion(Data))
            Next
            Return result
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing covers four cases: no DataSet, no table, no row, or a logged exception; if the
    ''' procedure returns several rows, only the first is used.
    ''' </summary>
    Public Shared Function SelectChecklistQuestion(ByVal ChecklistQuestionID As Integer) As ChecklistQuestion
        Dim arParams(0) As SqlParameter
        arParams(0) = New SqlParameter("@ChecklistQuestionID", SqlDbType.Int, 0)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = ChecklistQuestionID
        Try
            Dim ds As DataSet
            ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ChecklistQuestion_Select", arParams)
            If ds Is Nothing Then Return Nothing
            If ds.Tables.Count < 1 Then Return Nothing
            If ds.Tables(0).Rows.Count < 1 Then Return Nothing
            Return New ChecklistQuestion(ds.Tables(0).Rows(0))
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns 0 when ExecuteScalar raises no exception and -1 after logging one; the scalar result
    ''' is discarded, so 0 does not report how many rows changed.
    ''' </summary>
    Public Shared Function UpdateChecklistQuestion _
        (ByVal ChecklistQuestionID As Integer, _
         ByVal Question As String, _
         ByVal UpdatedBy As Integer, _
         ByVal LastUpdated As Date, _
         ByVal UpdateVer As Byte()) As Integer
        Dim arParams(4) As SqlParameter
        arParams(0) = New SqlParameter("@ChecklistQuestionID", SqlDbType.Int, 0)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = ChecklistQuestionID
        ' 2 ^ 30 - 1 is 1,073,741,823 characters, the ntext maximum, so the question text is never
        ' cut off by the parameter size.
        arParams(1) = New SqlParameter("@Question", SqlDbType.NText, 2 ^ 30 - 1)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = Question
        arParams(2) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = UpdatedBy
        arParams(3) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
        arParams(3).Direction = ParameterDirection.Input
        arParams(3).Value = LastUpdated
        ' Pass the timestamp as last read, unchanged, together with the id.
        arParams(4) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        arParams(4).Direction = ParameterDirection.Input
        arParams(4).Value = UpdateVer
        Try
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "ChecklistQuestion_Update", arParams)
            Return 0
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Same 0 / -1 convention as the update, keyed by id plus the timestamp read with the row.
    ''' </summary>
    Public Shared Function DeleteChecklistQuestion(ByVal ChecklistQuestionID As Integer, ByVal UpdateVer As Byte()) As Integer
        Dim arParams(1) As SqlParameter
        arParams(0) = New SqlParameter("@ChecklistQuestionID", SqlDbType.Int, 0)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = ChecklistQuestionID
        arParams(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = UpdateVer
        Try
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "ChecklistQuestion_Delete", arParams)
            Return 0
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' UpdateVer and ChecklistQuestionID are in-out: the procedure's values are copied back into
    ''' the caller's variables only after a successful call.
    ''' </summary>
    Public Shared Function InsertChecklistQuestion _
        (ByVal Question As String, _
         ByVal UpdatedBy As Integer, _
         ByVal LastUpdated As Date, _
         ByRef UpdateVer As Byte(), _
         ByRef ChecklistQuestionID As Integer) As Integer
        Dim arParams(4) As SqlParameter
        arParams(0) = New SqlParameter("@Question", SqlDbType.NText, 2 ^ 30 - 1)
        arParams(0).Direction = ParameterDirection.Input
        arParams(0).Value = Question
        arParams(1) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
        arParams(1).Direction = ParameterDirection.Input
        arParams(1).Value = UpdatedBy
        arParams(2) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
        arParams(2).Direction = ParameterDirection.Input
        arParams(2).Value = LastUpdated
        arParams(3) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
        arParams(3).Direction = ParameterDirection.InputOutput
        arParams(3).Value = UpdateVer
        arParams(4) = New SqlParameter("@ChecklistQuestionID", SqlDbType.Int, 0)
        arParams(4).Direction = ParameterDirection.InputOutput
        arParams(4).Value = ChecklistQuestionID
        Try
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "ChecklistQuestion_Insert", arParams)
            ' These assignments run only after ExecuteScalar returns, so on -1 the caller's
            ' variables keep the values they had before the call.
            UpdateVer = arParams(3).Value
            ChecklistQuestionID = arParams(4).Value
            Return 0
        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            Return -1
        End Try
    End Function

    Public Sub New()
    End Sub

    Public Sub New _
   (ByVal ChecklistQuestionID As Integer, _
    ByVal Question As String, _
    ByVal UpdatedBy As Integer, _
    ByVal LastUpdated As Date, _
    ByVal UpdateVer As Byte())
        m_ChecklistQuestionID = ChecklistQuestionID
        m_Question = Question
        m_UpdatedBy = UpdatedBy
        m_LastUpdated = LastUpdated
        m_UpdateVer = UpdateVer
    End Sub

    ''' <summary>
    ''' Column names must match the procedure's result set exactly; a missing column or a DBNull in
    ''' an Integer or Date column throws here.
    ''' </summary>
    Public Sub New(ByVal Data As DataRow)
        m_ChecklistQuestionID = Data("ChecklistQuestionID")
        m_Question = Data("Question")
        m_UpdatedBy = Data("UpdatedBy")
        m_LastUpdated = Data("LastUpdated")
        m_UpdateVer = Data("UpdateVer")
    End Sub
    Public Property ChecklistQuestionID() As Integer
        Get
            Return m_ChecklistQuestionID
        End Get
        Set(ByVal Value As Integer)
            m_ChecklistQuestionID = Value
        End Set
    End Property
    Public Property Question() As String
        Get
            Return m_Question
        End Get
        Set(ByVal Value As String)
            m_Question = Value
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
    Public Property LastUpdated() As Date
        Get
            Return m_LastUpdated
        End Get
        Set(ByVal Value As Date)
            m_LastUpdated = Value
        End Set
    End Property
    Public Property UpdateVer() As Byte()
        Get
            Return m_UpdateVer
        End Get
        Set(ByVal Value As Byte())
            m_UpdateVer = Value
        End Set
    End Property
End Class

End Namespace
