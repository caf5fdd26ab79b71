' Reads worksheet template settings from SystemSettingExt: one query returns the template bytes,
' its file name and the supplier worksheet email fields, and another only checks whether template
' content is present.
Imports Microsoft.ApplicationBlocks.Data
Imports System.Data.SqlClient
Namespace DAL
Public Class ProcessTemplateUtils
    Public Shared Function getWorksheetTemplateContent() As DataTable
        Dim ds As DataSet
        Dim selectStmt As String = _
            "select WorksheetTemplateContent, WorksheetTemplate, SupplierWorksheetEmailSubject,SupplierWorksheetEmailContent from SystemSettingExt"
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, selectStmt)
        Return ds.Tables(0)
    End Function
    Public Shared Function ishasWorksheetTemplate() As Boolean
        Dim ds As DataSet
        Dim selectStmt As String = _
            "select 1 from SystemSettingExt where not WorksheetTemplateContent is null"
        ds = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, selectStmt)
        ' True when at least one row has non-null content, even if those bytes are empty.
        Return ds.Tables(0).Rows.Count > 0
    End Function

End Class
End Namespace
