' Stand-in for Microsoft.ApplicationBlocks.Data.SqlHelper (the data access application block the
' code calls and the sources don't hold). SQL Server can't run here: each call is handed on to
' MariaDB through MySqlConnector. The connection string stays in SQL Server form (Data Source,
' Initial Catalog, User ID, Password); the session runs with MSSQL in sql_mode; a procedure is
' called with the parameters given by name, NULL for the others; every result set becomes a table;
' output values are copied back into the SqlParameter objects. The given T-SQL that MariaDB can't
' read is translated (TOP n, two-argument ISNULL, CAST(x AS BIT), + joining strings).
' CreateConnection and BulkCopy stand in for the SqlConnection and SqlBulkCopy that a few callers
' open themselves.
Imports System.Collections.Concurrent
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports MySqlConnector

Namespace Microsoft.ApplicationBlocks.Data

    Public NotInheritable Class SqlHelper

        Private Const SESSION_MODE As String = "SET SESSION sql_mode='STRICT_TRANS_TABLES,ERROR_FOR_DIVISION_BY_ZERO,NO_ENGINE_SUBSTITUTION,MSSQL';"

        Private Shared ReadOnly m_ConnectionStrings As New ConcurrentDictionary(Of String, String)
        Private Shared ReadOnly m_Procedures As New ConcurrentDictionary(Of String, List(Of String()))
        Private Shared ReadOnly m_BitColumns As New ConcurrentDictionary(Of String, HashSet(Of String))

        Private Sub New()
        End Sub

