Imports System.IO
Imports DevExpress.XtraEditors
Imports _365.Attachment.DAL.FileLocations

Namespace Global._365.Attachment

    ''' <summary>
    ''' The attachments of one record (SourceType and SourceId): lists, adds, opens and deletes
    ''' them. The rows are FileAttachment rows with their AttachmentSize; the files themselves are
    ''' kept where the system setting says: under the shared folder (AttachmentLocation), or for
    ''' SharePoint through the file-storage web API under the site and folder of the connection.
    ''' Files added to a record not saved yet wait until Save gives it its id.
    ''' </summary>
    Public Class ctrFileAttachment

        ''' <summary>
        ''' Root of the shared folder, trimmed; when empty, LocalFile falls back to a folder under
        ''' the user's local application data.
        ''' </summary>
        Private mLocation As String = ""
        Private mUserId As Integer
        Private mConnStr As String
        ''' <summary>
        ''' Chooses the branch taken by StoreFile, FetchFile and RemoveFile; every location type
        ''' other than Sharepoint uses the folder branch.
        ''' </summary>
        Private mLocationType As FileLocationTypes = FileLocationTypes.SharedServerFolder
        ''' <summary>
        ''' Site and folder of the connection joined by one slash; WebPath puts it in front of every
        ''' relative path. InitMe sets it only for the Sharepoint type.
        ''' </summary>
        Private mWebRoot As String = ""
        ''' <summary>
        ''' Local paths of the files added while SourceId is 0. Each one also has a grid row with id
        ''' 0 and its LocalPath, which is how DeleteAttachment finds it here.
        ''' </summary>
        Private ReadOnly mPending As New List(Of String)
        ''' <summary>
        ''' Grid source. Stored rows carry their database id and row version; pending rows carry id
        ''' 0 and the local path. UniqueName checks new names against these rows.
        ''' </summary>
        Private ReadOnly mRows As New DataTable()

        Public Property SourceType As DAL.SourceType = DAL.SourceType.None
        Public Property ShowPreview As Boolean
        Public Property DisableShowHideFromOperator As Boolean
        Public Property SourceId As Long

        Public Sub New()
            InitializeComponent()
            ' The column order must match the Rows.Add calls in LoadAttachments and AddFiles,
            ' because they pass their values by position.
            mRows.Columns.Add("FileAttachmentId", GetType(Integer))
            mRows.Columns.Add("Name", GetType(String))
            mRows.Columns.Add("Size", GetType(String))
            mRows.Columns.Add("AttachDate", GetType(DateTime))
            mRows.Columns.Add("LocalPath", GetType(String))
            mRows.Columns.Add("UpdateVer", GetType(Byte()))
            grdAttachments.DataSource = mRows
        End Sub

        Public Sub InitMe(attachmentLocation As String, userId As Integer, connStr As String, locationType As FileLocationTypes)
            ' A Nothing location becomes empty, which LocalFile reads as no shared folder set.
            mLocation = If(attachmentLocation, "").Trim()
            mUserId = userId
            mConnStr = connStr
            mLocationType = locationType
            If locationType = FileLocationTypes.Sharepoint Then
                Dim site As New Sharepoint(connStr)
                ' Example: site "/sites/ops/" and folder "Docs/" give "sites/ops/Docs"; with an
                ' empty folder the final Trim removes the dangling slash and leaves "sites/ops".
                mWebRoot = (site.sitename.Trim("/"c) & "/" & site.folder.Trim("/"c)).Trim("/"c)
            End If
        End Sub

        Public Sub ApplySecurity2025(canAdd As Boolean, canDelete As Boolean)
            ' DragEnter also checks cmdAdd.Enabled, so canAdd = False refuses drops as well as the
            ' button.
            cmdAdd.Enabled = canAdd
            cmdDelete.Enabled = canDelete
        End Sub

        Public Sub LoadAttachments(id As Long)
            SourceId = id
            ' Clearing the queue here discards unsaved files, which is why Save copies them first.
            mPending.Clear()
            mRows.Rows.Clear()
            ' The id is narrowed with CInt, so a value beyond the Integer range throws
            ' OverflowException.
            Dim list = Aldatec.Library.DAL.FileAttachmentExtended.SelectAllAttachmentsByTypeAndID(SourceType, CInt(id))
            If list IsNot Nothing Then
                For Each fa In list
                    Dim sizes As DataSet = Aldatec.Library.DAL.AttachmentSizeExtended.SelectAttachmentSizesByAttachmentID(fa.FileAttachmentId)
                    Dim size As String = ""
                    ' Only the first AttachmentSize row is shown; an attachment without one shows
                    ' an empty size.
                    If sizes IsNot Nothing AndAlso sizes.Tables(0).Rows.Count > 0 Then size = sizes.Tables(0).Rows(0)("AttachmentSize").ToString()
                    ' LocalPath stays Nothing for stored rows; OpenAttachment fetches those by
                    ' name instead.
                    mRows.Rows.Add(fa.FileAttachmentId, fa.Name, size, fa.AttachDate, Nothing, fa.UpdateVer)
                Next
            End If
        End Sub

        ''' <summary>Stores the files added before the record had an id, under the id it now has.</summary>
        Public Sub Save(id As Long)
            ' Copied before LoadAttachments clears mPending; without the copy the waiting files
            ' would be lost.
            Dim waiting = mPending.ToArray()
            LoadAttachments(id)
            ' LoadAttachments has already set SourceId, so AddFiles now stores the files for real.
            ' With an id of 0 or less, the waiting files are dropped.
            If id > 0 AndAlso waiting.Length > 0 Then AddFiles(waiting)
        End Sub

        ''' <summary>The files of the Add button or of a drop.</summary>
        Public Sub AddFiles(paths As String())
            For Each file In paths
                ' While the record has no id, a file is only queued: no copy, upload or database
                ' row, just a grid row with id 0 and its local path.
                If SourceId = 0 Then
                    mPending.Add(file)
                    mRows.Rows.Add(0, Path.GetFileName(file), SizeText(New FileInfo(file).Length), Now, file, Nothing)
                    Continue For
                End If
                ' After LoadAttachments, the grid rows hold this record's stored names, so the new
                ' name cannot collide with one of them.
                Dim name As String = UniqueName(Path.GetFileName(file))
                ' The file is stored before the rows are inserted, so a storage failure throws
                ' before any database row exists for it.
                StoreFile(file, RelativePath(name))
                Dim ver() As Byte = Nothing, id As Integer = 0, sizeVer() As Byte = Nothing, sizeId As Integer = 0
                Aldatec.Library.DAL.FileAttachment.InsertFileAttachment(CInt(SourceType), CInt(SourceId), name, "", Nothing, Now, mUserId, ver, id)
                ' The id passed to the attachment insert is the one the size row is linked to; the
                ' size text comes from the source file, e.g. 2048 bytes gives "2 KB".
                Aldatec.Library.DAL.AttachmentSize.InsertAttachmentSize(id, SizeText(New FileInfo(file).Length), Now, mUserId, sizeVer, sizeId)
            Next
            ' A single reload after the whole batch replaces the grid with the database rows,
            ' including the new rows' versions.
            If SourceId <> 0 Then LoadAttachments(SourceId)
        End Sub

        Private Sub OpenAttachment(row As DataRow)
            Dim file As String = row("LocalPath").ToString()
            ' Pending rows open the original local file. Stored rows go through FetchFile, which
            ' downloads a temporary copy for web storage.
            If CInt(row("FileAttachmentId")) <> 0 Then file = FetchFile(row("Name").ToString())
            Aldatec.Library.Utils.OpenWithDefaultProgram(file)
        End Sub

        Private Sub DeleteAttachment(row As DataRow)
            Dim id As Integer = CInt(row("FileAttachmentId"))
            ' A pending row exists only in memory, so removing it from the queue and the grid is
            ' enough.
            If id = 0 Then
                mPending.Remove(row("LocalPath").ToString())
                mRows.Rows.Remove(row)
                Exit Sub
            End If
            ' The stored file goes first; if removing it throws, the database rows are kept.
            RemoveFile(RelativePath(row("Name").ToString()))
            ' Size rows are deleted before the attachment row they refer to, each with its own
            ' UpdateVer.
            Dim sizes As DataSet = Aldatec.Library.DAL.AttachmentSizeExtended.SelectAttachmentSizesByAttachmentID(id)
            If sizes IsNot Nothing Then
                For Each s As DataRow In sizes.Tables(0).Rows
                    Aldatec.Library.DAL.AttachmentSize.DeleteAttachmentSize(CInt(s("AttachmentSizeID")), TryCast(s("UpdateVer"), Byte()))
                Next
            End If
            ' TryCast gives Nothing when the grid row's UpdateVer holds DBNull.
            Aldatec.Library.DAL.FileAttachment.DeleteFileAttachment(id, TryCast(row("UpdateVer"), Byte()))
            LoadAttachments(SourceId)
        End Sub

#Region "Storage"

        ''' <summary>The folder of a kind of record, e.g. Jobs/15/report.pdf for job 15.</summary>
        Private Function RelativePath(name As String) As String
            Dim folder As String
            ' Names that share a value (Jobs, enSiteAddress, ScheduledMaintenanceTemplate) fall
            ' into the same folder as their partner; None and any other value go to Other.
            Select Case SourceType
                Case DAL.SourceType.Job : folder = "Jobs"
                Case DAL.SourceType.Assets : folder = "Assets"
                Case DAL.SourceType.Labourers : folder = "Labourers"
                Case DAL.SourceType.SiteAddress : folder = "SiteAddresses"
                Case DAL.SourceType.Portfolio : folder = "Portfolio"
                Case DAL.SourceType.PMSchedule : folder = "PMSchedules"
                Case DAL.SourceType.SERVICEREQUEST : folder = "ServiceRequests"
                Case Else : folder = "Other"
            End Select
            Return folder & "/" & SourceId & "/" & name
        End Function

        ''' <summary>The shared folder; with none set, a folder of the user's that can be written.</summary>
        Private Function LocalFile(relative As String) As String
            ' Example: with no shared folder, "Jobs/15/a.pdf" becomes Attachments\Jobs\15\a.pdf
            ' under LocalApplicationData, because the slashes are replaced by the platform
            ' separator.
            Dim root As String = If(mLocation <> "", mLocation, Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Attachments"))
            Return Path.Combine(root, relative.Replace("/"c, Path.DirectorySeparatorChar))
        End Function

        Private Function WebPath(relative As String) As String
            ' Example: root "sites/ops/Docs" and "Jobs/15/a.pdf" give
            ' "sites/ops/Docs/Jobs/15/a.pdf"; with no root the relative path is used as it is.
            Return If(mWebRoot = "", relative, mWebRoot & "/" & relative)
        End Function

        Private Sub StoreFile(file As String, relative As String)
            If mLocationType = FileLocationTypes.Sharepoint Then
                SOLMETIAStorage.uploadFile(file, WebPath(relative))
            Else
                ' The record's folder is created first, and a file of the same name is
                ' overwritten.
                Directory.CreateDirectory(Path.GetDirectoryName(LocalFile(relative)))
                IO.File.Copy(file, LocalFile(relative), True)
            End If
        End Sub

        Private Function FetchFile(name As String) As String
            ' For the shared folder, the stored file is opened in place and no copy is made.
            If mLocationType <> FileLocationTypes.Sharepoint Then Return LocalFile(RelativePath(name))
            Dim temp As String = Path.Combine(Path.GetTempPath(), "Attachments")
            Directory.CreateDirectory(temp)
            ' The download goes into one Attachments folder under the temp path. A result starting
            ' with "Error:" is the failure text; any other result is the local path to open.
            Dim result As String = SOLMETIAStorage.downloadFile(WebPath(RelativePath(name)), name, temp)
            If result.StartsWith("Error:") Then Throw New Exception(result)
            Return result
        End Function

        Private Sub RemoveFile(relative As String)
            If mLocationType = FileLocationTypes.Sharepoint Then
                Dim result As String = SOLMETIAStorage.deleteFile(WebPath(relative))
                ' Here an empty result means success, and any text is raised as the error.
                If result <> "" Then Throw New Exception(result)
            ElseIf IO.File.Exists(LocalFile(relative)) Then
                IO.File.Delete(LocalFile(relative))
            End If
        End Sub

        ''' <summary>The file name, numbered when the record has one of that name (Name holds 50 characters).</summary>
        Private Function UniqueName(fileName As String) As String
            Dim ext As String = Path.GetExtension(fileName)
            Dim stem As String = Path.GetFileNameWithoutExtension(fileName)
            Dim n As Integer = 0
            Do
                Dim suffix As String = If(n = 0, "", " (" & n & ")")
                ' Example: "report.pdf" is kept as it is when free; if the grid has it (case
                ' ignored), n = 1 gives "report (1).pdf". A 60-character stem is cut to 50 − 0 − 4
                ' = 46 characters so that the name with its extension fits 50.
                Dim candidate As String = stem.Substring(0, Math.Min(stem.Length, Math.Max(1, 50 - suffix.Length - ext.Length))) & suffix & ext
                If Not mRows.Rows.Cast(Of DataRow)().Any(Function(r) String.Equals(r("Name").ToString(), candidate, StringComparison.OrdinalIgnoreCase)) Then Return candidate
                n += 1
            Loop
        End Function

        Private Shared Function SizeText(bytes As Long) As String
            ' Binary units, formatted in the current culture: 1023 gives "1023 B", 1536 gives "1.5
            ' KB", 1048576 gives "1 MB".
            If bytes < 1024 Then Return bytes & " B"
            If bytes < 1024 * 1024 Then Return (bytes / 1024).ToString("0.#") & " KB"
            Return (bytes / 1024 / 1024).ToString("0.#") & " MB"
        End Function

