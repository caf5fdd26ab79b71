' Reads tag lists and labels from the database through stored procedures and shapes them for
' callers. getTags runs spTagProcessing for a mode, splits the comma-separated "tags" value of the
' first row, then trims, uppercases, optionally brackets and sorts the entries.
' getWorksheetTagsAsTable builds on getTags, turning the list into a table with a sort position
' per tag.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient

Namespace DAL
Public Class TagUtils

    ''' <summary>
    ''' Returns the first result table of procTags for the given id and mode, so the procedure must
    ''' return at least one result set.
    ''' </summary>
    Public Shared Function getLabels(ByVal Id As Long, ByVal mode As String) As DataTable
        Dim params(1) As SqlParameter
        params(0) = New SqlParameter("@mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = mode

        params(1) = New SqlParameter("@id", SqlDbType.BigInt)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Id

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "procTags", params)
        Dim dt As DataTable = ds.Tables(0)
        Return dt
    End Function

    Public Shared Function getWorksheetTags() As List(Of String)
        Dim items = getTags("WorksheetTags", True)
        Return items
    End Function

    Public Shared Function getWorksheetTagsAsTable() As DataTable
        Dim items = getTags("WorksheetTags", False)
        Dim dtTags As New DataTable
        Dim drTags As DataRow
        dtTags.Columns.Add(New DataColumn("Name", GetType(String)))
        dtTags.Columns.Add(New DataColumn("ord", GetType(Short)))

        For Each item As String In items
            ' Brackets are added here because getTags was called without them, giving names such
            ' as "[NAME]".
            item = "[" & item.ToUpper & "]"
            drTags = dtTags.NewRow
            drTags("Name") = item
            dtTags.Rows.Add(drTags)
        Next

        dtTags.DefaultView.Sort = "Name ASC"
        ' Each row's ord is its position in ascending Name order: tags "b,a" give "[A]" ord 0 and
        ' "[B]" ord 1.
        For i As Integer = 0 To dtTags.DefaultView.Count - 1
            dtTags.DefaultView(i).Row("ord") = i
        Next

        ' Marks the built rows as unchanged, so the table carries no pending edits.
        dtTags.AcceptChanges()
        Return dtTags
    End Function

    Public Shared Function getTags(ByVal tagType As String, Optional ByVal AddBracket As Boolean = False) As List(Of String)
        Dim item As New List(Of String)
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@Mode", SqlDbType.VarChar)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = tagType

        Dim ds As DataSet
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.StoredProcedure, "spTagProcessing", params)
        If ds.Tables(0).Rows.Count > 0 Then
            ' Only the first row is read; "a, b" splits into "a" and " b", later trimmed and
            ' uppercased to "A" and "B".
            Dim tags() As String = ds.Tables(0).Rows(0)("tags").ToString().Split(",")
            If AddBracket Then 'for letter tags, address tags, invoice tags
                item.AddRange(tags.Select(Function(x) "[" & x.Trim.ToUpper & "]"))
            Else
                item.AddRange(tags.Select(Function(x) x.Trim.ToUpper))
            End If
            item.Sort()
        End If
        Return item
    End Function

End Class
End Namespace