#Region "Execute"

        Public Shared Function ExecuteDataset(connectionString As String, commandType As CommandType, commandText As String, ParamArray commandParameters As SqlParameter()) As DataSet
            Return Execute(connectionString, commandType, commandText, commandParameters, 0, CancellationToken.None)
        End Function

        Public Shared Function ExecuteDatasetAsync(connectionString As String, commandType As CommandType, commandText As String, commandParameters As SqlParameter(), cancellationToken As CancellationToken) As Task(Of DataSet)
            Return Task.Run(Function() CType(Execute(connectionString, commandType, commandText, commandParameters, 0, cancellationToken), DataSet), cancellationToken)
        End Function

        Public Shared Function ExecuteNonQuery(connectionString As String, commandType As CommandType, commandText As String, ParamArray commandParameters As SqlParameter()) As Integer
            Return CInt(Execute(connectionString, commandType, commandText, commandParameters, 1, CancellationToken.None))
        End Function

        ''' <summary>
        ''' Unlike the library overload, which takes a SqlTransaction, this stub accepts only a
        ''' MySqlTransaction from a CreateConnection connection; any other transaction makes ToMySql
        ''' throw InvalidOperationException.
        ''' </summary>
        Public Shared Function ExecuteNonQuery(transaction As IDbTransaction, commandType As CommandType, commandText As String, ParamArray commandParameters As SqlParameter()) As Integer
            Return CInt(Execute(ToMySql(transaction), commandType, commandText, commandParameters, 1, CancellationToken.None))
        End Function

        Public Shared Function ExecuteScalar(connectionString As String, commandType As CommandType, commandText As String, ParamArray commandParameters As SqlParameter()) As Object
            Return Execute(connectionString, commandType, commandText, commandParameters, 2, CancellationToken.None)
        End Function

        Public Shared Function ExecuteScalar(transaction As IDbTransaction, commandType As CommandType, commandText As String, ParamArray commandParameters As SqlParameter()) As Object
            Return Execute(ToMySql(transaction), commandType, commandText, commandParameters, 2, CancellationToken.None)
        End Function

        ''' <summary>
        ''' A not yet opened connection to the database the SQL Server style connection string names,
        ''' for callers that hold a transaction themselves: Open, BeginTransaction, then the
        ''' transaction overloads above, Commit or Rollback, Close.
        ''' </summary>
        Public Shared Function CreateConnection(connectionString As String) As IDbConnection
            Return New MySqlConnection(ToMySql(connectionString))
        End Function

        Private Shared Function ToMySql(transaction As IDbTransaction) As MySqlTransaction
            Dim tran As MySqlTransaction = TryCast(transaction, MySqlTransaction)
            If tran Is Nothing Then Throw New InvalidOperationException("The transaction must come from a connection opened through SqlHelper.CreateConnection.")
            Return tran
        End Function

        ' kind: 0 DataSet, 1 rows affected, 2 first value
        Private Shared Function Execute(connectionString As String, commandType As CommandType, commandText As String, commandParameters As SqlParameter(), kind As Integer, token As CancellationToken) As Object
            Using conn As New MySqlConnection(ToMySql(connectionString))
                conn.Open()
                Return Execute(conn, Nothing, commandType, commandText, commandParameters, kind, token)
            End Using
        End Function

        Private Shared Function Execute(tran As MySqlTransaction, commandType As CommandType, commandText As String, commandParameters As SqlParameter(), kind As Integer, token As CancellationToken) As Object
            Return Execute(tran.Connection, tran, commandType, commandText, commandParameters, kind, token)
        End Function

        Private Shared Function Execute(conn As MySqlConnection, tran As MySqlTransaction, commandType As CommandType, commandText As String, commandParameters As SqlParameter(), kind As Integer, token As CancellationToken) As Object
            Dim given As New List(Of SqlParameter)
            If commandParameters IsNot Nothing Then given.AddRange(commandParameters.Where(Function(p) p IsNot Nothing))
            Dim boolColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim outputs As New List(Of KeyValuePair(Of String, SqlParameter))
            Dim sql As New StringBuilder(SESSION_MODE)

            Using cmd As New MySqlCommand() With {.Connection = conn, .Transaction = tran}
                If commandType = CommandType.StoredProcedure Then
                    Dim name As String = commandText.Trim().Replace("[", "").Replace("]", "")
                    If name.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then name = name.Substring(4)
                    ' MariaDB names hold at most 64 characters: a longer procedure is stored under its first 64.
                    If name.Length > 64 Then name = name.Substring(0, 64)
                    Dim args As New List(Of String)
                    Dim declared As List(Of String()) = ProcedureParameters(conn, tran, name)
                    For i As Integer = 0 To declared.Count - 1
                        ' Given parameters are matched by declared name only, so one that matches
                        ' no declared parameter is neither sent nor written back; a ReturnValue
                        ' parameter therefore gets nothing here, whereas SqlClient sets it to the
                        ' procedure's return code.
                        Dim p As SqlParameter = given.FirstOrDefault(Function(g) SameName(g.ParameterName, declared(i)(0)))
                        Dim arg As String = "NULL"
                        If p IsNot Nothing Then
                            arg = "@p" & i
                            cmd.Parameters.AddWithValue(arg, ValueOf(p))
                        End If
                        If declared(i)(1) = "IN" Then
                            args.Add(arg)
                        Else
                            sql.Append("SET @_o").Append(i).Append("=").Append(arg).Append(";")
                            args.Add("@_o" & i)
                            If p IsNot Nothing AndAlso p.Direction <> ParameterDirection.Input Then outputs.Add(New KeyValuePair(Of String, SqlParameter)("@_o" & i, p))
                        End If
                    Next
                    sql.Append("CALL `").Append(name).Append("`(").Append(String.Join(",", args)).Append(")")
                Else
                    ' For text commands this stub reads no values back, so an Output or
                    ' InputOutput parameter keeps the value it had, whereas SqlClient fills it
                    ' after the batch runs.
                    For Each p As SqlParameter In given
                        If Not cmd.Parameters.Contains(p.ParameterName) Then cmd.Parameters.AddWithValue(p.ParameterName, ValueOf(p))
                    Next
                    Dim isnullColumns As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    sql.Append(Translate(commandText, boolColumns, isnullColumns))
                    If isnullColumns.Count > 0 Then
                        Dim bits As HashSet(Of String) = BitColumns(conn, tran)
                        For Each kv In isnullColumns
                            If bits.Contains(kv.Value) Then boolColumns.Add(kv.Key)
                        Next
                    End If
                End If
                cmd.CommandText = sql.ToString()

                Dim result As Object = Nothing
                Using token.Register(Sub() cmd.Cancel())
                    If kind = 1 Then
                        result = cmd.ExecuteNonQuery()
                    Else
                        Dim ds As New DataSet()
                        Using reader As MySqlDataReader = cmd.ExecuteReader()
                            Do
                                If reader.FieldCount > 0 Then
                                    ds.Tables.Add(LoadTable(reader, If(ds.Tables.Count = 0, "Table", "Table" & ds.Tables.Count), boolColumns))
                                End If
                            Loop While reader.NextResult()
                        End Using
                        token.ThrowIfCancellationRequested()
                        If kind = 0 Then
                            result = ds
                        ElseIf ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                            result = ds.Tables(0).Rows(0)(0)
                        End If
                    End If
                End Using

                If outputs.Count > 0 Then
                    Using read As New MySqlCommand("SELECT " & String.Join(",", outputs.Select(Function(o) o.Key)), conn, tran)
                        Using reader As MySqlDataReader = read.ExecuteReader()
                            reader.Read()
                            For i As Integer = 0 To outputs.Count - 1
                                outputs(i).Value.Value = OutputValue(reader.GetValue(i), outputs(i).Value)
                            Next
                        End Using
                    End Using
                End If
                Return result
            End Using
        End Function

        Private Shared Function LoadTable(reader As MySqlDataReader, tableName As String, boolColumns As HashSet(Of String)) As DataTable
            Dim dt As New DataTable(tableName)
            Dim schema = reader.GetColumnSchema()
            Dim toBool(reader.FieldCount - 1) As Boolean
            For i As Integer = 0 To reader.FieldCount - 1
                Dim t As Type = reader.GetFieldType(i)
                If boolColumns.Contains(reader.GetName(i)) OrElse (reader.GetDataTypeName(i).Equals("BIT", StringComparison.OrdinalIgnoreCase) AndAlso schema(i).ColumnSize.GetValueOrDefault() = 1) Then
                    t = GetType(Boolean)
                    toBool(i) = True
                End If
                Dim colName As String = reader.GetName(i)
                If colName = "" Then colName = "Column" & (i + 1)
                Dim unique As String = colName
                Dim n As Integer = 0
                While dt.Columns.Contains(unique)
                    n += 1
                    unique = colName & n
                End While
                dt.Columns.Add(unique, t)
            Next
            dt.BeginLoadData()
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                For i As Integer = 0 To values.Length - 1
                    If toBool(i) AndAlso Not TypeOf values(i) Is DBNull Then values(i) = Convert.ToBoolean(values(i))
                Next
                dt.Rows.Add(values)
            End While
            dt.EndLoadData()
            dt.AcceptChanges()
            Return dt
        End Function

        Private Shared Function ValueOf(p As SqlParameter) As Object
            ' Nothing is sent as NULL in this stub, whereas SqlClient treats a parameter whose
            ' Value is Nothing as not supplied, so the procedure's default applies or the call
            ' fails.
            If p.Value Is Nothing Then Return DBNull.Value
            ' SQL Server stores any non-zero bit as 1.
            If p.SqlDbType = SqlDbType.Bit AndAlso Not TypeOf p.Value Is DBNull Then Return Convert.ToBoolean(p.Value)
            Return p.Value
        End Function

        Private Shared Function OutputValue(value As Object, p As SqlParameter) As Object
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            Select Case p.SqlDbType
                Case SqlDbType.Int : Return Convert.ToInt32(value)
                Case SqlDbType.BigInt : Return Convert.ToInt64(value)
                Case SqlDbType.SmallInt : Return Convert.ToInt16(value)
                Case SqlDbType.TinyInt : Return Convert.ToByte(value)
                Case SqlDbType.Bit : Return Convert.ToBoolean(value)
                Case SqlDbType.Decimal, SqlDbType.Money, SqlDbType.SmallMoney : Return Convert.ToDecimal(value)
                Case SqlDbType.Float : Return Convert.ToDouble(value)
                Case SqlDbType.Timestamp, SqlDbType.Binary, SqlDbType.VarBinary, SqlDbType.Image
                    If TypeOf value Is Byte() Then Return value
                    Return BitConverter.GetBytes(Convert.ToInt64(value))
                Case SqlDbType.VarChar, SqlDbType.NVarChar, SqlDbType.Char, SqlDbType.NChar, SqlDbType.Text, SqlDbType.NText
                    If TypeOf value Is Byte() Then Return Encoding.UTF8.GetString(CType(value, Byte()))
                    Return value.ToString()
            End Select
            Return value
        End Function

        Private Shared Function SameName(given As String, declared As String) As Boolean
            Dim g As String = given.TrimStart("@"c)
            Return g.Equals(declared, StringComparison.OrdinalIgnoreCase) OrElse
                (declared.StartsWith("p_", StringComparison.OrdinalIgnoreCase) AndAlso g.Equals(declared.Substring(2), StringComparison.OrdinalIgnoreCase))
        End Function

        ' Names of the database's bit (BOOLEAN) columns.
        Private Shared Function BitColumns(conn As MySqlConnection, tran As MySqlTransaction) As HashSet(Of String)
            Return m_BitColumns.GetOrAdd(conn.DataSource & "/" & conn.Database, Function(k)
                                                                                  Dim names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                                                                                  Using cmd As New MySqlCommand("SELECT DISTINCT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA=DATABASE() AND COLUMN_TYPE='tinyint(1)'", conn, tran)
                                                                                      Using reader As MySqlDataReader = cmd.ExecuteReader()
                                                                                          While reader.Read()
                                                                                              names.Add(reader.GetString(0))
                                                                                          End While
                                                                                      End Using
                                                                                  End Using
                                                                                  Return names
                                                                              End Function)
        End Function

        ' Name and mode (IN, OUT, INOUT) of each parameter of the procedure, in declared order.
        Private Shared Function ProcedureParameters(conn As MySqlConnection, tran As MySqlTransaction, name As String) As List(Of String())
            Dim key As String = conn.DataSource & "/" & conn.Database & "/" & name.ToLowerInvariant()
            Return m_Procedures.GetOrAdd(key, Function(k)
                                                  Dim list As New List(Of String())
                                                  Using cmd As New MySqlCommand("SELECT PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS WHERE SPECIFIC_SCHEMA=DATABASE() AND SPECIFIC_NAME=@name AND ROUTINE_TYPE='PROCEDURE' AND ORDINAL_POSITION>0 ORDER BY ORDINAL_POSITION", conn, tran)
                                                      cmd.Parameters.AddWithValue("@name", name)
                                                      Using reader As MySqlDataReader = cmd.ExecuteReader()
                                                          While reader.Read()
                                                              list.Add({reader.GetString(0), reader.GetString(1).ToUpperInvariant()})
                                                          End While
                                                      End Using
                                                  End Using
                                                  Return list
                                              End Function)
        End Function

