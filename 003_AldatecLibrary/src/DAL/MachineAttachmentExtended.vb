' Wraps the stored procedures that link machines and attachments: two deletes, keyed by attachment
' or by machine, and several selects that return DataSets. Each method builds a one-element
' SqlParameter array holding an input Int and runs the named procedure through SqlHelper against
' ConnectionString. Any exception is written to LogError with its message and stack trace, then
' swallowed. A failed delete returns DataLayerResult.StoredProcFailure and a failed select returns
' Nothing, so callers must check the result. SelectAllAttachmentsByMachineIDAsList builds on
' SelectAllAttachmentsByMachineID, turning each row of its first table into a MachineAttachment.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors

Namespace DAL
Public Class MachineAttachmentExtended

#Region " PRIMARY KEY Methods "

    ' Delete all attachments by attachmentID
    Public Shared Function DeleteAllMachineAttachment(ByVal AttachmentID As Integer) As DataLayerResult

        ' initialize the parameters collection
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@AttachmentID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = AttachmentID

        Try

            ' The scalar result is discarded. Only whether the call throws decides between Success
            ' and StoredProcFailure.
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "MachineAttachment_DeleteAll", params)
            Return DataLayerResult.Success

        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller sees only the
            ' DataLayerResult.
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            Return DataLayerResult.StoredProcFailure
        End Try

    End Function

    ' Delete all attachments by machineID
    Public Shared Function DeleteAllMachineAttachmentByMachineID(ByVal MachineID As Integer) As DataLayerResult

        ' initialize the parameters collection
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID

        Try

            ' Same pattern as DeleteAllMachineAttachment but keyed by machine, so every attachment
            ' link of that machine is targeted.
            SqlHelper.ExecuteScalar(ConnectionString, CommandType.StoredProcedure, "MachineAttachment_DeleteAll_ByMachineID", params)
            Return DataLayerResult.Success

        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
            Return DataLayerResult.StoredProcFailure
        End Try

    End Function

    ' gets all the machines for a specific machine attachment
    Public Shared Function SelectAllMachineByAttachmentID(ByVal AttachmentID As Integer) As DataSet


        ' initialize the parameters collection
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@AttachmentID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = AttachmentID

        Try

            ' A query that matches no rows still returns a DataSet here; it just has empty tables.
            Dim MachineDetails As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "MachineAttachment_SelectAll_ByAttachmentID", params)
            Return MachineDetails

        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
        End Try

        ' This line is reached only after a logged exception, so Nothing means failure rather than
        ' an empty result.
        Return Nothing

    End Function

    ' gets all the attachments for a specific machine
    Public Shared Function SelectAllAttachmentsByMachineID(ByVal MachineID As Integer) As DataSet


        ' initialize the parameters collection
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID

        Try

            Dim MachineDetails As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "MachineAttachment_SelectAll_ByMachineID", params)
            Return MachineDetails

        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
        End Try

        ' As in SelectAllMachineByAttachmentID, Nothing here means the procedure threw.
        Return Nothing

    End Function

    ''' <summary>
    ''' Converts the machine's attachment rows into MachineAttachment objects, one per DataRow of
    ''' the first table.
    ''' </summary>
    Public Shared Function SelectAllAttachmentsByMachineIDAsList(ByVal machineID As Integer) As List(Of MachineAttachment)

        Dim dta As DataSet = SelectAllAttachmentsByMachineID(machineID)
        Dim results As New List(Of MachineAttachment)

        ' The DataSet is Nothing when SelectAllAttachmentsByMachineID caught an exception.
        If IsNothing(dta) = False Then
            ' With zero rows this falls through to Nothing, so callers get Nothing for both an
            ' error and a machine with no attachments, never an empty list. For example, three
            ' rows produce a list of three.
            If dta.Tables(0).Rows.Count > 0 Then
                For Each item As DataRow In dta.Tables(0).Rows
                    Dim attachement As New MachineAttachment(item)
                    results.Add(attachement)
                Next

                Return results

            End If
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Same shape as SelectAllAttachmentsByMachineID but calls a different procedure, and its rows
    ''' are not converted to objects.
    ''' </summary>
    Public Shared Function SelectAllMachineByMachineIDWithName(ByVal MachineID As Integer) As DataSet

        ' initialize the parameters collection
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@MachineID", SqlDbType.Int, 0)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = MachineID

        Try

            Dim MachineDetails As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "MachineAttachment_SelectAll_ByMachineIDWithName", params)
            Return MachineDetails

        Catch ex As Exception
            LogError.Write(ex.Message & vbNewLine & ex.StackTrace)
        End Try

        Return Nothing

    End Function

#End Region

End Class
End Namespace
