' Maps one file attachment record between the database and memory, and wraps the FileAttachment
' stored procedures, which it runs through SqlHelper on ConnectionString. Records come back either
' as a raw DataSet or as objects built by the DataRow constructor, which expects the column names
' used there. Each record links to its owner through a SourceType and SourceId pair, and it holds
' the file bytes and an UpdateVer byte array read from the row. Update and delete send that
' UpdateVer back along with the id. Insert returns the new id and UpdateVer through ByRef
' arguments, so the caller can later update or delete the record it just created.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL

    Public Class FileAttachment
        Private m_FileAttachmentId As Integer = 0
        ''' <summary>
        ''' Together with m_SourceId this identifies the record that owns the attachment;
        ''' FileAttachmentExtended maps the same source types to folder names.
        ''' </summary>
        Private m_SourceType As Integer = 0
        Private m_SourceId As Integer = 0
        Private m_Name As String = ""
        Private m_Description As String = ""
        ''' <summary>
        ''' Stays Nothing when the row's FileData is DBNull, so code that reads FileData must allow
        ''' a record with no file body.
        ''' </summary>
        Private m_FileData() As Byte = Nothing
        ''' <summary>
        ''' Nothing for a DateTime gives DateTime.MinValue, not a null, so an object built with the
        ''' empty constructor carries that date until one is set.
        ''' </summary>
        Private m_AttachDate As DateTime = Nothing
        Private m_UpdatedBy As Integer = 0
        ''' <summary>
        ''' Holds the eight bytes read from the UpdateVer column; Update and Delete pass this value
        ''' back to their procedures as a Timestamp parameter, so keep the value that was read with
        ''' the record.
        ''' </summary>
        Private m_UpdateVer() As Byte = Nothing

        ''' <summary>
        ''' Leaves every field at its default: zero ids, empty strings, Nothing arrays and
        ''' DateTime.MinValue.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Property FileAttachmentId() As Integer
            Get
                Return m_FileAttachmentId
            End Get
            Set(ByVal Value As Integer)
                m_FileAttachmentId = Value
            End Set
        End Property


        Public Property SourceType() As Integer
            Get
                Return m_SourceType
            End Get
            Set(ByVal Value As Integer)
                m_SourceType = Value
            End Set
        End Property


        Public Property SourceId() As Integer
            Get
                Return m_SourceId
            End Get
            Set(ByVal Value As Integer)
                m_SourceId = Value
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


        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal Value As String)
                m_Description = Value
            End Set
        End Property


        ''' <summary>
        ''' Returns the array itself, not a copy, so changing its bytes changes this object's file
        ''' data.
        ''' </summary>
        Public Property FileData() As Byte()
            Get
                Return m_FileData
            End Get
            Set(ByVal Value As Byte())
                m_FileData = Value
            End Set
        End Property


        Public Property AttachDate() As DateTime
            Get
                Return m_AttachDate
            End Get
            Set(ByVal Value As DateTime)
                m_AttachDate = Value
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


        Public Property UpdateVer() As Byte()
            Get
                Return m_UpdateVer
            End Get
            Set(ByVal Value() As Byte)
                m_UpdateVer = Value
            End Set
        End Property


        ''' <summary>
        ''' Stores the arguments as given, with no checks; both arrays are kept by reference.
        ''' </summary>
        Public Sub New(ByVal FileAttachmentId As Integer, ByVal SourceType As Integer, ByVal SourceId As Integer, ByVal Name As String, ByVal Description As String, ByVal FileData() As Byte, ByVal AttachDate As DateTime, ByVal UpdatedBy As Integer, ByVal UpdateVer() As Byte)
            m_FileAttachmentId = FileAttachmentId
            m_SourceType = SourceType
            m_SourceId = SourceId
            m_Name = Name
            m_Description = Description
            m_FileData = FileData
            m_AttachDate = AttachDate
            m_UpdatedBy = UpdatedBy
            m_UpdateVer = UpdateVer
        End Sub

        ''' <summary>
        ''' Reads one result row by column name. Only FileData is tested for DBNull; every other
        ''' column is cast directly, so a null or missing column there throws and the object is not
        ''' built.
        ''' </summary>
        Public Sub New(ByVal Data As DataRow)
            m_FileAttachmentId = CType(Data("FileAttachmentId"), Integer)
            m_SourceType = CType(Data("SourceType"), Integer)
            m_SourceId = CType(Data("SourceId"), Integer)
            m_Name = CType(Data("Name"), String)
            m_Description = CType(Data("Description"), String)
            If Not TypeOf Data("FileData") Is DBNull Then
                m_FileData = CType(Data("FileData"), Byte())
            End If
            m_AttachDate = CType(Data("AttachDate"), DateTime)
            m_UpdatedBy = CType(Data("UpdatedBy"), Integer)
            m_UpdateVer = CType(Data("UpdateVer"), Byte())
        End Sub

        ''' <summary>
        ''' Returns the procedure's DataSet unchanged. Any exception, such as a failed connection,
        ''' is swallowed and gives Nothing, so callers must check for Nothing before use.
        ''' </summary>
        Public Shared Function SelectAllFileAttachment() As DataSet
            Dim ds As DataSet

            Try
                ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "FileAttachment_SelectAll")
                Return ds

            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Builds one object per row of the first table. An empty table gives an empty list, but a
        ''' failed call, a missing table or any row that fails to convert makes the whole result
        ''' Nothing rather than a partial list.
        ''' </summary>
        Public Shared Function SelectAllAsListFileAttachment() As List(Of FileAttachment)
            Dim res As New List(Of FileAttachment)
            Dim row As DataRow
            Try
                Dim data As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "FileAttachment_SelectAll")
                For Each row In data.Tables(0).Rows
                    res.Add(New FileAttachment(row))
                Next
                Return res
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Returns an object for the first row only. It gives Nothing when there is no DataSet, no
        ''' table or no row, and also on any exception, so a missing id and a failed query look the
        ''' same to the caller.
        ''' </summary>
        Public Shared Function SelectFileAttachment(ByVal FileAttachmentId As Integer) As FileAttachment
            Dim args(0) As SqlParameter
            ' Int parameters carry size 4, the byte width of a SQL int.
            args(0) = New SqlParameter("@FileAttachmentId", SqlDbType.Int, 4)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = FileAttachmentId

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "FileAttachment_Select", args)
                If ds Is Nothing Then Return Nothing
                If ds.Tables.Count < 1 Then Return Nothing
                If ds.Tables(0).Rows.Count < 1 Then Return Nothing
                Return New FileAttachment(ds.Tables(0).Rows(0))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Sends every field of the record to FileAttachment_Update and returns 0 once the call
        ''' completes. Unlike Delete, any exception is rethrown to the caller instead of being
        ''' turned into -1.
        ''' </summary>
        Public Shared Function UpdateFileAttachment(ByVal FileAttachmentId As Integer, ByVal SourceType As Integer, ByVal SourceId As Integer, ByVal Name As String, ByVal Description As String, ByVal FileData() As Byte, ByVal AttachDate As DateTime, ByVal UpdatedBy As Integer, ByVal UpdateVer() As Byte) As Integer
            Dim args(8) As SqlParameter
            args(0) = New SqlParameter("@FileAttachmentId", SqlDbType.Int, 4)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = FileAttachmentId

            args(1) = New SqlParameter("@SourceType", SqlDbType.Int, 4)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = SourceType

            args(2) = New SqlParameter("@SourceId", SqlDbType.Int, 4)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = SourceId

            ' Name is declared as NVarChar(50) and Description below as NVarChar(500); with a size
            ' set, ADO.NET sends at most that many characters.
            args(3) = New SqlParameter("@Name", SqlDbType.NVarChar, 50)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = Name

            args(4) = New SqlParameter("@Description", SqlDbType.NVarChar, 500)
            args(4).Direction = ParameterDirection.Input
            args(4).Value = Description

            ' Image carries the whole byte array, with no size limit set here.
            args(5) = New SqlParameter("@FileData", SqlDbType.Image)
            args(5).Direction = ParameterDirection.Input
            args(5).Value = FileData

            args(6) = New SqlParameter("@AttachDate", SqlDbType.DateTime, 8)
            args(6).Direction = ParameterDirection.Input
            args(6).Value = AttachDate

            args(7) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 4)
            args(7).Direction = ParameterDirection.Input
            args(7).Value = UpdatedBy

            ' Timestamp matches SQL Server's eight-byte rowversion; pass the UpdateVer that was
            ' read with the record being changed.
            args(8) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(8).Direction = ParameterDirection.Input
            args(8).Value = UpdateVer

            Try
                ' ExecuteScalar is used only to run the procedure; its return value is dropped.
                SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "FileAttachment_Update", args)
                Return 0
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Sends the id and UpdateVer to FileAttachment_Delete. Returns 0 when the call completes
        ''' and -1 on any exception, and the exception itself is discarded.
        ''' </summary>
        Public Shared Function DeleteFileAttachment(ByVal FileAttachmentId As Integer, ByVal UpdateVer() As Byte) As Integer
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@FileAttachmentId", SqlDbType.Int, 4)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = FileAttachmentId

            args(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = UpdateVer

            Try
                SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "FileAttachment_Delete", args)
                Return 0
            Catch ex As Exception
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Sends the new record to FileAttachment_Insert and reads back the generated values. The
        ''' incoming UpdateVer and FileAttachmentId only seed the InputOutput parameters. On success
        ''' both ByRef arguments are overwritten with the procedure's output; on failure the
        ''' exception propagates and they keep the caller's values.
        ''' </summary>
        Public Shared Function InsertFileAttachment(ByVal SourceType As Integer, ByVal SourceId As Integer, ByVal Name As String, ByVal Description As String, ByVal FileData() As Byte, ByVal AttachDate As DateTime, ByVal UpdatedBy As Integer, ByRef UpdateVer() As Byte, ByRef FileAttachmentId As Integer) As Integer
            Dim args(8) As SqlParameter
            args(0) = New SqlParameter("@SourceType", SqlDbType.Int, 4)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = SourceType

            args(1) = New SqlParameter("@SourceId", SqlDbType.Int, 4)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = SourceId

            args(2) = New SqlParameter("@Name", SqlDbType.NVarChar, 50)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = Name

            args(3) = New SqlParameter("@Description", SqlDbType.NVarChar, 500)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = Description

            args(4) = New SqlParameter("@FileData", SqlDbType.Image)
            args(4).Direction = ParameterDirection.Input
            args(4).Value = FileData

            args(5) = New SqlParameter("@AttachDate", SqlDbType.DateTime, 8)
            args(5).Direction = ParameterDirection.Input
            args(5).Value = AttachDate

            args(6) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 4)
            args(6).Direction = ParameterDirection.Input
            args(6).Value = UpdatedBy

            args(7) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            ' InputOutput lets the procedure write the new row's version into this parameter,
            ' which is read after the call below.
            args(7).Direction = ParameterDirection.InputOutput
            args(7).Value = UpdateVer

            args(8) = New SqlParameter("@FileAttachmentId", SqlDbType.Int, 4)
            args(8).Direction = ParameterDirection.InputOutput
            args(8).Value = FileAttachmentId

            Try
                SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "FileAttachment_Insert", args)
                ' Output values can only be read after ExecuteScalar returns, because the
                ' procedure fills them while it runs. A DBNull in either output makes its cast
                ' throw, and that exception reaches the caller.
                UpdateVer = CType(args(7).Value, Byte())
                FileAttachmentId = CType(args(8).Value, Integer)
                Return 0
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
End Namespace
