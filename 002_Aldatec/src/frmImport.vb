' Loads a spreadsheet (.xls/.xlsx) or delimited text file (.csv comma, .txt tab) into a DataSet
' and shows each table on its own tab, each holding a ctrSheet editor. On load the form checks the
' database connection and fetches, through the procImport stored procedure, the list of supported
' import tables, whose order decides tab order and which is handed to every ctrSheet. Choosing a
' file clears the previous tabs and data, parses the file into m_Data, then calls LoadAllSheets to
' build tabs. The import button then walks the tabs and asks each importable ctrSheet to import
' itself, counting successes.
Imports System.Data.SqlClient
Imports System.IO
Imports Aldatec.Library
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Excel
Imports Excel.Core
Imports Excel.Exceptions
Imports LumenWorks.Framework.IO.Csv
Imports DevExpress.XtraTab

Public Class frmImport
    Event ImportDone()
    Private m_SQLCnn As String = GlobalApp.ConnectionString
    ''' <summary>
    ''' Rows carry a "name" column; filled by getSupportTables and read by LoadAllSheets, so it must
    ''' be set before any file is loaded.
    ''' </summary>
    Private m_SupportImportTables As DataTable
    ''' <summary>
    ''' Holds the most recently parsed file; replaced on every load and cleared by
    ''' ClearExistingData.
    ''' </summary>
    Private m_Data As DataSet = Nothing


    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs)
        Try
            Dim lof As New OpenFileDialog()
            lof.Filter = "Excel or text files|*.xls;*.xlsx;*.txt;*.csv"
            If (lof.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                ' Extension is lowercased so ".XLSX" and ".xlsx" take the same branch; other
                ' extensions do nothing.
                Select Case Path.GetExtension(lof.FileName).ToLower
                    Case ".xls", ".xlsx"
                        importExcel(lof.FileName)
                    Case ".csv", ".txt"
                        ProcessImportCSV_TAB(lof.FileName, Path.GetExtension(lof.FileName).ToLower)
                End Select
            End If
            lof = Nothing
        Catch ex As Exception
            SafeCloseWaitForm()
            XtraMessageBox.Show(ex.Message)
        Finally
            SafeCloseWaitForm()
        End Try

    End Sub

    Private Sub ProcessImportCSV_TAB(filename As String, ext As String)
        Try
            If Not SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.ShowWaitForm()
            End If
            Application.DoEvents()

            txtFileName.Text = filename

            ' Drops the old tabs and data first so a failed parse leaves an empty view rather than
            ' stale sheets.
            ClearExistingData()
            Dim netReader As CsvReader = Nothing
            Try
                Try
                    ' Tab files use Chr(9) as delimiter with no quote character, so quotes stay
                    ' part of the value; CSV files use comma with double-quote quoting. The True
                    ' argument treats the first line as headers.
                    If ext = ".txt" Then
                        netReader = New CsvReader(New StreamReader(filename), True, Chr(9), vbNullChar, vbNullChar, vbNullChar, ValueTrimmingOptions.None)
                    Else
                        netReader = New CsvReader(New StreamReader(filename), True, ",", """", vbNullChar, vbNullChar, ValueTrimmingOptions.None)
                    End If

                    netReader.SupportsMultiline = False
                    ' Short lines get empty strings for missing fields, and a malformed line is
                    ' skipped instead of aborting the whole load.
                    netReader.MissingFieldAction = MissingFieldAction.ReplaceByEmpty
                    netReader.DefaultParseErrorAction = ParseErrorAction.AdvanceToNextLine


                    m_Data = New DataSet
                    Dim tbl As DataTable = New DataTable("Table")
                    Dim arr As String() = netReader.GetFieldHeaders()
                    For i = 0 To arr.Count - 1
                        ' Duplicate header names map to a single column; every column is typed as
                        ' String.
                        If Not tbl.Columns.Contains(arr(i)) Then tbl.Columns.Add(arr(i), GetType(String))
                    Next
                    While netReader.ReadNextRecord
                        Dim dr As DataRow = tbl.NewRow
                        For j = 0 To arr.Count - 1
                            dr(arr(j)) = netReader(arr(j))
                        Next
                        tbl.Rows.Add(dr)
                    End While
                    netReader.Dispose()
                    netReader = Nothing

                    ' Marks loaded rows unchanged so they are not seen as pending additions.
                    tbl.AcceptChanges()
                    m_Data.Tables.Add(tbl)

                    ' Paired with EndUpdate in the outer Finally, which runs even when parsing
                    ' fails before this point.
                    ctrSheets.BeginUpdate()

                    LoadAllSheets()


                    If ctrSheets.TabPages.Count > 0 Then
                        ctrSheets.SelectedTabPage = ctrSheets.TabPages(0)
                    End If
                Catch ex As Exception
                    SafeCloseWaitForm()
                    XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Finally
                SafeCloseWaitForm()
                ' Only disposes when the reader was not already disposed and cleared on the normal
                ' path.
                If Not (netReader Is Nothing) Then
                    netReader.Dispose()
                End If
                netReader = Nothing

            End Try
        Catch ex As Exception
            SafeCloseWaitForm()
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ctrSheets.EndUpdate()
            SafeCloseWaitForm()

        End Try

    End Sub


    Private Sub importExcel(fileName As String)
        Try
            If Not SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.ShowWaitForm()
            End If
            Application.DoEvents()

            txtFileName.Text = fileName

            ClearExistingData()
            Dim stream As FileStream = Nothing
            Dim excelReader As IExcelDataReader = Nothing

            Try
                Dim mimeType As String
                stream = File.Open(txtFileName.Text, FileMode.Open, FileAccess.Read)
                mimeType = Path.GetExtension(txtFileName.Text).ToLower

                If mimeType = ".xls" Then   'xls
                    excelReader = ExcelReaderFactory.CreateBinaryReader(stream)
                Else   'xlsx
                    excelReader = ExcelReaderFactory.CreateOpenXmlReader(stream)
                End If

                ' AsDataSet produces one DataTable per worksheet, named after the sheet, so each
                ' becomes one tab.
                m_Data = excelReader.AsDataSet
                stream.Close()
                stream = Nothing

                excelReader.Close()
                excelReader = Nothing

                Try
                    For Each dt As DataTable In m_Data.Tables
                        ' Runs from the last column backwards so RemoveAt does not shift columns
                        ' still to be visited.
                        For i = dt.Columns.Count - 1 To 0 Step -1
                            ' The first row is treated as headers: a cell of 1 to 50 characters
                            ' that is not blank renames its column, trimmed; e.g. "  Price "
                            ' becomes "Price", while an empty or 60-character cell leaves the
                            ' generated name.
                            If (dt.Rows.Count > 0 AndAlso dt.Rows(0)(i).ToString.Length > 0 AndAlso dt.Rows(0)(i).ToString.Length <= 50 AndAlso dt.Rows(0)(i).ToString.Trim.Length > 0) Then
                                'headers
                                dt.Columns(i).ColumnName = dt.Rows(0)(i).ToString.Trim
                                dt.Columns(i).Caption = dt.Columns(i).ColumnName
                            End If
                            ' Any column whose name still contains "Column" is dropped, which
                            ' covers unnamed columns and also headers containing that text.
                            If dt.Columns(i).ColumnName.IndexOf("Column") >= 0 Then
                                dt.Columns.RemoveAt(i)
                            End If
                        Next

                        ' The header row is removed here and made final by the AcceptChanges
                        ' below.
                        If dt.Rows.Count > 0 Then dt.Rows(0).Delete()
                    Next

                    m_Data.AcceptChanges()

                    ctrSheets.BeginUpdate()

                    LoadAllSheets()


                    If ctrSheets.TabPages.Count > 0 Then
                        ctrSheets.SelectedTabPage = ctrSheets.TabPages(0)
                    End If
                Catch ex As Exception
                    SafeCloseWaitForm()
                    ' Rethrown so the outer handler shows the message; the Finally still ends the
                    ' tab update.
                    Throw ex
                Finally
                    ctrSheets.EndUpdate()
                End Try

            Catch ex As Exception
                SafeCloseWaitForm()
                XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                SafeCloseWaitForm()

                If Not (stream Is Nothing) Then stream.Close()
                stream = Nothing
            End Try

        Catch ex As Exception
            SafeCloseWaitForm()
            XtraMessageBox.Show(ex.Message)
        Finally
            SafeCloseWaitForm()
        End Try


    End Sub
    Private Sub LoadAllSheets()
        Try
            ctrSheets.SuspendLayout()

            ' Captured but not read in the loop.
            Dim hasSplash As Boolean = SplashScreenManager1.IsSplashFormVisible


            For Each dt As DataTable In m_Data.Tables
                Dim tab As New DevExpress.XtraTab.XtraTabPage
                tab.Text = dt.TableName

                ' Each ctrSheet receives its table, the sheet name and the supported-table list.
                Dim ctr = New ctrSheet
                ctr.InitMe(dt, dt.TableName, m_SupportImportTables)
                tab.Controls.Add(ctr)
                ctr.Dock = DockStyle.Fill

                ctrSheets.TabPages.Add(tab)
            Next

            ' Reorders tabs to follow the support table list: the tab whose caption matches row i
            ' is moved to position i. E.g. with names "Items","Clients" and sheets Clients, Items,
            ' Items moves to 0 and Clients to 1; unmatched sheets follow.
            For i = 0 To m_SupportImportTables.Rows.Count - 1
                Dim dr As DataRow = m_SupportImportTables.Rows(i)
                Dim p As DevExpress.XtraTab.XtraTabPage = gettab(dr("name").ToString)
                If p IsNot Nothing Then
                    ctrSheets.TabPages.Move(i, p)
                End If
            Next

        Catch ex As Exception
            ctrSheets.ResumeLayout()
            XtraMessageBox.Show(ex.Message)
        Finally
            ctrSheets.ResumeLayout()
            ctrSheets.LayoutChanged()

        End Try
    End Sub

    Private Function gettab(caption As String) As DevExpress.XtraTab.XtraTabPage
        For Each p As DevExpress.XtraTab.XtraTabPage In ctrSheets.TabPages
            ' Match is an exact, case-sensitive caption comparison; returns Nothing when no tab
            ' matches.
            If p.Text = caption Then Return p
        Next

        Return Nothing
    End Function


    Private Sub ClearExistingData()
        m_Data = Nothing

        ' Removes tabs from the end so remaining indexes stay valid during the loop.
        For i = ctrSheets.TabPages.Count - 1 To 0 Step -1
            ctrSheets.TabPages.RemoveAt(i)
        Next
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        m_Data = Nothing
    End Sub

    Private Function getDataInASheet(sheetname As String) As DataTable
        ' Returns Nothing when no table has that name.
        Return m_Data.Tables(sheetname)
    End Function

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClearExistingData()

        ' A failed connection disables the import button but still lets files be viewed.
        testCnn()

        ' Must run before any file load because LoadAllSheets reads the result.
        getSupportTables()

    End Sub

    Private Sub riCheckEdit_EditValueChanged(sender As Object, e As EventArgs)
        Try
            Dim cbo = TryCast(sender, DevExpress.XtraEditors.ComboBoxEdit)
            Debug.WriteLine(cbo.Text)
        Catch ex As Exception

        Finally

        End Try

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub getSupportTables()
        Try
        Dim s As New SQLService(m_SQLCnn)
        s.Reset()
        s.AddParameter("@mode", SqlDbType.VarChar, "SUPPORT_TABLES")
        Dim ds As DataSet = s.ExecuteSPDataSet("procImport")
        s.Disconnect()

        s = Nothing

        ' The first result set from procImport in SUPPORT_TABLES mode becomes the supported-table
        ' list.
        m_SupportImportTables = ds.Tables(0)
        Catch ex As Exception
            ' On any failure an empty table with a "name" column is used, so LoadAllSheets
            ' reorders nothing instead of failing.
            m_SupportImportTables = New DataTable()
            m_SupportImportTables.Columns.Add("name", GetType(String))
        End Try

    End Sub

    Private Sub testCnn()
        Try
            Dim sqlService As New SQLService(m_SQLCnn)
            sqlService.Connect()
            sqlService.Disconnect()
        Catch ex As Exception
            cmdImport.Enabled = False
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        Try
            ' Nothing loaded means nothing to import; the user must confirm before any sheet is
            ' touched.
            If ctrSheets.TabPages.Count = 0 Then Return
            If XtraMessageBox.Show("Are you sure want to import all sheets?", "Import all", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
            ' Disabled during the run to block a second click; re-enabled in Finally whatever the
            ' outcome.
            cmdImport.Enabled = False

            SafeShowWaitForm()

            Dim counter As Integer = 0
            For i = 0 To ctrSheets.TabPages.Count - 1
                Dim ctrSheet1 As DevExpress.XtraTab.XtraTabPage = ctrSheets.TabPages(i)

                ' Only tabs whose first control is a ctrSheet are processed; the wait form caption
                ' shows the sheet being imported.
                If ctrSheet1 IsNot Nothing AndAlso ctrSheet1.Controls.Count > 0 AndAlso TypeOf (ctrSheet1.Controls(0)) Is ctrSheet Then
                    SplashScreenManager1.SetWaitFormCaption(ctrSheet1.Text)
                    Dim c As ctrSheet = ctrSheet1.Controls(0)

                    If c.AllowImport Then
                        ' Sheets with AllowImport false are skipped; counter counts sheets whose
                        ' Import returned True.
                        If c.Import Then counter = counter + 1
                    End If

                End If
            Next

            SafeCloseWaitForm()
            ' The done message appears only when at least one sheet imported; zero successes close
            ' silently.
            If counter > 0 Then
                XtraMessageBox.Show("DONE !", "Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            SafeCloseWaitForm()
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdImport.Enabled = True
            SafeCloseWaitForm()
        End Try


    End Sub

    ''' <summary>
    ''' Checks visibility before showing and swallows errors, so callers can invoke it freely
    ''' without a second wait form or an exception.
    ''' </summary>
    Private Sub SafeShowWaitForm()
        Try
            If Not SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.ShowWaitForm()

            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closing only when visible makes repeated calls harmless, which the many Catch and Finally
    ''' blocks rely on.
    ''' </summary>
    Private Sub SafeCloseWaitForm()
        Try
            If (SplashScreenManager1.IsSplashFormVisible) Then SplashScreenManager1.CloseWaitForm()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as cmdBrowse_Click, triggered by the file name editor's button.
    ''' </summary>
    Private Sub txtFileName_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFileName.ButtonClick
        Try
            Dim lof As New OpenFileDialog()
            lof.Filter = "Excel or text files|*.xls;*.xlsx;*.txt;*.csv"
            If (lof.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                Select Case Path.GetExtension(lof.FileName).ToLower
                    Case ".xls", ".xlsx"
                        importExcel(lof.FileName)
                    Case ".csv", ".txt"
                        ProcessImportCSV_TAB(lof.FileName, Path.GetExtension(lof.FileName).ToLower)
                End Select
            End If
            lof = Nothing
        Catch ex As Exception
            SafeCloseWaitForm()
            XtraMessageBox.Show(ex.Message)
        Finally
            SafeCloseWaitForm()
        End Try

    End Sub
End Class
