' Maps one import template record, a name plus a FieldMap string, between the database and memory,
' and wraps the ImportTemplate stored procedures, which it runs through SqlHelper on
' ConnectionString. The DataRow constructor turns result rows into objects for the select methods.
' Update and delete send back the UpdateVer byte array that was read with the record, and insert
' returns the new id and UpdateVer through ByRef arguments. Every method here catches its own
' exceptions: selects give Nothing and writes give -1, so callers learn of a failure only from the
' return value.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL

    Public Class ImportTemplate
        Private m_ImportTemplateID As Integer = 0
        Private m_Name As String = ""
        ''' <summary>
        ''' Stays empty when the row's FieldMap is DBNull, so an empty string can mean either no map
        ''' or an empty one.
        ''' </summary>
        Private m_FieldMap As String = ""
        ''' <summary>
        ''' Nothing gives DateTime.MinValue until a value is set or read from a row.
        ''' </summary>
        Private m_LastUpdated As DateTime = Nothing
        Private m_UpdatedBy As Integer = 0
        ''' <summary>
        ''' Holds the version bytes read from the row; update and delete send them back as a
        ''' Timestamp parameter.
        ''' </summary>
        Private m_UpdateVer() As Byte = Nothing

        Public Sub New()
        End Sub

        Public Property ImportTemplateID() As Integer
            Get
                Return m_ImportTemplateID
            End Get
            Set(ByVal Value As Integer)
                m_ImportTemplateID = Value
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


        Public Property FieldMap() As String
            Get
                Return m_FieldMap
            End Get
            Set(ByVal Value As String)
                m_FieldMap = Value
            End Set
        End Property


        Public Property LastUpdated() As DateTime
            Get
                Return m_LastUpdated
            End Get
            Set(ByVal Value As DateTime)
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


        Public Property UpdateVer() As Byte()
            Get
                Return m_UpdateVer
            End Get
            Set(ByVal Value() As Byte)
                m_UpdateVer = Value
            End Set
        End Property


        ''' <summary>
        ''' Stores the arguments unchanged; the UpdateVer array is kept by reference.
        ''' </summary>
        Public Sub New(ByVal ImportTemplateID As Integer, ByVal Name As String, ByVal FieldMap As String, ByVal LastUpdated As DateTime, ByVal UpdatedBy As Integer, ByVal UpdateVer() As Byte)
            m_ImportTemplateID = ImportTemplateID
            m_Name = Name
            m_FieldMap = FieldMap
            m_LastUpdated = LastUpdated
            m_UpdatedBy = UpdatedBy
            m_UpdateVer = UpdateVer
        End Sub

        ''' <summary>
        ''' Reads columns by name. FieldMap is the only column checked for DBNull; a null in any
        ''' other column makes its cast throw, and the select methods turn that into Nothing.
        ''' </summary>
        Public Sub New(ByVal Data As DataRow)
            m_ImportTemplateID = CType(Data("ImportTemplateID"), Integer)
            m_Name = CType(Data("Name"), String)
            If Not TypeOf Data("FieldMap") Is DBNull Then
                m_FieldMap = CType(Data("FieldMap"), String)
            End If
            m_LastUpdated = CType(Data("LastUpdated"), DateTime)
            m_UpdatedBy = CType(Data("UpdatedBy"), Integer)
            m_UpdateVer = CType(Data("UpdateVer"), Byte())
        End Sub

        ''' <summary>
        ''' Any exception gives Nothing instead of a DataSet, so callers must check the result
        ''' before use.
        ''' </summary>
        Public Shared Function SelectAllImportTemplate() As DataSet
            Dim ds As DataSet

            Try
                ds = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ImportTemplate_SelectAll")
                Return ds

            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' An empty table gives an empty list, but a failed call, a missing table or a single bad
        ''' row gives Nothing for the whole list.
        ''' </summary>
        Public Shared Function SelectAllAsListImportTemplate() As List(Of ImportTemplate)
            Dim res As New List(Of ImportTemplate)
            Dim row As DataRow
            Try
                Dim data As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ImportTemplate_SelectAll")
                For Each row In data.Tables(0).Rows
                    res.Add(New ImportTemplate(row))
                Next
                Return res
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Uses the first row only. It returns Nothing both when no row comes back and on any
        ''' exception.
        ''' </summary>
        Public Shared Function SelectImportTemplate(ByVal ImportTemplateID As Integer) As ImportTemplate
            Dim args(0) As SqlParameter
            ' For an Int parameter the size of 0 is not used, because the type fixes the width.
            args(0) = New SqlParameter("@ImportTemplateID", SqlDbType.Int, 0)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = ImportTemplateID

            Try
                Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "ImportTemplate_Select", args)
                If ds Is Nothing Then Return Nothing
                If ds.Tables.Count < 1 Then Return Nothing
                If ds.Tables(0).Rows.Count < 1 Then Return Nothing
                Return New ImportTemplate(ds.Tables(0).Rows(0))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns 0 when ImportTemplate_Update completes and -1 on any exception, which is
        ''' discarded. The procedure's scalar result is ignored, so 0 only means that no exception
        ''' was raised.
        ''' </summary>
        Public Shared Function UpdateImportTemplate(ByVal ImportTemplateID As Integer, ByVal Name As String, ByVal FieldMap As String, ByVal LastUpdated As DateTime, ByVal UpdatedBy As Integer, ByVal UpdateVer() As Byte) As Integer
            Dim args(5) As SqlParameter
            args(0) = New SqlParameter("@ImportTemplateID", SqlDbType.Int, 0)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = ImportTemplateID

            args(1) = New SqlParameter("@Name", SqlDbType.NVarChar, 50)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = Name

            ' FieldMap goes as NVarChar(4000), so at most 4000 characters are sent.
            args(2) = New SqlParameter("@FieldMap", SqlDbType.NVarChar, 4000)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = FieldMap

            args(3) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = LastUpdated

            args(4) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
            args(4).Direction = ParameterDirection.Input
            args(4).Value = UpdatedBy

            args(5) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(5).Direction = ParameterDirection.Input
            args(5).Value = UpdateVer

            Try
                SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "ImportTemplate_Update", args)
                Return 0
            Catch
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Uses the same result convention as update: 0 after the call completes, -1 on any
        ''' exception.
        ''' </summary>
        Public Shared Function DeleteImportTemplate(ByVal ImportTemplateID As Integer, ByVal UpdateVer() As Byte) As Integer
            Dim args(1) As SqlParameter
            args(0) = New SqlParameter("@ImportTemplateID", SqlDbType.Int, 0)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = ImportTemplateID

            args(1) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = UpdateVer

            Try
                SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "ImportTemplate_Delete", args)
                Return 0
            Catch
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Unlike FileAttachment's insert, a failure here returns -1 instead of throwing. The ByRef
        ''' UpdateVer and ImportTemplateID are assigned only after the call succeeds, so when the
        ''' procedure call itself fails they still hold the values passed in; a caller that passed 0
        ''' as the id still sees 0.
        ''' </summary>
        Public Shared Function InsertImportTemplate(ByVal Name As String, ByVal FieldMap As String, ByVal LastUpdated As DateTime, ByVal UpdatedBy As Integer, ByRef UpdateVer() As Byte, ByRef ImportTemplateID As Integer) As Integer
            Dim args(5) As SqlParameter
            args(0) = New SqlParameter("@Name", SqlDbType.NVarChar, 50)
            args(0).Direction = ParameterDirection.Input
            args(0).Value = Name

            args(1) = New SqlParameter("@FieldMap", SqlDbType.NVarChar, 4000)
            args(1).Direction = ParameterDirection.Input
            args(1).Value = FieldMap

            args(2) = New SqlParameter("@LastUpdated", SqlDbType.DateTime, 0)
            args(2).Direction = ParameterDirection.Input
            args(2).Value = LastUpdated

            args(3) = New SqlParameter("@UpdatedBy", SqlDbType.Int, 0)
            args(3).Direction = ParameterDirection.Input
            args(3).Value = UpdatedBy

            args(4) = New SqlParameter("@UpdateVer", SqlDbType.Timestamp, 8)
            args(4).Direction = ParameterDirection.InputOutput
            ' InputOutput lets the procedure return the new row's version in this parameter.
            args(4).Value = UpdateVer

            args(5) = New SqlParameter("@ImportTemplateID", SqlDbType.Int, 0)
            args(5).Direction = ParameterDirection.InputOutput
            args(5).Value = ImportTemplateID

            Try
                SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "ImportTemplate_Insert", args)
                ' A DBNull in either output makes its cast throw, and the Catch turns that into
                ' -1. If only the second cast fails, UpdateVer has already been overwritten.
                UpdateVer = CType(args(4).Value, Byte())
                ImportTemplateID = CType(args(5).Value, Integer)
                Return 0
            Catch
                Return -1
            End Try
        End Function
    End Class
End Namespace
