' Reads time/meter frequency types straight from the TimeMeterFrequencyType table using text
' queries. Listings come back as raw DataTables, while a single lookup by ID is mapped into a
' TimeMeterFrequencyType object through the DataRow constructor.
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Public Class TimeMeterFrequencyType


    Public Property TimeMeterFrequencyTypeID As Integer

    Public Property FrequencyCode As String

    Public Property FrequencyDescription As String

    Public Property TypeID As Integer

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Passing Nothing leaves all properties at their defaults.
    ''' </summary>
    Public Sub New(ByVal row As DataRow)
        If row Is Nothing Then Exit Sub
        Utils.MapRow2Object(Of TimeMeterFrequencyType)(Me, row)
    End Sub

    Public Shared Function getAll() As DataTable
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from TimeMeterFrequencyType ", Nothing)
        Return ds.Tables(0)
    End Function

    ''' <summary>
    ''' The ID is sent as a BigInt parameter rather than placed into the SQL text. When no row
    ''' matches, the result is Nothing, and if several rows match, only the first is used.
    ''' </summary>
    Public Shared Function GetObject(ByVal TimeMeterFrequencyTypeID As Long) As TimeMeterFrequencyType
        Dim param(1) As SqlParameter
        param(0) = New SqlParameter("@TimeMeterFrequencyTypeID", SqlDbType.BigInt)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = TimeMeterFrequencyTypeID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from TimeMeterFrequencyType where TimeMeterFrequencyTypeID=@TimeMeterFrequencyTypeID ", param)
        If ds.Tables(0).Rows.Count > 0 Then
            Return New TimeMeterFrequencyType(ds.Tables(0).Rows(0))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the rows whose TypeID equals the argument. When nothing matches, the result is an
    ''' empty table, not Nothing.
    ''' </summary>
    Public Shared Function getAllByTypeId(ByVal TypeID As Long) As DataTable
        Dim param(1) As SqlParameter
        param(0) = New SqlParameter("@TypeID", SqlDbType.BigInt)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = TypeID

        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select * from TimeMeterFrequencyType where TypeID=@TypeID ", param)

        Return ds.Tables(0)
    End Function
End Class
