' Adds a lookup of the size records that belong to one attachment, running
' AttachmentSize_SelectAll_ByAttachmentID through SqlHelper.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class AttachmentSizeExtended

#Region "Do not change"

    ''' <summary>
    ''' Returns the procedure's DataSet unchanged. Any exception is logged and turned into Nothing,
    ''' so callers must check for Nothing before reading Tables(0).
    ''' </summary>
    Public Shared Function SelectAttachmentSizesByAttachmentID(ByVal AttachmentID As Integer) As DataSet
        Dim params(0) As SqlParameter

        params(0) = New SqlParameter("@AttachmentID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = AttachmentID

        Try
            Dim dsAttachmentSize As DataSet = SqlHelper.ExecuteDataset(Aldatec.Library.Utils.ConnectionString(), CommandType.StoredProcedure, "AttachmentSize_SelectAll_ByAttachmentID", params)
            Return dsAttachmentSize
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message() & vbCrLf & ex.StackTrace())
        End Try

        Return Nothing
    End Function

#End Region

End Class
End Namespace
