' Maps rows of the Instruction table to Instruction objects and back. GetObject and delete run
' inline parameterised SQL keyed by InstructionID. save sends the three properties to the
' save_Instruction stored procedure and returns the id it reports. GetObject relies on the DataRow
' constructor to turn a query result into an object.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Public Class Instruction
    Public Property InstructionID() As Integer
    Public Property SeqNo() As Integer
    Public Property Description() As [String]
    Public Sub New()
    End Sub

    ''' <summary>
    ''' A Nothing row leaves every property at its default (0 or Nothing), the same state the
    ''' parameterless constructor gives.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        If row Is Nothing Then
            Return
        End If
        Utils.MapRow2Object(Of Instruction)(Me, row)
    End Sub

    Public Shared Function GetObject(ByVal InstructionID As Long) As Instruction

        Dim Params() As SqlParameter = New SqlParameter(0) {}
        Params(0) = New SqlParameter("@InstructionID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InstructionID
        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.Text, "select * from Instruction where InstructionID=@InstructionID", Params)
        ' An unmatched id gives an empty first table, so the caller gets Nothing rather than an
        ' exception. If several rows match, only the first is mapped.
        If ds.Tables(0).Rows.Count > 0 Then
            Dim obj As Instruction = New Instruction(ds.Tables(0).Rows(0))
            Return obj
        Else
            Return Nothing
        End If

    End Function

    Public Shared Sub delete(ByVal InstructionID As Long)

        Dim Params() As SqlParameter = New SqlParameter(0) {}
        Params(0) = New SqlParameter("@InstructionID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = InstructionID

        SqlHelper.ExecuteNonQuery(ConnectionString, CommandType.Text, "delete from Instruction where InstructionID=@InstructionID", Params)
    End Sub

    Public Shared Function save(ByVal obj As Instruction, ByVal userId As Long) As Long

        Dim Params() As SqlParameter = New SqlParameter(2) {}

        Params(0) = New SqlParameter("@InstructionID", SqlDbType.BigInt)
        Params(0).Direction = ParameterDirection.Input
        Params(0).Value = obj.InstructionID
        Params(1) = New SqlParameter("@SeqNo", SqlDbType.Int)
        Params(1).Direction = ParameterDirection.Input
        Params(1).Value = obj.SeqNo
        Params(2) = New SqlParameter("@Description", SqlDbType.NVarChar)
        Params(2).Direction = ParameterDirection.Input
        Params(2).Value = obj.Description


        Dim ds As DataSet = SqlHelper.ExecuteDataset(ConnectionString, CommandType.StoredProcedure, "save_Instruction", Params)
        ' The id is read from column id of the first returned row, so a row with id 17 returns 17.
        ' A procedure that returns no rows makes Rows(0) throw.
        Return CLng(ds.Tables(0).Rows(0)("id"))
    End Function
End Class
