' Loads, saves and deletes job instruction templates, each identified by JitID and tied to an
' asset type and a job type. GetObject uses inline SQL and the DataRow constructor, while
' deletion, saving and the detailed listings call stored procedures. The listing methods return
' raw DataTable or DataSet results instead of objects, so callers read columns by name. Save
' returns the id reported by save_JobInstructionTemplate, and callers can pass that id to
' GetObject or SelectByJitID_WithDetails.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class JobInstructionTemplate
    Public Property JitID() As Integer

    Public Property TemplateName() As [String]

    Public Property AssetType() As Integer

    Public Property JobTypeID() As Integer
    Public Sub New()
    End Sub
    Public Sub New(ByVal row As DataRow)
        If row Is Nothing Then
            Return
        End If
        Utils.MapRow2Object(Of JobInstructionTemplate)(Me, row)
    End Sub

    Public Shared Function GetObject(ByVal JitID As Long) As JobInstructionTemplate

        Dim Params() As SqlParameter = New SqlParameter(1) {}
        Params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = JitID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from JobInstructionTemplate where JitID=@JitID ", Params)
        ' Returns Nothing when no row matches; when several rows match, only the first is mapped.
        If ds.Tables(0).Rows.Count > 0 Then
            Dim obj As JobInstructionTemplate = New JobInstructionTemplate(ds.Tables(0).Rows(0))
            Return obj
        Else
            Return Nothing
        End If

    End Function

    Public Shared Sub delete(ByVal JitID As Long)

        Dim Params() As SqlParameter = New SqlParameter(0) {}
        Params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = JitID

        ' Removal goes through a stored procedure rather than inline SQL, so that procedure
        ' decides exactly which rows are removed.
        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.StoredProcedure, "JobInstructionTemplate_Delete ", Params)
    End Sub

    Public Shared Function SelectByJitID_WithDetails(ByVal JitID As Long) As DataTable
        Dim Params() As SqlParameter = New SqlParameter(0) {}

        Params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = JitID

        ' Only the first table of the result is returned, and any further result sets from the
        ' procedure are dropped.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__JobInstructionTemplateLink_SelectByJitID_WithDetails", Params)
        Return ds.Tables(0)
    End Function

    Public Shared Function SelectAll_WithDetails() As DataSet
        ' Takes no parameters and returns the whole DataSet, so every result set the procedure
        ' produces reaches the caller.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__JobInstructionTemplate_SelectAll_WithDetails")
        Return ds
    End Function

    Public Shared Function Save(ByVal obj As JobInstructionTemplate, ByVal userId As Long) As Long

        Dim Params() As SqlParameter = New SqlParameter(4) {}

        Params(0) = New SqlParameter("@JitID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = obj.JitID


        ' With Size set to 50, SqlClient sends at most 50 characters, so a longer TemplateName is
        ' cut off before it reaches the procedure.
        Params(1) = New SqlParameter("@TemplateName", SqlDbType.NVarChar, 50)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = obj.TemplateName


        Params(2) = New SqlParameter("@AssetType", SqlDbType.Int)
        Params(2).Direction = ParameterDirection.Input
        Params(2).Value = obj.AssetType


        Params(3) = New SqlParameter("@JobTypeID", SqlDbType.Int)
        Params(3).Direction = ParameterDirection.Input
        Params(3).Value = obj.JobTypeID


        Params(4) = New SqlParameter("@userId", SqlDbType.Int)
        Params(4).Direction = ParameterDirection.Input
        Params(4).Value = userId

        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_JobInstructionTemplate", Params)
        ' The id is read from column id of the first row, so a row with id 9 returns 9. An empty
        ' result makes Rows(0) throw.
        Return CLng(ds.Tables(0).Rows(0)("id"))

    End Function

    ''' <summary>
    ''' TemplateName defaults to an empty string, which is sent as a value rather than as a database
    ''' null. The procedure decides how it filters on that value.
    ''' </summary>
    Public Shared Function SelectByAssetTypeAndJobType_WithDetails(ByVal AssetTypeID As Long, ByVal JobTypeID As Long, Optional TemplateName As String = "") As DataSet
        Dim Params() As SqlParameter = New SqlParameter(2) {}
        Params(0) = New SqlParameter("@AssetTypeID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = AssetTypeID
        Params(1) = New SqlParameter("@JobTypeID", SqlDbType.BigInt)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = JobTypeID
        Params(2) = New SqlParameter("@TemplateName", SqlDbType.VarChar)
        Params(2).Direction = ParameterDirection.Input
        Params(2).Value = TemplateName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "CSP__JobInstructionTemplate_SelectByAssetTypeAndJobType_WithDetails", Params)
        Return ds
    End Function

End Class
