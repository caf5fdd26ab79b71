Imports System.Data.SqlClient

''' <summary>
''' Runs stored procedures and SQL text on one database with the parameters added since the last
''' Reset.
''' </summary>
Public Class SQLService
    Private ReadOnly m_ConnectionString As String
    ''' <summary>
    ''' Parameters build up across calls until Reset, and every Execute method sends the whole list,
    ''' so Reset must come before the parameters of a new command.
    ''' </summary>
    Private ReadOnly m_Parameters As New List(Of SqlParameter)
    ''' <summary>
    ''' Only Connect and Disconnect use this connection; the Execute methods each pass the
    ''' connection string instead, so they work without Connect.
    ''' </summary>
    Private m_Connection As IDbConnection

    Public Sub New(connectionString As String)
        m_ConnectionString = connectionString
    End Sub

    Public Sub AddParameter(name As String, type As SqlDbType, value As Object)
        m_Parameters.Add(New SqlParameter(name, type) With {.Value = value})
    End Sub

    Public Sub Reset()
        m_Parameters.Clear()
    End Sub

    ''' <summary>Opens a connection; throws when the database can't be reached.</summary>
    Public Sub Connect()
        If m_Connection Is Nothing Then m_Connection = SqlHelper.CreateConnection(m_ConnectionString)
        ' Reuses the connection from an earlier call and opens it only when it is not already
        ' open.
        If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()
    End Sub

    Public Sub Disconnect()
        ' Setting Nothing after disposing makes the next Connect create a new connection.
        If m_Connection IsNot Nothing Then m_Connection.Dispose()
        m_Connection = Nothing
    End Sub

    Public Function ExecuteSPDataSet(spName As String) As DataSet
        Return SqlHelper.ExecuteDataset(m_ConnectionString, CommandType.StoredProcedure, spName, m_Parameters.ToArray())
    End Function

    Public Function ExecuteSqlDataSet(sql As String) As DataSet
        Return SqlHelper.ExecuteDataset(m_ConnectionString, CommandType.Text, sql, m_Parameters.ToArray())
    End Function

    Public Sub ExecuteSql(sql As String)
        SqlHelper.ExecuteNonQuery(m_ConnectionString, CommandType.Text, sql, m_Parameters.ToArray())
    End Sub
End Class
