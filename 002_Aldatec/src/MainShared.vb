' Turns DevExpress grid view layouts into strings and back, and shows a standard permission
' warning. GetGridLayout saves a view's layout to a memory stream and returns it as text.
' RestoreGridLayout feeds such text back into a view. It then hides any data-table column that the
' saved layout does not know about.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.IO

Public Class MainShared
    ''' <summary>
    ''' An empty or null layout leaves the view unchanged, but the Finally block still turns on the
    ''' customization search box and alphabetical sort. Any failure is rethrown as "Wrong data
    ''' format" with the original exception as its inner exception.
    ''' </summary>
    Public Shared Sub RestoreGridLayout(ByVal View As BaseView, ByVal layout As String, ByVal SourceStructure As DataTable)
        Dim memStr As New MemoryStream
        Dim sWriter As New StreamWriter(memStr)

        Try

            If String.IsNullOrEmpty(layout) OrElse layout.Length = 0 Then Exit Sub

            sWriter.AutoFlush = True
            sWriter.Write(layout)
            ' Rewinds the stream because the writer leaves its position at the end of the written
            ' text.
            memStr.Position = 0

            If TypeOf View Is GridView Then DirectCast(View, GridView).OptionsLayout.StoreAllOptions = True

            ' Restores onto a throwaway copy with AddNewColumns off, so the copy holds only the
            ' columns named in the saved layout.
            Dim testView As New GridView
            testView.Assign(View, False)
            Dim gridViewColumns As New List(Of String)()
            Dim layoutOpt As New OptionsLayoutGrid
            layoutOpt.Columns.AddNewColumns = False
            testView.RestoreLayoutFromStream(memStr, layoutOpt)
            For Each col As GridColumn In testView.Columns
                gridViewColumns.Add(col.FieldName)
            Next
            testView.Dispose()
            testView = Nothing

            ' Rewinds again because restoring the copy read the stream to its end.
            memStr.Position = 0
            View.RestoreLayoutFromStream(memStr)

            If SourceStructure Is Nothing Then Exit Sub

            Dim dt As DataTable = SourceStructure
            Dim tableColumns As New List(Of String)
            For Each column As DataColumn In dt.Columns
                tableColumns.Add(column.ColumnName)
            Next
            ' Example: the table has A, B and C and the saved layout lists A and B, so C counts as
            ' new and is hidden if the view has that column.
            Dim newColumns As List(Of String) = tableColumns.Except(gridViewColumns).ToList()
            For Each newColumn As String In newColumns
                If DirectCast(View, GridView).Columns.ColumnByFieldName(newColumn) IsNot Nothing Then
                    DirectCast(View, GridView).Columns(newColumn).Visible = False
                End If
            Next
            gridViewColumns.Clear()
            newColumns.Clear()
            dt = Nothing
            tableColumns.Clear()

        Catch ex As Exception

            Throw New Exception("Wrong data format", ex)

        Finally
            If memStr IsNot Nothing Then
                memStr.Close()
                memStr.Dispose()
            End If
            If sWriter IsNot Nothing Then
                sWriter.Close()
                sWriter.Dispose()
            End If
            If TypeOf View Is GridView Then
                CType(View, GridView).OptionsCustomization.CustomizationFormSearchBoxVisible = True
                CType(View, GridView).OptionsCustomization.AdvancedCustomizationFormSortMode = CustomizationFormSortMode.Alphabetical
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Storing all options captures more than column state, so RestoreGridLayout can bring the full
    ''' view back.
    ''' </summary>
    Public Shared Function GetGridLayout(ByVal View As BaseView) As String
        Dim memStr As New MemoryStream
        Dim sReader As New StreamReader(memStr)

        Try
            If TypeOf View Is GridView Then DirectCast(View, GridView).OptionsLayout.StoreAllOptions = True

            View.SaveLayoutToStream(memStr)
            memStr.Position = 0
            ' Finally still disposes both streams after this value is computed.
            Return sReader.ReadToEnd
        Catch
        Finally
            If memStr IsNot Nothing Then
                memStr.Close()
                memStr.Dispose()
            End If
            If sReader IsNot Nothing Then
                sReader.Close()
                sReader.Dispose()
            End If
        End Try

        ' Reached only when saving or reading throws; the empty Catch turns every failure into an
        ' empty string.
        Return String.Empty
    End Function
    Public Shared Sub ShowPermissionDenied()
        XtraMessageBox.Show("Permission Denied", "Permission", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

End Class
