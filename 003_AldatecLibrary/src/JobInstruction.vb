' Loads, lists, deletes, re-sequences and saves the instruction rows that belong to a job, using
' one JobInstruction instance per database row. Reads run parameterised text queries against the
' JobInstruction table and turn each returned DataRow into an object through the DataRow
' constructor. Writes go either straight to the table (delete, updateSequence) or through the
' save_JobInstruction stored procedure (Save). Every call opens its work against
' Utils.ConnectionString, so instances hold no connection or other shared state between calls.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class JobInstruction
#Region "   Properties  "

	Public Property JobInstructionID As Integer
	Public Property JobID As Integer
	Public Property SeqNo As Integer?
	Public Property Description As String
	Public Property DateDueStart As Date?
	Public Property TimeDueStart As Date?
	Public Property DateStarted As Date?
	Public Property TimeStarted As Date?
	Public Property DateDueFinish As Date?
	Public Property TimeDueFinish As Date?
	Public Property DateFinished As Date?
	Public Property TimeFinished As Date?
	Public Property EstCost As Decimal?
	Public Property ActCost As Decimal?

#End Region

	''' <summary>
	''' A Nothing row leaves every property at its default (0 for the IDs, Nothing for the nullable
	''' fields); otherwise this instance and the row are handed to Utils.MapRow2Object.
	''' </summary>
	Sub New(row As DataRow)
		If row Is Nothing Then Exit Sub
		Utils.MapRow2Object(Me, row)
	End Sub

	''' <summary>
	''' Returns Nothing rather than throwing when no row matches; if several rows matched, only the
	''' first would be used.
	''' </summary>
	Public Shared Function GetObject(JobInstructionID As Long) As JobInstruction
		Dim jobInstructionIDParam = New SqlParameter("@JobInstructionID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInstructionID}
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobInstruction where JobInstructionID=@JobInstructionID ", jobInstructionIDParam, Nothing)
		If ds.Tables(0).Rows.Count > 0 Then Return New JobInstruction(ds.Tables(0).Rows(0)) Else Return Nothing
	End Function

	''' <summary>
	''' Always returns a list, empty when the job has no instructions. The query has no ORDER BY, so
	''' SeqNo does not decide the order of the list.
	''' </summary>
	Public Shared Function getByJobID(JobID As Long) As List(Of JobInstruction)
		Dim l = New List(Of JobInstruction)
		Dim jobIDParam = New SqlParameter("@JobID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobID}
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from JobInstruction where JobID=@JobID ", jobIDParam, Nothing)
		For Each row As DataRow In ds.Tables(0).Rows : l.Add(New JobInstruction(row)) : Next row
		Return l
	End Function

	''' <summary>
	''' Deleting an ID that does not exist changes nothing and raises no error.
	''' </summary>
	Public Shared Sub delete(JobInstructionID As Long)
		Dim jobInstructionIDParam = New SqlParameter("@JobInstructionID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInstructionID}
		Dim ds = SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "delete from JobInstruction where JobInstructionID=@JobInstructionID ", jobInstructionIDParam)
	End Sub

	''' <summary>
	''' Changes only SeqNo on the one matching row and leaves every other column as stored.
	''' </summary>
	Public Shared Sub updateSequence(JobInstructionID As Long, SeqNo As Integer)
		Dim jobInstructionIDParam = New SqlParameter("@JobInstructionID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = JobInstructionID}
		Dim seqNoParam = New SqlParameter("@SeqNo", SqlDbType.Int) With {.Direction = ParameterDirection.Input, .Value = SeqNo}
		Dim ds = SqlHelper.ExecuteNonQuery(Utils.ConnectionString, CommandType.Text, "update JobInstruction set SeqNo=@SeqNo where JobInstructionID=@JobInstructionID ", jobInstructionIDParam, seqNoParam)
	End Sub

	''' <summary>
	''' Sends every property to save_JobInstruction and returns the "id" column of the first row of
	''' the first result table. If the procedure returns no row, Rows(0) throws.
	''' </summary>
	Public Shared Function Save(obj As JobInstruction, userId As Long) As Long
		Dim jobInstructionIDParam = New SqlParameter("@JobInstructionID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.JobInstructionID}
		Dim jobIDParam = New SqlParameter("@JobID", SqlDbType.BigInt) With {.Direction = ParameterDirection.Input, .Value = obj.JobID}
		' CObj gives both branches of If the type Object, so a value such as 3 is boxed and
		' Nothing becomes DBNull.Value. The Integer and DBNull branches would otherwise have no
		' common type.
		Dim seqNoParam = New SqlParameter("@SeqNo", SqlDbType.Int) With {.Direction = ParameterDirection.Input, .Value = If(obj.SeqNo.HasValue, CObj(obj.SeqNo.Value), DBNull.Value)}
		' Description is declared as NVarChar of size 200.
		Dim descriptionParam = New SqlParameter("@Description", SqlDbType.NVarChar, 200) With {.Direction = ParameterDirection.Input, .Value = obj.Description}
		Dim dateDueStartParam = New SqlParameter("@DateDueStart", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		' Each nullable property below follows the same rule: an empty value is sent as
		' DBNull.Value, which the procedure receives as SQL NULL.
		If obj.DateDueStart.HasValue Then dateDueStartParam.Value = obj.DateDueStart.Value Else dateDueStartParam.Value = DBNull.Value

		Dim timeDueStartParam = New SqlParameter("@TimeDueStart", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.TimeDueStart.HasValue Then timeDueStartParam.Value = obj.TimeDueStart.Value Else timeDueStartParam.Value = DBNull.Value

		Dim dateStartedParam = New SqlParameter("@DateStarted", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.DateStarted.HasValue Then dateStartedParam.Value = obj.DateStarted.Value Else dateStartedParam.Value = DBNull.Value

		Dim timeStartedParam = New SqlParameter("@TimeStarted", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.TimeStarted.HasValue Then timeStartedParam.Value = obj.TimeStarted.Value Else timeStartedParam.Value = DBNull.Value

		Dim dateDueFinishParam = New SqlParameter("@DateDueFinish", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.DateDueFinish.HasValue Then dateDueFinishParam.Value = obj.DateDueFinish.Value Else dateDueFinishParam.Value = DBNull.Value

		Dim timeDueFinishParam = New SqlParameter("@TimeDueFinish", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.TimeDueFinish.HasValue Then timeDueFinishParam.Value = obj.TimeDueFinish.Value Else timeDueFinishParam.Value = DBNull.Value

		Dim dateFinishedParam = New SqlParameter("@DateFinished", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.DateFinished.HasValue Then dateFinishedParam.Value = obj.DateFinished.Value Else dateFinishedParam.Value = DBNull.Value

		Dim timeFinishedParam = New SqlParameter("@TimeFinished", SqlDbType.DateTime) With {.Direction = ParameterDirection.Input}
		If obj.TimeFinished.HasValue Then timeFinishedParam.Value = obj.TimeFinished.Value Else timeFinishedParam.Value = DBNull.Value

		Dim estCostParam = New SqlParameter("@EstCost", SqlDbType.Decimal) With {.Direction = ParameterDirection.Input}
		If obj.EstCost.HasValue Then estCostParam.Value = obj.EstCost.Value Else estCostParam.Value = DBNull.Value

		Dim actCostParam = New SqlParameter("@ActCost", SqlDbType.Decimal) With {.Direction = ParameterDirection.Input}
		If obj.ActCost.HasValue Then actCostParam.Value = obj.ActCost.Value Else actCostParam.Value = DBNull.Value


		' The parameters are passed as an array, so adding a column means building its
		' SqlParameter above and appending it to this list.
		Dim ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "save_JobInstruction", jobInstructionIDParam, jobIDParam, seqNoParam, descriptionParam, dateDueStartParam, timeDueStartParam, dateStartedParam, timeStartedParam, dateDueFinishParam, timeDueFinishParam, dateFinishedParam, timeFinishedParam, estCostParam, actCostParam)
		Return ds.Tables(0).Rows(0)("id")
	End Function
End Class
