' Maps one row of the MachineAttachment table to an object and wraps that table's stored
' procedures in shared methods that select, insert, update and delete rows through SqlHelper.
' Reads return either a raw DataSet or MachineAttachment objects built by the DataRow constructor,
' so any change to the selected columns must be matched there. Writes take plain values rather
' than an instance, and they report only 0 for success or -1 for failure. Every database method
' catches its own exceptions, writes them through LogError and turns them into Nothing or -1, so
' callers never see the exception itself.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors


Namespace DAL
Public Class MachineAttachment

#Region "Constructors"
    ''' <summary>
    ''' Leaves every field at its declared default, so a new instance has ID 0, LastUpdated at
    ''' Date.MinValue and no version bytes until the properties are set.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(
        ByVal MachineAttachmentID As Integer,
        ByVal MachineID As Integer,
        ByVal AttachmentID As Integer,
        ByVal LastUpdated As Date,
        ByVal UpdatedBy As Integer,
        ByVal UpdateVer As Byte()
    )
        Me.MachineAttachmentID = MachineAttachmentID
        Me.MachineID = MachineID
        Me.AttachmentID = AttachmentID
        Me.LastUpdated = LastUpdated
        Me.UpdatedBy = UpdatedBy
        Me.UpdateVer = UpdateVer
    End Sub

    ''' <summary>
    ''' Each named column must be present and non-null, because CType on a DBNull value throws
    ''' InvalidCastException. Inside the select methods, such a row ends as a logged error and a
    ''' Nothing result.
    ''' </summary>
    Public Sub New(ByVal Data As DataRow)
        Me.MachineAttachmentID = CType(Data("MachineAttachmentID"), Integer)
        Me.MachineID = CType(Data("MachineID"), Integer)
        Me.AttachmentID = CType(Data("AttachmentID"), Integer)
        Me.LastUpdated = CType(Data("LastUpdated"), Date)
        Me.UpdatedBy = CType(Data("UpdatedBy"), Integer)
        ' The row's timestamp bytes are kept as an array, which lets a caller hand the same bytes
        ' to UpdateMachineAttachment or DeleteMachineAttachment as UpdateVer.
        Me.UpdateVer = CType(Data("UpdateVer"), Byte())
    End Sub
#End Region

#Region "Properties"
    Private m_MachineAttachmentID As Integer = 0
    Private m_MachineID As Integer = 0
    Private m_AttachmentID As Integer = 0
    Private m_LastUpdated As Date = Date.MinValue
    Private m_UpdatedBy As Integer = 0
    Private m_UpdateVer As Byte() = Nothing

#End Region