#End Region

#Region "Connection string"

        ' Reads the SQL Server style connection string the program keeps and gives the same server,
        ' database and login in MySqlConnector form.
        Friend Shared Function ToMySql(connectionString As String) As String
            Return m_ConnectionStrings.GetOrAdd(If(connectionString, ""), Function(cs)
                Dim src As New DbConnectionStringBuilder() With {.ConnectionString = cs}
                Dim b As New MySqlConnectionStringBuilder()
                Dim host As String = Pick(src, "Data Source", "Server", "Address", "Addr", "Network Address", "Host")
                If host.StartsWith("tcp:", StringComparison.OrdinalIgnoreCase) Then host = host.Substring(4)
                If host.Contains(",") Then
                    b.Port = CUInt(host.Substring(host.IndexOf(",") + 1).Trim())
                    host = host.Substring(0, host.IndexOf(","))
                End If
                If host.Contains("\") Then host = host.Substring(0, host.IndexOf("\"))
                If host = "" OrElse host = "." OrElse host.Equals("(local)", StringComparison.OrdinalIgnoreCase) Then host = "localhost"
                b.Server = host.Trim()
                Dim port As String = Pick(src, "Port")
                If port <> "" Then b.Port = CUInt(port)
                b.Database = Pick(src, "Initial Catalog", "Database")
                b.UserID = Pick(src, "User ID", "UID", "User", "Username")
                b.Password = Pick(src, "Password", "PWD")
                Dim integrated As String = Pick(src, "Integrated Security", "Trusted_Connection").ToLowerInvariant()
                If b.UserID = "" AndAlso (integrated = "true" OrElse integrated = "sspi" OrElse integrated = "yes") Then b.UserID = Environment.UserName
                Dim timeout As String = Pick(src, "Connect Timeout", "Connection Timeout", "Timeout")
                If timeout <> "" Then b.ConnectionTimeout = CUInt(timeout)
                b.SslMode = MySqlSslMode.None
                b.AllowUserVariables = True
                b.ConvertZeroDateTime = True
                Return b.ConnectionString
            End Function)
        End Function

        Private Shared Function Pick(src As DbConnectionStringBuilder, ParamArray keys As String()) As String
            For Each k As String In keys
                Dim v As Object = Nothing
                If src.TryGetValue(k, v) AndAlso v IsNot Nothing Then Return v.ToString()
            Next
            Return ""
        End Function

#End Region

#Region "T-SQL translation"

        ' Rewrites only what MariaDB can't read, or reads otherwise, of the given T-SQL:
        ' SELECT TOP n -> LIMIT n; ISNULL(a, b) -> IFNULL(a, b); CAST(x AS BIT) -> an integer column
        ' returned as Boolean; + next to a string literal -> || (string join under MSSQL mode).
        Friend Shared Function Translate(sql As String, boolColumns As HashSet(Of String), isnullColumns As Dictionary(Of String, String)) As String
            Dim top As Match = Regex.Match(sql, "^(\s*select\s+(?:distinct\s+)?)top\s*\(?\s*(\d+)\s*\)?\s", RegexOptions.IgnoreCase)
            If top.Success Then
                sql = top.Groups(1).Value & sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(2).Value
            End If
            sql = Regex.Replace(sql, "cast\s*\(([^()]*?)\s+as\s+bit\s*\)(?=(?:\s+as)?\s+(\w+))?", Function(m)
                                                                                               If m.Groups(2).Success Then boolColumns.Add(m.Groups(2).Value)
                                                                                               Return "cast(" & m.Groups(1).Value & " as signed)"
                                                                                           End Function, RegexOptions.IgnoreCase)
            ' Walk the text outside string literals.
            Dim sb As New StringBuilder(sql.Length + 8)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c Then
                    Dim j As Integer = LiteralEnd(sql, i)
                    sb.Append(sql, i, j - i)
                    i = j
                    Continue While
                End If
                If c = "+"c AndAlso (PrevToken(sql, i) = "'"c OrElse NextToken(sql, i) = "'"c) Then
                    sb.Append("||")
                    i += 1
                    Continue While
                End If
                Dim isnull As Match = Regex.Match(sql.Substring(i), "^isnull\s*\(", RegexOptions.IgnoreCase)
                Dim comma, close As Integer
                If isnull.Success AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c)) AndAlso TopLevelComma(sql, i + isnull.Length, comma, close) Then
                    ' ISNULL takes the type of its first argument: a bit column stays Boolean.
                    Dim first As Match = Regex.Match(sql.Substring(i + isnull.Length, comma - i - isnull.Length), "^\s*(?:[\w\[\]]+\.)?\[?(\w+)\]?\s*$")
                    Dim aliasName As Match = Regex.Match(sql.Substring(close + 1), "^\s+(?:as\s+)?\[?(\w+)", RegexOptions.IgnoreCase)
                    If first.Success AndAlso aliasName.Success Then isnullColumns(aliasName.Groups(1).Value) = first.Groups(1).Value
                    sb.Append("ifnull")
                    i += 6
                    Continue While
                End If
                sb.Append(c)
                i += 1
            End While
            Return sb.ToString()
        End Function

        Private Shared Function LiteralEnd(sql As String, start As Integer) As Integer
            Dim j As Integer = start + 1
            While j < sql.Length
                If sql(j) = "'"c Then
                    If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                        j += 2
                        Continue While
                    End If
                    Return j + 1
                End If
                j += 1
            End While
            Return sql.Length
        End Function

        Private Shared Function PrevToken(sql As String, i As Integer) As Char
            Dim j As Integer = i - 1
            While j >= 0 AndAlso Char.IsWhiteSpace(sql(j))
                j -= 1
            End While
            Return If(j >= 0, sql(j), " "c)
        End Function

        Private Shared Function NextToken(sql As String, i As Integer) As Char
            Dim j As Integer = i + 1
            While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                j += 1
            End While
            Return If(j < sql.Length, sql(j), " "c)
        End Function

        ' Finds the comma between the two arguments and the closing parenthesis of a call.
        Private Shared Function TopLevelComma(sql As String, start As Integer, ByRef comma As Integer, ByRef close As Integer) As Boolean
            Dim depth As Integer = 0
            comma = -1
            Dim j As Integer = start
            While j < sql.Length
                Select Case sql(j)
                    Case "'"c : j = LiteralEnd(sql, j) - 1
                    Case "("c : depth += 1
                    Case ")"c
                        If depth = 0 Then
                            close = j
                            Return comma >= 0
                        End If
                        depth -= 1
                    Case ","c
                        If depth = 0 AndAlso comma < 0 Then comma = j
                End Select
                j += 1
            End While
            Return False
        End Function