#End Region

#Region "User actions"

        Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
            Using dlg As New OpenFileDialog With {.Multiselect = True}
                If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
                Try
                    ' Storage and database errors are shown in a message box instead of reaching
                    ' the form.
                    AddFiles(dlg.FileNames)
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        End Sub

        Private Sub Open_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click, vwAttachments.DoubleClick
            ' This also handles a double-click on the view; with no focused data row, GetDataRow
            ' gives Nothing and nothing happens.
            Dim row As DataRow = vwAttachments.GetDataRow(vwAttachments.FocusedRowHandle)
            If row Is Nothing Then Exit Sub
            Try
                OpenAttachment(row)
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
            Dim row As DataRow = vwAttachments.GetDataRow(vwAttachments.FocusedRowHandle)
            If row Is Nothing Then Exit Sub
            ' The prompt names the file, and only Yes goes on.
            If XtraMessageBox.Show("Delete the attachment " & row("Name").ToString() & "?", "Attachments", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            Try
                DeleteAttachment(row)
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub ctrFileAttachment_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
            ' Leaving Effect at None refuses the drop, so DragDrop runs only for file lists while
            ' adding is allowed.
            If cmdAdd.Enabled AndAlso e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
        End Sub

        Private Sub ctrFileAttachment_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
            Try
                ' FileDrop data is an array of full paths. It goes through AddFiles, so a drop on
                ' an unsaved record is queued like the Add button's files.
                AddFiles(CType(e.Data.GetData(DataFormats.FileDrop), String()))
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Attachments", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

#End Region

    End Class

End Namespace
