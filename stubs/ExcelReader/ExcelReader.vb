' Stand-in for the old Excel reader API the program imports (namespaces Excel, Excel.Core,
' Excel.Exceptions): the factory and the reader members the import screens call. It hands the
' reading on to the ExcelDataReader package and builds the DataSet itself.
Imports System.IO

Namespace Excel

    ''' <summary>Opens a workbook stream: .xls (binary) or .xlsx (Open XML).</summary>
    Public NotInheritable Class ExcelReaderFactory
        Private Sub New()
        End Sub

        Public Shared Function CreateBinaryReader(fileStream As Stream) As IExcelDataReader
            Return New ExcelReader(Global.ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(fileStream))
        End Function

        Public Shared Function CreateOpenXmlReader(fileStream As Stream) As IExcelDataReader
            Return New ExcelReader(Global.ExcelDataReader.ExcelReaderFactory.CreateOpenXmlReader(fileStream))
        End Function
    End Class

    Public Interface IExcelDataReader
        Inherits IDisposable
        ''' <summary>When set, each sheet's first row names its columns instead of being a data row.</summary>
        Property IsFirstRowAsColumnNames As Boolean
        ''' <summary>Every sheet as a table named after the sheet; empty cells are DBNull.</summary>
        Function AsDataSet() As DataSet
        Sub Close()
    End Interface

    Friend Class ExcelReader
        Implements IExcelDataReader

        Private ReadOnly m_Reader As Global.ExcelDataReader.IExcelDataReader

        Public Sub New(reader As Global.ExcelDataReader.IExcelDataReader)
            m_Reader = reader
        End Sub

        Public Property IsFirstRowAsColumnNames As Boolean Implements IExcelDataReader.IsFirstRowAsColumnNames

        Public Function AsDataSet() As DataSet Implements IExcelDataReader.AsDataSet
            Dim ds As New DataSet()
            m_Reader.Reset()
            Do
                Dim tbl As New DataTable(m_Reader.Name)
                Dim first As Boolean = True
                While m_Reader.Read()
                    Dim count As Integer = m_Reader.FieldCount
                    If first Then
                        For i = 0 To count - 1
                            Dim name As String = Nothing
                            If IsFirstRowAsColumnNames AndAlso m_Reader.GetValue(i) IsNot Nothing Then name = m_Reader.GetValue(i).ToString().Trim()
                            If String.IsNullOrEmpty(name) OrElse tbl.Columns.Contains(name) Then name = "Column" & (i + 1)
                            tbl.Columns.Add(name, GetType(Object))
                        Next
                        first = False
                        If IsFirstRowAsColumnNames Then Continue While
                    End If
                    While tbl.Columns.Count < count
                        tbl.Columns.Add("Column" & (tbl.Columns.Count + 1), GetType(Object))
                    End While
                    Dim row As DataRow = tbl.NewRow()
                    For i = 0 To count - 1
                        Dim v As Object = m_Reader.GetValue(i)
                        row(i) = If(v Is Nothing, DBNull.Value, v)
                    Next
                    tbl.Rows.Add(row)
                End While
                ds.Tables.Add(tbl)
            Loop While m_Reader.NextResult()
            ds.AcceptChanges()
            Return ds
        End Function

        Public Sub Close() Implements IExcelDataReader.Close
            m_Reader.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Reader.Dispose()
        End Sub
    End Class

End Namespace

' Imported by the program but none of their members are used.
Namespace Excel.Core
    Friend Module CoreNamespace
    End Module
End Namespace

Namespace Excel.Exceptions
    Friend Module ExceptionsNamespace
    End Module
End Namespace