#End Region

        ''' <summary>
        ''' Stands in for SqlBulkCopy: writes the rows of a DataTable into DestinationTableName
        ''' through the column mappings, all rows in one transaction.
        ''' </summary>
        Public NotInheritable Class BulkCopy
            Private ReadOnly m_ConnectionString As String

            Public Sub New(connectionString As String)
                m_ConnectionString = connectionString
            End Sub

            Public Property DestinationTableName As String
            Public Property BulkCopyTimeout As Integer = 30
            ''' <summary>Source column name -> destination column name.</summary>
            Public ReadOnly Property ColumnMappings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

            Public Sub WriteToServer(table As DataTable)
                Dim map As New Dictionary(Of String, String)(ColumnMappings, StringComparer.OrdinalIgnoreCase)
                ' With no mappings, source columns go to destination columns of the same name
                ' here, whereas SqlBulkCopy maps columns by ordinal position when ColumnMappings
                ' is empty.
                If map.Count = 0 Then
                    For Each col As DataColumn In table.Columns
                        map.Add(col.ColumnName, col.ColumnName)
                    Next
                End If
                Dim target As String = DestinationTableName.Replace("[", "").Replace("]", "")
                If target.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then target = target.Substring(4)
                Dim sources As List(Of String) = map.Keys.ToList()
                Dim sql As String = "INSERT INTO `" & target & "` (" & String.Join(",", sources.Select(Function(s) "`" & map(s) & "`")) & ") VALUES (" &
                    String.Join(",", Enumerable.Range(0, sources.Count).Select(Function(n) "@c" & n)) & ")"
                Using conn As New MySqlConnection(ToMySql(m_ConnectionString))
                    conn.Open()
                    Using tran As MySqlTransaction = conn.BeginTransaction()
                        ' BulkCopyTimeout bounds each single-row INSERT here, whereas SqlBulkCopy
                        ' applies it to the whole copy; the rows are inserted one at a time and
                        ' committed together only after the last one.
                        Using cmd As New MySqlCommand(sql, conn, tran) With {.CommandTimeout = BulkCopyTimeout}
                            For n As Integer = 0 To sources.Count - 1
                                cmd.Parameters.Add(New MySqlParameter("@c" & n, Nothing))
                            Next
                            For Each row As DataRow In table.Rows
                                If row.RowState = DataRowState.Deleted Then Continue For
                                For n As Integer = 0 To sources.Count - 1
                                    cmd.Parameters(n).Value = row(sources(n))
                                Next
                                cmd.ExecuteNonQuery()
                            Next
                        End Using
                        tran.Commit()
                    End Using
                End Using
            End Sub

            ''' <summary>
            ''' Empty in this stub, unlike SqlBulkCopy.Close, which releases the instance;
            ''' WriteToServer already opens and closes its own connection.
            ''' </summary>
            Public Sub Close()
            End Sub
        End Class

    End Class

End Namespace
