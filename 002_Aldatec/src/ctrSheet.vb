' Shows one imported sheet in a grid, lets the user pick a target table and map each visible grid
' column to a stored-procedure parameter, then sends every row to the database. InitMe must be
' called first: it stores the data and calls Shown, which binds the grid, builds one mapping
' helper per visible column and preselects the table whose name equals the sheet name. Choosing a
' table loads that table's column list from procImport and auto-maps columns by caption. Import
' checks required mappings, asks procImport for the import procedure, calls it once per row, and
' merges SupplierType colours into the SystemColors XML in SystemSetting.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Public Class ctrSheet
    Inherits XtraUserControl
    ''' <summary>
    ''' Read once, when the control is constructed; every SQLService in this class uses it.
    ''' </summary>
    Private mCNN As String = Library.GlobalApp.ConnectionString

    ''' <summary>
    ''' The getter returns an empty string whatever was set; the setter only stores the value in
    ''' mTable.
    ''' </summary>
    Property MapToTableName() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
            mTable = value
        End Set
    End Property
#Region "Public"


    ''' <summary>
    ''' Rows with "name" and "id" columns; bound as the list for cboTable.
    ''' </summary>
    Private mSupportTable As DataTable = Nothing
    Private mData As DataTable = Nothing
    Private mExcelSheetName As String
    ''' <summary>
    ''' One helper per visible grid column; each helper's EditValue holds the parameter name chosen
    ''' for that column, or an empty string when unmapped.
    ''' </summary>
    Private mMapping As List(Of ColumnInplaceEditorHelper)
    ''' <summary>
    ''' Column rows of the selected table (excelcol, par, isrequired), or Nothing when no table is
    ''' chosen or procImport returns no rows.
    ''' </summary>
    Private mColumns As DataTable = Nothing
    Private mTable As String
    Readonly Property AllowImport As Boolean
        Get
            Return Not chkDiscard.Checked
        End Get
    End Property
    ''' <summary>
    ''' supportTable is copied, but data is kept by reference, so the colour conversion and
    ''' AcceptChanges below change the caller's table. A Nothing supportTable throws on Copy.
    ''' </summary>
    Public Sub InitMe(ByVal data As DataTable, ByVal excelSheetName As String, ByVal supportTable As DataTable)
        mSupportTable = supportTable.Copy
        mData = data
        mExcelSheetName = excelSheetName
        mMapping = New List(Of ColumnInplaceEditorHelper)
        Shown()
    End Sub
#End Region