#Region "Methods"
    Public Shared Function SelectAllMachineAttachment(
    ) As DataSet
        ' Passes Nothing as the parameter list because the select-all procedure takes no
        ' arguments. An error is logged and reported as Nothing, so callers must test for Nothing
        ' before reading Tables.
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(
              Utils.ConnectionString,
              CommandType.StoredProcedure,
              "MachineAttachment_SelectAll",
              Nothing
            )
            Return ds
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    Public Shared Function SelectAllAsListMachineAttachment(
    ) As List(Of MachineAttachment)

        ' An empty result table gives an empty list. Any failure gives Nothing instead, including
        ' a result with no table at ds.Tables(0) or a row with a null column, so an empty list and
        ' Nothing mean different things.
        Dim source As New List(Of MachineAttachment)
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "MachineAttachment_SelectAll", Nothing)
            Dim Data As DataRow
            For Each Data In ds.Tables(0).Rows
                source.Add(New MachineAttachment(Data))
            Next
            Return source

        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    Public Shared Function SelectMachineAttachment(ByVal MachineAttachmentID As Integer) As MachineAttachment

        Dim args(0) As SqlParameter
        args(0) = New SqlParameter(
          "@MachineAttachmentID", SqlDbType.Int, 0
        )
        args(0).Direction = ParameterDirection.Input
        args(0).Value = MachineAttachmentID

        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(
              Utils.ConnectionString,
              CommandType.StoredProcedure,
              "MachineAttachment_Select",
              args
            )

            ' A null DataSet, a DataSet without tables and a table without rows all return
            ' Nothing. An exception also returns Nothing, so a caller cannot tell "not found" from
            ' a failed query. Only the first row is used if the procedure returns several.
            If ds Is Nothing Then
                Return Nothing
            Else
                If ds.Tables.Count < 1 Then
                    Return Nothing
                Else
                    If ds.Tables(0).Rows.Count < 1 Then
                        Return Nothing
                    End If
                End If
            End If

            Return New MachineAttachment(ds.Tables(0).Rows(0))

        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return Nothing
    End Function

    Public Shared Function UpdateMachineAttachment(
      ByVal MachineAttachmentID As Integer, ByVal MachineID As Integer, ByVal AttachmentID As Integer, ByVal LastUpdated As Date, ByVal UpdatedBy As Integer, ByVal UpdateVer As Byte()      ) As Integer
        ' Six input parameters, one per column including the key. SqlClient binds stored-procedure
        ' parameters by name, so the array order need not match the procedure's declared order.
        Dim args(5) As SqlParameter
        args(0) = New SqlParameter(
          "@MachineAttachmentID", SqlDbType.Int, 0
        )
        args(0).Direction = ParameterDirection.Input
        args(0).Value = MachineAttachmentID
        args(1) = New SqlParameter(
          "@MachineID", SqlDbType.Int, 0
        )
        args(1).Direction = ParameterDirection.Input
        args(1).Value = MachineID
        args(2) = New SqlParameter(
          "@AttachmentID", SqlDbType.Int, 0
        )
        args(2).Direction = ParameterDirection.Input
        args(2).Value = AttachmentID
        args(3) = New SqlParameter(
          "@LastUpdated", SqlDbType.DateTime, 0
        )
        args(3).Direction = ParameterDirection.Input
        args(3).Value = LastUpdated
        args(4) = New SqlParameter(
          "@UpdatedBy", SqlDbType.Int, 0
        )
        args(4).Direction = ParameterDirection.Input
        args(4).Value = UpdatedBy
        ' Typed Timestamp with size 8, the length of a SQL Server rowversion; UpdateVer from an
        ' instance loaded by SelectMachineAttachment has that form.
        args(5) = New SqlParameter(
          "@UpdateVer", SqlDbType.Timestamp, 8
        )
        args(5).Direction = ParameterDirection.Input
        args(5).Value = UpdateVer

        Try
            ' The scalar the procedure returns is discarded, so 0 means only that no exception was
            ' raised, and whether a row changed is not checked here.
            SqlHelper.ExecuteScalar(
              Utils.ConnectionString,
              CommandType.StoredProcedure,
              "MachineAttachment_Update",
              args
            )
            Return 0
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return -1
    End Function

    Public Shared Function DeleteMachineAttachment(
          ByVal MachineAttachmentID As Integer, ByVal UpdateVer As Byte()      ) As Integer
        ' Sends only the key and the version bytes. As with update, it returns 0 when no exception
        ' is raised and -1 after logging one.
        Dim args(1) As SqlParameter
        args(0) = New SqlParameter(
          "@MachineAttachmentID", SqlDbType.Int, 0
        )
        args(0).Direction = ParameterDirection.Input
        args(0).Value = MachineAttachmentID
        args(1) = New SqlParameter(
          "@UpdateVer", SqlDbType.Timestamp, 8
        )
        args(1).Direction = ParameterDirection.Input
        args(1).Value = UpdateVer

        Try
            SqlHelper.ExecuteScalar(
              Utils.ConnectionString,
              CommandType.StoredProcedure,
              "MachineAttachment_Delete",
              args
            )
            Return 0
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return -1
    End Function

    Public Shared Function InsertMachineAttachment(
      ByVal MachineID As Integer, ByVal AttachmentID As Integer, ByVal LastUpdated As Date, ByVal UpdatedBy As Integer, ByRef UpdateVer As Byte(), ByRef MachineAttachmentID As Integer      ) As Integer
        Dim args(5) As SqlParameter
        args(0) = New SqlParameter(
          "@MachineID", SqlDbType.Int, 0
        )
        args(0).Direction = ParameterDirection.Input
        args(0).Value = MachineID
        args(1) = New SqlParameter(
          "@AttachmentID", SqlDbType.Int, 0
        )
        args(1).Direction = ParameterDirection.Input
        args(1).Value = AttachmentID
        args(2) = New SqlParameter(
          "@LastUpdated", SqlDbType.DateTime, 0
        )
        args(2).Direction = ParameterDirection.Input
        args(2).Value = LastUpdated
        args(3) = New SqlParameter(
          "@UpdatedBy", SqlDbType.Int, 0
        )
        args(3).Direction = ParameterDirection.Input
        args(3).Value = UpdatedBy
        ' @UpdateVer and @MachineAttachmentID are InputOutput so the procedure can write values
        ' back into them. Whatever the caller passes, such as Nothing and 0, is still sent as the
        ' input value.
        args(4) = New SqlParameter(
          "@UpdateVer", SqlDbType.Timestamp, 8
        )
        args(4).Direction = ParameterDirection.InputOutput
        args(4).Value = UpdateVer
        args(5) = New SqlParameter(
          "@MachineAttachmentID", SqlDbType.Int, 0
        )
        args(5).Direction = ParameterDirection.InputOutput
        args(5).Value = MachineAttachmentID

        Try
            SqlHelper.ExecuteScalar(
              Utils.ConnectionString,
              CommandType.StoredProcedure,
              "MachineAttachment_Insert",
              args
            )

            ' Copies the values the procedure left in the two parameters into the ByRef arguments.
            ' For example, a caller passing MachineAttachmentID = 0 receives the procedure's
            ' output value in that same variable. If the call throws, both arguments keep their
            ' incoming values. If the ID output is DBNull, the cast below throws after UpdateVer
            ' has already been overwritten, and -1 is returned.
            UpdateVer = CType(args(4).Value, Byte())
            MachineAttachmentID = CType(args(5).Value, Integer)
            Return 0
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return -1
    End Function
#End Region

#Region "Public Properties"
    Public Property MachineAttachmentID() As Integer
        Get
            Return m_MachineAttachmentID
        End Get
        Set(ByVal Value As Integer)
            m_MachineAttachmentID = Value
        End Set
    End Property
    Public Property MachineID() As Integer
        Get
            Return m_MachineID
        End Get
        Set(ByVal Value As Integer)
            m_MachineID = Value
        End Set
    End Property
    Public Property AttachmentID() As Integer
        Get
            Return m_AttachmentID
        End Get
        Set(ByVal Value As Integer)
            m_AttachmentID = Value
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
    Public Property UpdatedBy() As Integer
        Get
            Return m_UpdatedBy
        End Get
        Set(ByVal Value As Integer)
            m_UpdatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter returns the stored array itself, so changing its bytes through the property also
    ''' changes this instance's version value.
    ''' </summary>
    Public Property UpdateVer() As Byte()
        Get
            Return m_UpdateVer
        End Get
        Set(ByVal Value As Byte())
            m_UpdateVer = Value
        End Set
    End Property


#End Region

End Class
End Namespace
