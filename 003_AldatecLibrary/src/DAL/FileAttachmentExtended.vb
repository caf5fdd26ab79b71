' Adds two attachment helpers alongside FileAttachment: one maps an owner's SourceType to a folder
' name, and the other loads every attachment of one owner as FileAttachment objects through
' SqlHelper.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL

    Public Class FileAttachmentExtended

        ''' <summary>
        ''' Returns a folder segment wrapped in backslashes, so SourceType.Docket gives \Dockets\.
        ''' Any value not listed gives a single backslash.
        ''' </summary>
        Public Shared Function ReturnDirectoryName(ByVal Source As SourceType) As String
            Select Case Source
                Case SourceType.Booking
                    Return "\Bookings\"
                Case SourceType.Docket
                    Return "\Dockets\"
                Case SourceType.Operator
                    Return "\Operators\"
                Case SourceType.Supplier
                    Return "\Suppliers\"
                Case SourceType.Customer
                    Return "\Customers\"
                Case Else
                    Return "\"
            End Select
        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the owner has no attachments, so callers must
        ''' test for Nothing. On any exception, including a DataSet with no tables, the message and
        ''' stack trace are passed to Errors.LogError.Write and the result is also Nothing.
        ''' </summary>
        Public Shared Function SelectAllAttachmentsByTypeAndID(ByVal sourceType As SourceType, ByVal sourceId As Integer) As List(Of FileAttachment)
            Dim result As List(Of FileAttachment) = Nothing

            Try

                Dim Args(1) As SqlParameter

                Args(0) = New SqlParameter("@SourceType", SqlDbType.Int, 0)
                Args(0).Value = sourceType
                Args(1) = New SqlParameter("@SourceID", SqlDbType.Int, 0)
                Args(1).Value = sourceId

                ' Using disposes the DataSet once its rows have been copied into FileAttachment
                ' objects.
                Using data As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "FileAttachment_SelectAll_BySourceTypeAndSourceID", Args)

                    If Not data Is Nothing Then
                        If Not data.Tables(0) Is Nothing Then
                            If data.Tables(0).Rows.Count > 0 Then
                                result = New List(Of FileAttachment)
                                For Each row As DataRow In data.Tables(0).Rows
                                    result.Add(New FileAttachment(row))
                                Next
                            End If
                        End If
                    End If
                End Using

                Return result

            Catch ex As Exception
                Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
                Return Nothing
            End Try

        End Function

    End Class
End Namespace
