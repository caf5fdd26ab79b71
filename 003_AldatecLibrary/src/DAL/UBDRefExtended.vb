' Reads street, suburb and street-type reference data through UBDRef stored procedures and
' delivers it as DataSets or as WinForms AutoCompleteStringCollection lists; it can also empty
' that reference data. The Create methods are thin wrappers over the Select methods. The
' ...CustomSource ones copy one column into a collection and catch errors, while the ...DataSet
' ones return the Select result directly. The plain Select methods have no Try, so SqlHelper
' exceptions reach their caller, whereas SelectUBDRefByVars and
' SelectAllStreetTypeBySuburbAndStreet log them and return Nothing. UBDRefFields separately caches
' the property list of the UBDRef type through reflection.
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.ApplicationBlocks.Data
Imports Aldatec.Library.Errors

Namespace DAL
Public Class UBDRefExtended
    ''' <summary>
    ''' Shared cache, filled on the first successful read of UBDRefFields and kept for the life of
    ''' the application domain.
    ''' </summary>
    Private Shared m_Properties As List(Of PropertyInfo)

#Region "Properties"
    ''' <summary>
    ''' Declared without an As clause, so callers receive Object and must cast it to List(Of
    ''' PropertyInfo). A UBDRef instance is created only to call GetType, and the properties are
    ''' taken as GetProperties returns them. If anything throws, the empty Catch leaves the cache
    ''' Nothing, the property returns Nothing, and the next call tries again.
    ''' </summary>
    Public Shared ReadOnly Property UBDRefFields()
        Get
            Try
                If m_Properties Is Nothing Then
                    Dim o As New UBDRef
                    Dim info = o.GetType().GetProperties()
                    If Not info Is Nothing Then
                        m_Properties = New List(Of PropertyInfo)
                        For Each t In info
                            If t.MemberType = MemberTypes.Property Then
                                m_Properties.Add(t)
                            End If
                        Next t
                    End If
                End If
            Catch ex As Exception
            End Try
            Return m_Properties
        End Get
    End Property

#End Region

    Public Shared Function CreateStreetCustomSource() As AutoCompleteStringCollection
        Try
            Dim ds As DataSet = SelectAllStreets()
            ' An empty collection comes back when the query gives Nothing. Nothing comes back only
            ' after a logged exception, such as a missing StreetName column or a result with no
            ' first table.
            Dim source As New System.Windows.Forms.AutoCompleteStringCollection

            If (Not ds Is Nothing) Then
                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    ' Concatenating with "" turns a DBNull cell into an empty string instead of
                    ' failing, so a null street name becomes an empty entry.
                    source.Add(row.Item("StreetName") & "")
                Next
            End If
            Return source
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    Public Shared Function CreateSuburbCustomSource() As AutoCompleteStringCollection
        Try
            Dim ds As DataSet = SelectAllSuburbs()
            Dim source As New System.Windows.Forms.AutoCompleteStringCollection

            If (Not ds Is Nothing) Then
                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    source.Add(row.Item("Suburb") & "")
                Next
            End If
            Return source
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' No Try here, so a database error from SelectAllSuburbs reaches the caller unlogged; the same
    ''' holds for the other DataSet wrappers.
    ''' </summary>
    Public Shared Function CreateSuburbDataSet() As DataSet
        Return SelectAllSuburbs()
    End Function

    Public Shared Function CreateSuburbByStreetNameCustomSource(ByVal StreetName As String) As AutoCompleteStringCollection
        Try
            ' The street name is passed straight through, and a value longer than 100 characters
            ' is cut to the VarChar(100) size set on the parameter.
            Dim ds As DataSet = SelectAllSuburbsByStreetName(StreetName)
            Dim source As New System.Windows.Forms.AutoCompleteStringCollection

            If (Not ds Is Nothing) Then
                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    source.Add(row.Item("Suburb") & "")
                Next
            End If
            Return source
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    Public Shared Function CreateSuburbByStreetNameDataSet(ByVal StreetName As String) As DataSet
        Return SelectAllSuburbsByStreetName(StreetName)
    End Function

    Public Shared Function CreateStreetBySuburbNameCustomSource(ByVal Suburb As String) As AutoCompleteStringCollection
        Try
            Dim ds As DataSet = SelectAllStreetsBySuburb(Suburb)
            Dim source As New System.Windows.Forms.AutoCompleteStringCollection

            If (Not ds Is Nothing) Then
                Dim row As DataRow
                For Each row In ds.Tables(0).Rows
                    source.Add(row.Item("StreetName") & "")
                Next
            End If
            Return source
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    Public Shared Function CreateStreetBySuburbNameDataSet(ByVal Suburb As String) As DataSet
        Return SelectAllStreetsBySuburb(Suburb)
    End Function

    Public Shared Function DeleteAllUBDReferenceData() As DataLayerResult
        Try
            ' ExecuteScalar is used only to run the procedure. Its result is ignored, and success
            ' means the call raised no exception. Unlike the other methods here, the outcome is a
            ' DataLayerResult value rather than Nothing.
            SqlHelper.ExecuteScalar(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_DeleteAll")
            Return DataLayerResult.Success

        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            Return DataLayerResult.StoredProcFailure
        End Try
    End Function

    Public Shared Function SelectAllStreetsBySuburb(
       ByVal Suburb As String) As DataSet
        Dim args(0) As SqlParameter
        ' Parameters here are VarChar(100), unlike the NVarChar parameters in
        ' SelectAllStreetTypeBySuburbAndStreet. This method and the other plain Select methods
        ' below catch nothing, so exceptions propagate to the Create wrappers or to the caller.
        args(0) = New SqlParameter("@Suburb", SqlDbType.VarChar, 100)
        args(0).Direction = ParameterDirection.Input
        args(0).Value = Suburb
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAllStreets_BySuburb", args)
        Return ds
    End Function

    Public Shared Function SelectAllSuburbsByStreetName(
      ByVal StreetName As String) As DataSet
        Dim args(0) As SqlParameter
        args(0) = New SqlParameter("@StreetName", SqlDbType.VarChar, 100)
        args(0).Direction = ParameterDirection.Input
        args(0).Value = StreetName
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAllSuburbs_ByStreetName", args)
        Return ds
    End Function

    Public Shared Function SelectAllSuburbs() As DataSet
        ' Uses the SqlHelper overload without a parameter array because the procedure takes no
        ' arguments.
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAllSuburbs")
        Return ds
    End Function

    Public Shared Function SelectAllStreets() As DataSet
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAllStreets")
        Return ds
    End Function

    Public Shared Function SelectAllStreetTypes() As DataSet
        Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAll_StreetTypes")
        Return ds
    End Function

    Public Shared Function SelectUBDRefByVars(
        ByVal StreetName As String,
        ByVal Suburb As String,
        ByVal StreetType As String
    ) As DataSet
        Dim args(2) As SqlParameter
        args(0) = New SqlParameter("@StreetName", SqlDbType.VarChar, 100)
        args(0).Direction = ParameterDirection.Input
        args(0).Value = StreetName
        args(1) = New SqlParameter("@Suburb", SqlDbType.VarChar, 100)
        args(1).Direction = ParameterDirection.Input
        args(1).Value = Suburb
        ' @StreetType is fixed-length Char(5), so a longer value is cut to five characters by the
        ' parameter size.
        args(2) = New SqlParameter("@StreetType", SqlDbType.Char, 5)
        args(2).Direction = ParameterDirection.Input
        args(2).Value = StreetType
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectUBDRef_ByVars", args)
            ' A null, table-less or row-less result becomes Nothing, the same value as a logged
            ' error, so a caller sees Nothing whenever no matching row exists.
            If ds Is Nothing Then
                Return Nothing
            Else
                If ds.Tables.Count < 1 Then
                    Return Nothing
                Else
                    If ds.Tables(0).Rows.Count < 1 Then
                        Return Nothing
                    Else
                        Return ds
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
        End Try
        Return Nothing
    End Function

    Public Shared Function SelectAllStreetTypeBySuburbAndStreet(
       ByVal StreetName As String,
       ByVal Suburb As String
   ) As DataSet
        Dim args(1) As SqlParameter
        ' Parameters are bound by name, so sending @Suburb first although the method takes
        ' StreetName first is harmless. These two are NVarChar(100).
        args(0) = New SqlParameter("@Suburb", SqlDbType.NVarChar, 100)
        args(0).Direction = ParameterDirection.Input
        args(0).Value = Suburb
        args(1) = New SqlParameter("@StreetName", SqlDbType.NVarChar, 100)
        args(1).Direction = ParameterDirection.Input
        args(1).Value = StreetName
        Try
            Dim ds As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "UBDRef_SelectAllStreetType_BySuburbAndStreet", args)
            If ds Is Nothing Then
                Return Nothing
            Else
                If ds.Tables.Count < 1 Then
                    Return Nothing
                Else
                    If ds.Tables(0).Rows.Count < 1 Then
                        Return Nothing
                    Else
                        Return ds
                    End If
                End If
            End If
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
        End Try
        ' Reached only after a logged exception, since every branch inside the Try returns.
        Return Nothing
    End Function

End Class
End Namespace
