' Gives PMSchedule its database operations: loading one row, deleting, saving the schedule, and
' saving or pruning its asset links, instructions, inventory and labour rows. Every method other
' than the DataRow constructor is Shared and keeps no state. Each builds SqlParameter arrays and
' runs them through SqlHelper against Utils.ConnectionString. They mix stored procedures
' (ProcPMSchedules with a @mode switch, plus the save_* procedures) with parameterised text
' statements. The save_Deleted* methods remove child rows whose ids are missing from a
' comma-separated keep list. BuildIdParameters turns that list into one parameter per id, so no id
' text is pasted into the SQL.
Imports System.ComponentModel.DataAnnotations
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
    Partial Public Class PMSchedule

        ''' <summary>
        ''' Loads by a parameterised text query instead of ProcPMSchedules. Returns Nothing when no
        ''' row matches and maps only the first row.
        ''' </summary>
        Public Shared Function GetObject(ByVal PMScheduleID As Long) As PMSchedule
            Dim sqlParams(1) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from PMSchedule where PMScheduleID=@PMScheduleID", sqlParams)
            If ds.Tables(0).Rows.Count > 0 Then
                Return New PMSchedule(ds.Tables(0).Rows.Item(0))
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Hands the row and this instance to Utils.MapRow2Object; a Nothing row leaves every
        ''' property at its default. This constructor does not call the parameterless one, so the
        ''' three child collections are not created here.
        ''' </summary>
        Public Sub New(ByVal row As DataRow)
            If row Is Nothing Then Exit Sub
            Utils.MapRow2Object(Me, row)
        End Sub


        ''' <summary>
        ''' Deletes through ProcPMSchedules in mode "delete". The procedure decides which rows go
        ''' for the id, and the method neither returns nor checks a result.
        ''' </summary>
        Public Shared Sub delete(ByVal ID As Long)
            Dim sqlParams(1) As SqlParameter
            sqlParams(0) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "delete"

            sqlParams(1) = New SqlParameter("@ID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = ID

            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
        End Sub

        ''' <summary>
        ''' Sends sixteen parameters to save_PMSchedule, fifteen schedule fields plus the user id,
        ''' and returns the "ID" column of the first result row converted with CLng. If the
        ''' procedure returns no row, Rows(0) throws. DateAdded, AddedBy, DateUpdated, UpdatedBy and
        ''' the child collections are not sent.
        ''' </summary>
        Public Shared Overloads Function Save(ByVal obj As PMSchedule, ByVal userid As Integer) As Long

            ' sqlParams(15) gives sixteen slots, indexes 0 to 15, one for each parameter below.
            Dim sqlParams(15) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = obj.PMScheduleID

            sqlParams(1) = New SqlParameter("@PMName", SqlDbType.NVarChar, 255)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = obj.PMName

            ' The Integer id properties go into BigInt parameters, which widen them without loss.
            sqlParams(2) = New SqlParameter("@JobTypeId", SqlDbType.BigInt)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = obj.JobTypeID

            sqlParams(3) = New SqlParameter("@JobPriorityId", SqlDbType.BigInt)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = obj.JobPriorityID

            sqlParams(4) = New SqlParameter("@JobStatusId", SqlDbType.BigInt)
            sqlParams(4).Direction = ParameterDirection.Input
            sqlParams(4).Value = obj.JobStatusID

            sqlParams(5) = New SqlParameter("@TimeOrMeter", SqlDbType.Int)
            sqlParams(5).Direction = ParameterDirection.Input
            sqlParams(5).Value = obj.TimeOrMeter

            sqlParams(6) = New SqlParameter("@EveryUnit", SqlDbType.Int)
            sqlParams(6).Direction = ParameterDirection.Input
            sqlParams(6).Value = obj.EveryUnit

            sqlParams(7) = New SqlParameter("@TimeMeterFrequencyTypeId", SqlDbType.Int)
            sqlParams(7).Direction = ParameterDirection.Input
            sqlParams(7).Value = obj.TimeMeterFrequencyTypeID

            ' An ADO.NET parameter whose Value is Nothing counts as not supplied, so an unset
            ' Nullable field is sent as DBNull.Value to pass an explicit SQL NULL. The same
            ' pattern repeats for MeterFirstStartUnit, TriggerUnit, EstDuration and
            ' BasedOnLastService.
            sqlParams(8) = New SqlParameter("@TimeFirstStartDate", SqlDbType.DateTime)
            sqlParams(8).Direction = ParameterDirection.Input
            If obj.TimeFirstStartDate.HasValue Then
                sqlParams(8).Value = obj.TimeFirstStartDate.Value
            Else
                sqlParams(8).Value = DBNull.Value
            End If

            sqlParams(9) = New SqlParameter("@MeterFirstStartUnit", SqlDbType.Int)
            sqlParams(9).Direction = ParameterDirection.Input
            If obj.MeterFirstStartUnit.HasValue Then
                sqlParams(9).Value = obj.MeterFirstStartUnit.Value
            Else
                sqlParams(9).Value = DBNull.Value
            End If

            sqlParams(10) = New SqlParameter("@TriggerTypeId", SqlDbType.Int)
            sqlParams(10).Direction = ParameterDirection.Input
            sqlParams(10).Value = obj.TriggerTypeID

            sqlParams(11) = New SqlParameter("@TriggerUnit", SqlDbType.Int)
            sqlParams(11).Direction = ParameterDirection.Input
            If obj.TriggerUnit.HasValue Then
                sqlParams(11).Value = obj.TriggerUnit.Value
            Else
                sqlParams(11).Value = DBNull.Value
            End If

            sqlParams(12) = New SqlParameter("@EstDuration", SqlDbType.Decimal)
            sqlParams(12).Direction = ParameterDirection.Input
            If obj.EstDuration.HasValue Then
                sqlParams(12).Value = obj.EstDuration.Value
            Else
                sqlParams(12).Value = DBNull.Value
            End If

            sqlParams(13) = New SqlParameter("@Description", SqlDbType.NVarChar, 1024)
            sqlParams(13).Direction = ParameterDirection.Input
            sqlParams(13).Value = obj.Description

            sqlParams(14) = New SqlParameter("@userId", SqlDbType.Int)
            sqlParams(14).Direction = ParameterDirection.Input
            sqlParams(14).Value = userid

            ' As a Bit parameter, True goes as 1 and False as 0; an unset value follows the NULL
            ' rule above.
            sqlParams(15) = New SqlParameter("@BasedOnLastService", SqlDbType.Bit)
            sqlParams(15).Direction = ParameterDirection.Input
            If obj.BasedOnLastService.HasValue Then
                sqlParams(15).Value = obj.BasedOnLastService.Value
            Else
                sqlParams(15).Value = DBNull.Value
            End If

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_PMSchedule", sqlParams)
            Return CLng(ds.Tables(0).Rows(0).Item("ID"))

        End Function
        Public Shared Sub save_PMAssetLink(ByVal PMScheduleID As Long, ByVal IDAssets As String)
            Dim sqlParams(2) As SqlParameter
            sqlParams(0) = New SqlParameter("@ID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            sqlParams(1) = New SqlParameter("@AssetIDs", SqlDbType.VarChar)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = IDAssets

            sqlParams(2) = New SqlParameter("@mode", SqlDbType.VarChar)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = "save_PMAssetLink"
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "ProcPMSchedules", sqlParams)
        End Sub

        Private Shared Function BuildIdParameters(ByVal ids As String, ByVal sqlParams As List(Of SqlParameter)) As String
            Dim names As New List(Of String)
            Dim parts() As String = ids.Split(","c)
            For i As Integer = 0 To parts.Length - 1
                ' Names restart at @KeepID0 on each call, so the list passed in must not already
                ' hold @KeepID parameters.
                Dim name As String = "@KeepID" & i
                Dim p As New SqlParameter(name, SqlDbType.BigInt)
                p.Direction = ParameterDirection.Input
                p.Value = CLng(parts(i).Trim())
                sqlParams.Add(p)
                names.Add(name)
            Next
            Return String.Join(",", names)
        End Function

        ''' <summary>
        ''' Deletes this schedule's instructions whose PMInstructionID is not in the comma-separated
        ''' keep list; an empty string deletes every instruction of the schedule. PMInstructionIDs
        ''' must not be Nothing, since its Length is read.
        ''' </summary>
        Public Shared Sub save_DeletedPMInstruction(ByVal PMScheduleID As Long, PMInstructionIDs As String)
            Dim sqlParams(0) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            Dim sqlDelete As String = ""
            If PMInstructionIDs.Length > 0 Then
                ' The one-element array is copied into a List so BuildIdParameters can append to
                ' it, then turned back into the array ExecuteNonQuery takes. Example: schedule 7
                ' with "3,4" runs "... PMInstructionID not in (@KeepID0,@KeepID1)" with three
                ' parameters.
                Dim allParams As New List(Of SqlParameter)(sqlParams)
                sqlDelete = "delete from PMInstruction where PMScheduleID =@PMScheduleID and PMInstructionID not in (" & BuildIdParameters(PMInstructionIDs, allParams) & ")"
                sqlParams = allParams.ToArray()
            Else
                sqlDelete = "delete from PMInstruction where PMScheduleID =@PMScheduleID "
            End If
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, sqlDelete, sqlParams)
        End Sub

        ''' <summary>
        ''' Sends one instruction's id, sequence number and description to save_PMInstruction and
        ''' returns the "id" column of the first result row. The parent comes from the PMScheduleID
        ''' argument, not from obj. A missing row makes Rows(0) throw.
        ''' </summary>
        Public Shared Function save_PMInstruction(ByVal PMScheduleID As Long, obj As PMInstruction) As Long

            Dim sqlParams(3) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            sqlParams(1) = New SqlParameter("@PMInstructionID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = obj.PMInstructionID

            sqlParams(2) = New SqlParameter("@SeqNo", SqlDbType.Int)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = obj.SeqNo

            ' The description parameter is sized to 200 characters.
            sqlParams(3) = New SqlParameter("@Description", SqlDbType.NVarChar, 200)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = obj.Description

            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_PMInstruction", sqlParams)
            Return CLng(ds.Tables(0).Rows(0).Item("id"))
        End Function

        ''' <summary>
        ''' Same keep-list rule as save_DeletedPMInstruction, but matched on InventoryItemID. The
        ''' list must hold inventory item ids, not PMInventoryID values; an empty string removes all
        ''' of the schedule's inventory rows.
        ''' </summary>
        Public Shared Sub save_DeletedPMInventory(ByVal PMScheduleID As Long, InventoryItemIDs As String)
            Dim sqlParams(0) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            Dim sqlDelete As String = ""
            If InventoryItemIDs.Length > 0 Then
                Dim allParams As New List(Of SqlParameter)(sqlParams)
                sqlDelete = "delete from PMInventory where PMScheduleID =@PMScheduleID and InventoryItemID not in (" & BuildIdParameters(InventoryItemIDs, allParams) & ")"
                sqlParams = allParams.ToArray()
            Else
                sqlDelete = "delete from PMInventory where PMScheduleID =@PMScheduleID "
            End If
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, sqlDelete, sqlParams)
        End Sub

        ''' <summary>
        ''' Same keep-list rule for PMLabour rows, matched on LabourerID; an empty string removes
        ''' every labour row of the schedule.
        ''' </summary>
        Public Shared Sub save_DeletedPMLabour(ByVal PMScheduleID As Long, LabourerIDs As String)
            Dim sqlParams(0) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            Dim sqlDelete As String = ""
            If LabourerIDs.Length > 0 Then
                Dim allParams As New List(Of SqlParameter)(sqlParams)
                sqlDelete = "delete from PMLabour where PMScheduleID =@PMScheduleID and LabourerID not in (" & BuildIdParameters(LabourerIDs, allParams) & ")"
                sqlParams = allParams.ToArray()
            Else
                sqlDelete = "delete from PMLabour where PMScheduleID =@PMScheduleID "
            End If
            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, sqlDelete, sqlParams)
        End Sub

        Public Shared Sub save_PMInventory(ByVal PMScheduleID As Long, obj As PMSchedule_PMInventory)

            Dim sqlParams(3) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            sqlParams(1) = New SqlParameter("@PMInventoryID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = 0

            sqlParams(2) = New SqlParameter("@InventoryItemID", SqlDbType.BigInt)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = obj.InventoryItemID

            sqlParams(3) = New SqlParameter("@EstQty", SqlDbType.Decimal)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = obj.EstQty

            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "save_PMInventory", sqlParams)
        End Sub
        Public Shared Sub save_PMLabour(ByVal PMScheduleID As Long, obj As PMSchedule_PMLabour)

            Dim sqlParams(3) As SqlParameter
            sqlParams(0) = New SqlParameter("@PMScheduleID", SqlDbType.BigInt)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = PMScheduleID

            sqlParams(1) = New SqlParameter("@LabourerID", SqlDbType.BigInt)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = obj.LabourerID

            sqlParams(2) = New SqlParameter("@EstHour", SqlDbType.Decimal)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = obj.EstHour
            sqlParams(3) = New SqlParameter("@PMLabourId", SqlDbType.BigInt)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = 0

            SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.StoredProcedure, "save_PMLabour", sqlParams)
        End Sub
    End Class
End Namespace