#Region "Privates"
    Private Sub Shown()

        ' The sheet name is compared exactly and case-sensitively.
        If mExcelSheetName = "Supplier Types" Then
            If Not mData.Columns.Contains("mycolor") Then
                mData.Columns.Add("mycolor", GetType(Integer))
            End If
            convertTextColor2SystemColor()
        End If
        ' Columns from an earlier InitMe are removed before PopulateColumns builds one column per
        ' DataTable column.
        GridView1.Columns.Clear()
        GridControl1.DataSource = mData
        GridControl1.ForceInitialize()
        GridView1.PopulateColumns(mData)
        GridView1.BestFitColumns(True)
        ' On a Supplier Types sheet the text Color column is hidden. Mapping helpers are built
        ' only for visible columns, so it can't be mapped; mycolor is shown in its place with a
        ' colour picker.
        If mExcelSheetName = "Supplier Types" AndAlso mData.Columns.Contains("Color") Then
            GridView1.Columns("Color").Visible = False
            GridView1.Columns("Color").OptionsColumn.ShowInCustomizationForm = False
            GridView1.Columns("mycolor").Caption = "Color"
            GridView1.Columns("mycolor").ColumnEdit = RepositoryItemColorPickEdit1
        End If
        If mMapping Is Nothing Then mMapping = New List(Of ColumnInplaceEditorHelper)
        mMapping.Clear()
        Dim elr As ColumnInplaceEditorHelper = Nothing
        ' Every helper shares the one cboColumns editor, so all of them offer the same parameter
        ' list.
        For Each gCol As GridColumn In GridView1.Columns
            If gCol.Visible Then
                elr = New ColumnInplaceEditorHelper(gCol, cboColumns)
                mMapping.Add(elr)
            End If
        Next
        ' Runs after mMapping is built, because setting cboTable.EditValue fires
        ' cboTable_EditValueChanged, which auto-maps through mMapping.
        mapDefaultTable()
    End Sub
    ''' <summary>
    ''' Fills mycolor from the text in Color; any error in a row is swallowed and leaves that row's
    ''' mycolor unset.
    ''' </summary>
    Private Sub convertTextColor2SystemColor()
        If Not mData.Columns.Contains("Color") Then Exit Sub
        For Each r As DataRow In mData.Rows
            Dim [cstr] = r("Color").ToString
            If [cstr].Length > 0 Then
                Try
                    ' A named colour is stored as its ARGB integer. For example, "Red" gives
                    ' &HFFFF0000, which is -65536; a name that is no known colour gives black. Rows
                    ' with empty text keep mycolor as DBNull.
                    Dim c = System.Drawing.Color.FromName([cstr])
                    If Not c.IsKnownColor Then
                        c = System.Drawing.Color.Black
                    End If
                    r("mycolor") = c.ToArgb
                Catch ex As Exception
                End Try
            End If
        Next
        ' Marks all rows unchanged, so the added colour values don't show as row edits.
        mData.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Only the first row whose name equals the sheet name is selected; with no match cboTable
    ''' keeps its current value.
    ''' </summary>
    Private Sub mapDefaultTable()
        cboTable.Properties.DataSource = mSupportTable
        For Each r As DataRow In mSupportTable.Rows
            If r("name").ToString = mExcelSheetName Then
                cboTable.EditValue = r("id")
                Exit For
            End If
        Next

        ' Shows every table without scrolling; an empty support table gives zero rows.
        cboTable.Properties.DropDownRows = mSupportTable.Rows.Count
    End Sub
    ''' <summary>
    ''' Builds a standalone grid whose view has a new-item row at the bottom, resizable rows and
    ''' 50-pixel top-aligned headers, with no group panel.
    ''' </summary>
    Private Function createASheet() As GridControl
        Dim grid As New GridControl
        Dim view As New GridView
        view.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.True
        view.OptionsView.NewItemRowPosition = NewItemRowPosition.Bottom
        view.OptionsCustomization.AllowRowSizing = True
        grid.ViewCollection.AddRange(New BaseView() {view})
        view.GridControl = grid
        view.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        view.ColumnPanelRowHeight = 50
        view.OptionsView.ShowGroupPanel = False
        grid.MainView = view
        Return grid
    End Function

    Private Function getTableColumns(ByVal tableNameID As String) As System.Data.DataTable
        Dim sql As New SQLService(mCNN)
        sql.AddParameter("@mode", SqlDbType.VarChar, "columns")
        sql.AddParameter("@tableName", SqlDbType.VarChar, tableNameID)
        Dim ds = sql.ExecuteSPDataSet("procImport")
        sql.Disconnect()
        sql = Nothing
        ' A result with no rows is returned as Nothing, which the caller reports as an unsupported
        ' table.
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Return ds.Tables(0)
        End If
        Return Nothing
    End Function


    Private Sub cboTable_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTable.EditValueChanged
        ' Cleared first so a failed or empty load never leaves the previous table's columns in
        ' place.
        mColumns = Nothing
        If cboTable.EditValue IsNot Nothing Then
            mColumns = getTableColumns(cboTable.EditValue.ToString)
            If mColumns IsNot Nothing Then
                cboColumns.DataSource = mColumns
                cboColumns.DropDownRows = mColumns.Rows.Count
                performAutoMapColumn(mColumns)
            Else
                cboColumns.DataSource = mColumns
                XtraMessageBox.Show(String.Format("Import is not supported for table {0}", cboTable.Text), "Not Support", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            cboColumns.DataSource = mColumns
        End If

    End Sub

    ''' <summary>
    ''' Matches each grid caption to excelcol ignoring case; for example, caption "Name" matches
    ''' excelcol "NAME" and takes that row's par. The first match wins.
    ''' </summary>
    Private Sub performAutoMapColumn(ByVal columns As DataTable)
        For Each el As ColumnInplaceEditorHelper In mMapping
            Dim bFound As Boolean = False
            Dim colCaption = el.gridColumn.GetTextCaption().ToLower
            For Each r As DataRow In columns.Rows
                If r("excelcol").ToString().ToLower = colCaption Then
                    el.EditValue = r("par").ToString
                    bFound = True
                    Exit For
                End If
            Next
            ' Unmatched columns get an empty value, so mappings left from a previously selected
            ' table are cleared.
            If Not bFound Then
                el.EditValue = ""
            End If

        Next
    End Sub
    ''' <summary>
    ''' Shows a message and stops at the first problem. Each required parameter must be chosen by at
    ''' least one helper, found through getColumnMapping.
    ''' </summary>
    Private ReadOnly Property isValid As Boolean
        Get
            If cboTable.EditValue Is Nothing Then
                XtraMessageBox.Show(String.Format("Please select 'Import to' for sheet {0}", mExcelSheetName), "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            For Each r As DataRow In mColumns.Rows
                If CBool(r("isrequired")) Then
                    Dim el = getColumnMapping(r("par").ToString)
                    If el Is Nothing OrElse el.EditValue Is Nothing OrElse el.EditValue.ToString.Trim.Length = 0 Then
                        XtraMessageBox.Show(String.Format("Please select a mapping column for '{0}'", r("excelcol").ToString), "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return False
                    End If
                End If
            Next
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Exceptions from Import, including the wrapped one carrying the sheet name, are shown as an
    ''' error message.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try

            If Import() Then
                XtraMessageBox.Show(String.Format("{0} were imported successfully!", mExcelSheetName), "OK", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Takes sp and SubMode from the first result row; an empty result throws here, outside
    ''' Import's Try, and reaches cmdImport_Click's handler.
    ''' </summary>
    Private Sub getImportStoreProcedure(ByRef SP As String, ByRef SubMode As String)
        Dim ssql = New SQLService(mCNN)
        ssql.AddParameter("@mode", SqlDbType.VarChar, "import")
        ssql.AddParameter("@tableName", SqlDbType.VarChar, cboTable.EditValue.ToString)
        Dim ds = ssql.ExecuteSPDataSet("procImport")
        ssql.Disconnect()
        ssql = Nothing
        SP = ds.Tables(0).Rows(0)("sp").ToString
        SubMode = ds.Tables(0).Rows(0)("SubMode").ToString
    End Sub
    ''' <summary>
    ''' Returns the first helper whose value equals the parameter name exactly, case-sensitive.
    ''' </summary>
    Private Function getColumnMapping(ByVal parameterName As String) As ColumnInplaceEditorHelper
        For Each el As ColumnInplaceEditorHelper In mMapping
            If el.EditValue IsNot Nothing AndAlso el.EditValue.ToString = parameterName Then
                Return el
            End If
        Next
        Return Nothing
    End Function
    Public Function Import() As Boolean

        ' Commits any pending grid cell edit, then each helper editor is closed so its EditValue
        ' holds the final choice before validation.
        GridView1.CloseEditor()
        GridView1.PostEditor()
        mData.AcceptChanges()
        For Each el As ColumnInplaceEditorHelper In mMapping
            el.CloseEditor()
        Next
        If Not isValid Then Return False
        Dim spName As String = ""
        Dim submode As String = ""
        getImportStoreProcedure(spName, submode)
        If spName.Length = 0 Then
            XtraMessageBox.Show(String.Format("Import is not supported for table {0}", cboTable.Text), "Not Support", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Dim ssql As SQLService = Nothing
        Try
            ssql = New SQLService(mCNN)
            Dim ds As DataSet = Nothing
            ' One procedure call per row on a single connection object; Reset clears the previous
            ' row's parameters.
            For Each r As DataRow In mData.Rows

                ssql.Reset()
                ssql.AddParameter("@mode", SqlDbType.VarChar, "import")
                If submode.Length > 0 Then ssql.AddParameter("@submode", SqlDbType.VarChar, submode)
                For Each el In mMapping
                    ' Unmapped columns send nothing. Mapped values go as trimmed NVarChar text
                    ' whatever their type, so mycolor -65536 is sent as "-65536", and DBNull as an
                    ' empty string.
                    If el.EditValue IsNot Nothing AndAlso el.EditValue.ToString.Trim.Length > 0 Then
                        If Not DBNull.Value.Equals(r(el.gridColumn.FieldName)) Then
                            ssql.AddParameter(el.EditValue.ToString, SqlDbType.NVarChar, r(el.gridColumn.FieldName).ToString.Trim)
                        Else
                            ssql.AddParameter(el.EditValue.ToString, SqlDbType.NVarChar, "")
                        End If

                    End If
                Next

                ds = ssql.ExecuteSPDataSet(spName)
                ' The first result row's tablename selects follow-up work; only SupplierType has
                ' any, and other names are ignored.
                If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                    Dim tname = CStr(ds.Tables(0).Rows(0)("tablename"))
                    Select Case tname
                        Case "SupplierType"
                            processSupplierType(ds.Tables(0))
                    End Select
                End If
            Next

            Return True

        Catch ex As Exception

            ' The new exception carries the sheet name and the original message only; its type and
            ' stack trace are not kept.
            Dim msg = "Table=" & mExcelSheetName
            msg = msg & vbCrLf & "Err:" & ex.Message
            Throw New Exception(msg)
        Finally
            ' Disconnects even when a row fails, then the wrapped exception propagates.
            If ssql IsNot Nothing Then ssql.Disconnect()
            ssql = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Updates the SystemColors XML with the returned colour for the returned id: an existing
    ''' SupplierType element with that ID gets its first child's text replaced, otherwise a new
    ''' SupplierType element with a Color child is appended. Every error is swallowed, so colour
    ''' problems never stop the import.
    ''' </summary>
    Private Sub processSupplierType(ByVal data As DataTable)
        If data.Rows.Count = 0 Then Exit Sub
        Dim sID = CLng(data.Rows(0)("id"))
        Try
            Dim sysColor = ""
            Dim ssql = New SQLService(mCNN)
            Dim ds = ssql.ExecuteSqlDataSet("select top 1 SystemColors from SystemSetting")
            ssql.Disconnect()
            ssql = Nothing
            ' A missing or NULL setting starts a new document with an empty SystemColors root.
            If ds.Tables(0).Rows.Count > 0 AndAlso Not DBNull.Value.Equals(ds.Tables(0).Rows(0)("SystemColors")) Then
                sysColor = ds.Tables(0).Rows(0)("SystemColors").ToString
            End If
            Dim doc As System.Xml.XmlDocument
            If sysColor.Length > 0 Then
                doc = New System.Xml.XmlDocument()
                doc.LoadXml(sysColor)
            Else
                doc = New System.Xml.XmlDocument()
                Dim n = doc.CreateElement("SystemColors")
                doc.AppendChild(n)

            End If
            If doc IsNot Nothing Then
                Dim xnExcludes As System.Xml.XmlElement, xnSubExcludes As System.Xml.XmlElement
                xnExcludes = doc.DocumentElement

                Dim xnlList As System.Xml.XmlNodeList
                xnlList = xnExcludes.GetElementsByTagName("SupplierType")

                xnSubExcludes = Nothing
                Dim xAttr As String = String.Empty
                Dim bFound As Boolean = False
                For Each xnNode As Xml.XmlElement In xnlList
                    If xnNode.GetType Is GetType(Xml.XmlElement) Then
                        xnSubExcludes = xnNode
                        xAttr = xnSubExcludes.GetAttribute("ID")
                        ' IDs are compared as numbers, so an attribute of "07" matches id 7.
                        If xAttr <> Nothing AndAlso CDbl(xAttr) = sID Then
                            ' The first child node is taken to be the Color element.
                            xnSubExcludes.ChildNodes(0).InnerText = data.Rows(0)("color").ToString
                            bFound = True
                            Exit For
                        End If
                    End If
                Next
                If Not bFound Then
                    Dim xnEx As Xml.XmlNode
                    xnEx = doc.CreateElement("SupplierType")
                    Dim atName As Xml.XmlAttribute = doc.CreateAttribute("ID")
                    atName.InnerText = sID.ToString
                    xnEx.Attributes.Append(atName)
                    Dim xnX As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "Color", "")
                    xnX.InnerText = data.Rows(0)("color").ToString()
                    xnEx.AppendChild(xnX)
                    ' Finds the root only when it is named SystemColors; otherwise xnGroup is
                    ' Nothing, and the resulting exception is swallowed by the outer Catch.
                    Dim xnGroup As Xml.XmlNode = doc.SelectSingleNode("SystemColors")
                    xnGroup.AppendChild(xnEx)
                End If
                ssql = New SQLService(mCNN)
                ssql.AddParameter("@SystemColors", SqlDbType.NVarChar, doc.InnerXml)
                ' Has no WHERE clause, so every SystemSetting row receives the whole XML.
                ssql.ExecuteSql("Update SystemSetting set SystemColors=@SystemColors")
                ssql.Disconnect()
                ssql = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region


End Class
