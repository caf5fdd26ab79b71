' Stand-in for the LumenWorks CSV reader (namespace LumenWorks.Framework.IO.Csv): the members
' the import screen calls, over a small delimited-text parser (quotes, escapes, multiline fields,
' comment lines, missing fields and parse errors as the caller asks).
Imports System.IO
Imports System.Text

Namespace LumenWorks.Framework.IO.Csv

    Public Enum ValueTrimmingOptions
        None
        UnquotedOnly
        QuotedOnly
        All
    End Enum

    ''' <summary>What a record with fewer fields than the header gets in the fields it lacks.</summary>
    Public Enum MissingFieldAction
        ParseError
        ReplaceByEmpty
        ReplaceByNull
    End Enum

    ''' <summary>
    ''' The library's enum also has a RaiseEvent member, which passes the error to a ParseError
    ''' event. This stub has neither that member nor the event.
    ''' </summary>
    Public Enum ParseErrorAction
        ThrowException
        AdvanceToNextLine
    End Enum

    Public Class CsvReader
        Implements IDisposable

        Private Const Nul As Char = ChrW(0)
        Private ReadOnly m_Reader As TextReader
        Private ReadOnly m_HasHeaders As Boolean
        Private ReadOnly m_Delimiter, m_Quote, m_Escape, m_Comment As Char
        Private ReadOnly m_Trimming As ValueTrimmingOptions
        Private m_Headers As String()
        Private m_Fields As String()
        Private m_Pending As List(Of String)
        Private m_Line As Long = 1

        Public Sub New(reader As TextReader, hasHeaders As Boolean, delimiter As Char, quote As Char, escape As Char, comment As Char, trimmingOptions As ValueTrimmingOptions)
            m_Reader = reader
            m_HasHeaders = hasHeaders
            m_Delimiter = delimiter
            m_Quote = quote
            m_Escape = escape
            m_Comment = comment
            m_Trimming = trimmingOptions
        End Sub

        ''' <summary>When False, a quoted field must close on the line it opened on.</summary>
        Public Property SupportsMultiline As Boolean = True
        Public Property MissingFieldAction As MissingFieldAction = MissingFieldAction.ParseError
        ''' <summary>
        ''' The library defaults this property to RaiseEvent. This stub defaults it to
        ''' ThrowException.
        ''' </summary>
        Public Property DefaultParseErrorAction As ParseErrorAction = ParseErrorAction.ThrowException

        ''' <summary>The number of fields of each record, taken from the first record.</summary>
        Public ReadOnly Property FieldCount As Integer
            Get
                EnsureStarted()
                Return m_Headers.Length
            End Get
        End Property

        Public Function GetFieldHeaders() As String()
            EnsureStarted()
            Return If(m_HasHeaders, CType(m_Headers.Clone(), String()), New String() {})
        End Function

        Default Public ReadOnly Property Item(index As Integer) As String
            Get
                If m_Fields Is Nothing Then Throw New InvalidOperationException("No current record.")
                Return m_Fields(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(field As String) As String
            Get
                EnsureStarted()
                Dim i As Integer = If(m_HasHeaders, Array.IndexOf(m_Headers, field), -1)
                If i < 0 Then Throw New ArgumentException("'" & field & "' is not a field header.", NameOf(field))
                Return Item(i)
            End Get
        End Property

        ''' <summary>Moves to the next record; False at the end of the text.</summary>
        Public Function ReadNextRecord() As Boolean
            EnsureStarted()
            Dim rec As List(Of String) = m_Pending
            m_Pending = Nothing
            Do While rec Is Nothing
                rec = ReadRecordOrSkip()
                If rec Is Nothing Then
                    m_Fields = Nothing
                    Return False
                End If
                If rec.Count > m_Headers.Length Then
                    rec = HandleError("a record has more fields than the first record", True)
                ElseIf rec.Count < m_Headers.Length Then
                    If MissingFieldAction = MissingFieldAction.ParseError Then
                        rec = HandleError("a record has fewer fields than the first record", True)
                    Else
                        While rec.Count < m_Headers.Length
                            rec.Add(If(MissingFieldAction = MissingFieldAction.ReplaceByEmpty, "", Nothing))
                        End While
                    End If
                End If
            Loop
            m_Fields = rec.ToArray()
            Return True
        End Function

        Private Sub EnsureStarted()
            If m_Headers IsNot Nothing Then Return
            Dim first As List(Of String) = ReadRecordOrSkip()
            If first Is Nothing Then first = New List(Of String)
            If m_HasHeaders Then
                m_Headers = first.ToArray()
            Else
                m_Headers = New String(first.Count - 1) {}
                m_Pending = first
            End If
        End Sub

        ''' <summary>Reads one record, dealing with a malformed one as DefaultParseErrorAction says.</summary>
        Private Function ReadRecordOrSkip() As List(Of String)
            Do
                Try
                    Return ReadRecord()
                Catch ex As CsvParseException
                    HandleError(ex.Message, False)
                End Try
            Loop
        End Function

        Private Function HandleError(message As String, recordRead As Boolean) As List(Of String)
            If DefaultParseErrorAction = ParseErrorAction.ThrowException Then
                ' For malformed text the library throws MalformedCsvException, and
                ' MissingFieldCsvException when a record is short. This stub throws
                ' InvalidDataException in both cases, so a catch written for the library's types
                ' does not catch it here.
                Throw New InvalidDataException(String.Format("The CSV text is malformed near line {0}: {1}.", m_Line, message))
            End If
            ' AdvanceToNextLine: drop what is left of the line the error is on.
            If Not recordRead Then
                m_Reader.ReadLine()
                m_Line += 1
            End If
            Return Nothing
        End Function

        ''' <summary>One record's fields, or Nothing at the end; blank and comment lines are passed over.</summary>
        Private Function ReadRecord() As List(Of String)
            Do
                Dim c As Integer = m_Reader.Peek()
                If c = -1 Then Return Nothing
                If c = 13 OrElse c = 10 Then
                    ReadLineEnd()
                ElseIf m_Comment <> Nul AndAlso ChrW(c) = m_Comment Then
                    m_Reader.ReadLine()
                    m_Line += 1
                Else
                    Exit Do
                End If
            Loop
            Dim fields As New List(Of String)
            Dim sb As New StringBuilder()
            Do
                sb.Clear()
                Dim quoted As Boolean = m_Quote <> Nul AndAlso m_Reader.Peek() = AscW(m_Quote)
                If quoted Then
                    m_Reader.Read()
                    Do
                        Dim c As Integer = m_Reader.Peek()
                        If c = -1 Then Throw New CsvParseException("a quoted field is not closed")
                        If (c = 13 OrElse c = 10) AndAlso Not SupportsMultiline Then Throw New CsvParseException("a quoted field goes on past the end of its line")
                        m_Reader.Read()
                        Dim ch As Char = ChrW(c)
                        If ch = m_Quote Then
                            If m_Reader.Peek() <> AscW(m_Quote) Then Exit Do
                            m_Reader.Read()
                            sb.Append(m_Quote)
                        ElseIf m_Escape <> Nul AndAlso ch = m_Escape AndAlso m_Reader.Peek() = AscW(m_Quote) Then
                            m_Reader.Read()
                            sb.Append(m_Quote)
                        Else
                            If c = 10 OrElse (c = 13 AndAlso m_Reader.Peek() <> 10) Then m_Line += 1
                            sb.Append(ch)
                        End If
                    Loop
                    fields.Add(Trimmed(sb.ToString(), ValueTrimmingOptions.QuotedOnly))
                    Dim n As Integer = m_Reader.Peek()
                    If n = -1 OrElse n = 13 OrElse n = 10 Then
                        ReadLineEnd()
                        Return fields
                    End If
                    If ChrW(n) <> m_Delimiter Then Throw New CsvParseException("text follows a closing quote")
                    m_Reader.Read()
                Else
                    Do
                        Dim c As Integer = m_Reader.Peek()
                        If c = -1 OrElse c = 13 OrElse c = 10 Then
                            fields.Add(Trimmed(sb.ToString(), ValueTrimmingOptions.UnquotedOnly))
                            ReadLineEnd()
                            Return fields
                        End If
                        m_Reader.Read()
                        If ChrW(c) = m_Delimiter Then Exit Do
                        sb.Append(ChrW(c))
                    Loop
                    fields.Add(Trimmed(sb.ToString(), ValueTrimmingOptions.UnquotedOnly))
                End If
            Loop
        End Function

        Private Function Trimmed(value As String, kind As ValueTrimmingOptions) As String
            Return If(m_Trimming = kind OrElse m_Trimming = ValueTrimmingOptions.All, value.Trim(), value)
        End Function

        Private Sub ReadLineEnd()
            Dim c As Integer = m_Reader.Read()
            If c = 13 AndAlso m_Reader.Peek() = 10 Then m_Reader.Read()
            If c <> -1 Then m_Line += 1
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Reader.Dispose()
        End Sub

        Private Class CsvParseException
            Inherits Exception
            Public Sub New(message As String)
                MyBase.New(message)
            End Sub
        End Class
    End Class

End Namespace
