' Maps rows of the State table to State objects and wraps its stored procedures for selecting,
' inserting, updating and deleting them. Each shared method builds its SqlParameter array, calls
' SqlHelper with Utils.ConnectionString, and turns rows back into objects through the DataRow
' constructor. On an exception it passes the message and stack trace to Errors.LogError.Write, and
' the caller gets Nothing or -1 instead of the exception. Instances hold only the five column
' values and share no state with the shared methods.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
#End Region

Namespace DAL


''' <summary>
''' Summary description for State
''' </summary>
Public Partial Class [State]


#Region "Declarations"

    ''' <summary>
    ''' Each field starts at 0, an empty string or False, so an object made with the parameterless
    ''' constructor keeps those values until they are set.
    ''' </summary>
    Private m_StateID As Integer = 0

    Private m_CountryID As Integer = 0

    Private m_StateCode As String = ""

    Private m_StateName As String = ""

    Private m_DefaultSelect As Boolean = False

#End Region

#Region "Contructors"

    Public Sub New()
    End Sub

    '*Use Constructor to set pk values inserts
    Public Sub New(ByVal StateID As Integer, ByVal CountryID As Integer, ByVal StateCode As String, ByVal StateName As String, ByVal DefaultSelect As Boolean)
        ' Copies the arguments as given; nothing is validated or sent to the database here.
        Me.m_StateID = StateID
        Me.m_CountryID = CountryID
        Me.m_StateCode = StateCode
        Me.m_StateName = StateName
        Me.m_DefaultSelect = DefaultSelect
    End Sub

    Public Sub New(ByVal Data As DataRow)
        ' Column values arrive as Object and are converted on assignment, so a missing column or a
        ' DBNull value makes this constructor throw.
        Me.m_StateID = Data("StateID")
        Me.m_CountryID = Data("CountryID")
        Me.m_StateCode = Data("StateCode")
        Me.m_StateName = Data("StateName")
        Me.m_DefaultSelect = Data("DefaultSelect")
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns the whole State_SelectAll result, or Nothing after logging if the call throws.
    ''' </summary>
    Public Shared Function SelectAllState() As DataSet

        Try

            Dim dtsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "State_SelectAll", Nothing)
            Return dtsResults

        Catch ex As Exception

            Dim ErrorMessage As String = ex.Message & vbCrLf & ex.StackTrace

            Errors.LogError.Write(ErrorMessage)

        End Try

        Return Nothing
    End Function

    Public Shared Function SelectAllAsListState() As List(Of State)

        Dim result As New List(Of State)

        Try

            Dim dtsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "State_SelectAll", Nothing)

            ' Only the first table is read; a missing dataset or a row that fails to convert lands
            ' in the Catch, and the method returns Nothing rather than a partial list.
            For Each drwRow As DataRow In dtsResults.Tables(0).Rows

                result.Add(New State(drwRow))

            Next

            Return result

        Catch ex As Exception

            Dim ErrorMessage As String = ex.Message & vbCrLf & ex.StackTrace

            Errors.LogError.Write(ErrorMessage)

        End Try

        Return Nothing
    End Function

    Public Shared Function SelectState(ByVal StateID As Integer) As State
        Dim arParams(0) As SqlParameter

        arParams(0) = New SqlParameter("@StateID", SqlDbType.Int)
        arParams(0).Direction = System.Data.ParameterDirection.Input
        arParams(0).Value = StateID

        Try

            Dim dtsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "State_Select", arParams)

            ' These three guards turn a missing dataset, a dataset with no tables or an empty
            ' first table into Nothing, so an unknown StateID and a logged error look the same to
            ' the caller.
            If dtsResults Is Nothing Then
                Return Nothing
            End If

            If dtsResults.Tables.Count < 1 Then
                Return Nothing
            End If

            If dtsResults.Tables(0).Rows.Count < 1 Then
                Return Nothing
            End If

            ' If the procedure returns several rows, only the first is used.
            Return New State(dtsResults.Tables(0).Rows(0))

        Catch ex As Exception

            Dim ErrorMessage As String = ex.Message & vbCrLf & ex.StackTrace

            Errors.LogError.Write(ErrorMessage)

        End Try

        Return Nothing
    End Function

    Public Shared Function UpdateState(ByVal StateID As Integer, ByVal CountryID As Integer, ByVal StateCode As String, ByVal StateName As String, ByVal DefaultSelect As Boolean) As Integer
        Dim arParams(4) As SqlParameter

        arParams(0) = New SqlParameter("@StateID", SqlDbType.Int)
        arParams(0).Direction = System.Data.ParameterDirection.Input
        arParams(0).Value = StateID

        arParams(1) = New SqlParameter("@CountryID", SqlDbType.Int)
        arParams(1).Direction = System.Data.ParameterDirection.Input
        arParams(1).Value = CountryID

        ' The sizes cap what is sent: a StateCode over 10 characters or a StateName over 50 is
        ' truncated to that length.
        arParams(2) = New SqlParameter("@StateCode", SqlDbType.NVarChar, 10)
        arParams(2).Direction = System.Data.ParameterDirection.Input
        arParams(2).Value = StateCode

        arParams(3) = New SqlParameter("@StateName", SqlDbType.NVarChar, 50)
        arParams(3).Direction = System.Data.ParameterDirection.Input
        arParams(3).Value = StateName

        arParams(4) = New SqlParameter("@DefaultSelect", SqlDbType.Bit)
        arParams(4).Direction = System.Data.ParameterDirection.Input
        arParams(4).Value = DefaultSelect

        Try

            Dim SqlResult As Object = SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "State_Update", arParams)

            ' 0 only means the call finished without an exception, not that a row matched StateID;
            ' -1 means it threw and was logged.
            Return 0

        Catch ex As Exception

            Dim ErrorMessage As String = ex.Message & vbCrLf & ex.StackTrace

            Errors.LogError.Write(ErrorMessage)

        End Try

        Return -1
    End Function

    Public Shared Function DeleteState(ByVal StateID As Integer) As Integer
        Dim arParams(0) As SqlParameter

        arParams(0) = New SqlParameter("@StateID", SqlDbType.Int)
        arParams(0).Direction = System.Data.ParameterDirection.Input
        arParams(0).Value = StateID

        Try

            Dim SqlResult As Object = SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "State_Delete", arParams)

            ' Same convention as UpdateState: 0 whether or not a row was deleted, -1 after a
            ' logged exception.
            Return 0

        Catch ex As Exception

            Dim ErrorMessage As String = ex.Message & vbCrLf & ex.StackTrace

            Errors.LogError.Write(ErrorMessage)

        End Try

        Return -1
    End Function

    Public Shared Function InsertState(ByVal CountryID As Integer, ByVal StateCode As String, ByVal StateName As String, ByVal DefaultSelect As Boolean, ByRef StateID As Integer) As Integer
        Dim arParams(4) As SqlParameter

        arParams(0) = New SqlParameter("@CountryID", SqlDbType.Int)
        arParams(0).Direction = System.Data.ParameterDirection.Input
        arParams(0).Value = CountryID

        arParams(1) = New SqlParameter("@StateCode", SqlDbType.NVarChar, 10)
        arParams(1).Direction = System.Data.ParameterDirection.Input
        arParams(1).Value = StateCode

        arParams(2) = New SqlParameter("@StateName", SqlDbType.NVarChar, 50)
        arParams(2).Direction = System.Data.ParameterDirection.Input
        arParams(2).Value = StateName

        arParams(3) = New SqlParameter("@DefaultSelect", SqlDbType.Bit)
        arParams(3).Direction = System.Data.ParameterDirection.Input
        arParams(3).Value = DefaultSelect

        ' @StateID is InputOutput, so the caller's value goes in and the procedure's value can
        ' come back through the same parameter.
        arParams(4) = New SqlParameter("@StateID", SqlDbType.Int)
        arParams(4).Direction = System.Data.ParameterDirection.InputOutput
        arParams(4).Value = StateID

        Try
            Dim SqlResult As Object = SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "State_Insert", arParams)

            ' The output value is read only after ExecuteScalar has finished; if the procedure
            ' sets @StateID to 12, the caller's ByRef variable becomes 12. A DBNull value throws
            ' here, and the method returns -1.
            StateID = arParams(4).Value

            Return 0
        Catch ex As Exception

            Dim ErrorMessage As String = ex.Message & vbCrLf & ex.StackTrace

            Errors.LogError.Write(ErrorMessage)

        End Try

        Return -1

    End Function

#End Region

#Region "Properties"


    ''' <summary>
    ''' The properties read and write the fields directly, with no checks and no database access.
    ''' </summary>
    Public Property StateID() As Integer

        Get
            Return Me.m_StateID
        End Get

        Set(ByVal Value As Integer)

            Me.m_StateID = Value

        End Set

    End Property

    Public Property CountryID() As Integer

        Get
            Return Me.m_CountryID
        End Get

        Set(ByVal Value As Integer)

            Me.m_CountryID = Value

        End Set

    End Property

    Public Property StateCode() As String

        Get
            Return Me.m_StateCode
        End Get

        Set(ByVal Value As String)

            Me.m_StateCode = Value

        End Set

    End Property

    Public Property StateName() As String

        Get
            Return Me.m_StateName
        End Get

        Set(ByVal Value As String)

            Me.m_StateName = Value

        End Set

    End Property

    Public Property DefaultSelect() As Boolean

        Get
            Return Me.m_DefaultSelect
        End Get

        Set(ByVal Value As Boolean)

            Me.m_DefaultSelect = Value

        End Set

    End Property


#End Region

End Class
End Namespace
