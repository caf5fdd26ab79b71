' Lets the user attach a worksheet template file and drag worksheet tags into it. InitMe fills the
' tag grid, then shows the stored template's file name in txtWorksheetTemplate. Dragging a grid
' row onto the editor appends that tag's Name and deletes the row. The editor's buttons upload,
' remove or open the template. Each of these acts on storage at once through
' SystemSettingsExtended, so save only clears the dirty flag. Text changes toggle the remove and
' open buttons and mark the control dirty.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports Aldatec.Library
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors

Public Class ctrSettingTemplate
    Implements ISetting

    ''' <summary>
    ''' Grid hit captured by a left mouse press on a data row; MouseMove uses it to decide when a
    ''' drag starts, and it is Nothing whenever no drag is pending.
    ''' </summary>
    Dim downHitInfo As GridHitInfo = Nothing
    Private mIsLoaded As Boolean = False
    Private mIsDirty As Boolean = False
    ''' <summary>
    ''' Names taken from the Name column of the tag table loaded by LoadTags.
    ''' </summary>
    Private m_TagItems As List(Of String)

    Public ReadOnly Property isDirty As Boolean Implements ISetting.isDirty
        Get
            Return mIsDirty
        End Get
    End Property

    ''' <summary>
    ''' Runs only once per instance and ignores a Nothing settings object.
    ''' </summary>
    Public Sub InitMe(ByVal settings As Library.DAL.SystemSetting) Implements ISetting.InitMe
        If (mIsLoaded OrElse settings Is Nothing) Then Return
        LoadTags()
        loadSetting(settings)
        mIsLoaded = True
        ' Setting the editor text in loadSetting raises TextChanged, which sets mIsDirty, so the
        ' flag is reset here after loading to show a clean state.
        mIsDirty = False
    End Sub

    Public Sub save() Implements ISetting.save
        If Not mIsLoaded Then Return
        If Not mIsDirty Then Return

        mIsDirty = False
    End Sub

    Private Sub LoadTags()
        Try
            Dim dt As DataTable = TagUtils.getWorksheetTagsAsTable()

            ' The same table becomes the grid's data source, so rows deleted by a drop leave the
            ' grid while this list keeps every name loaded here.
            Me.m_TagItems = dt.AsEnumerable().Select(Function(r) r.Field(Of String)("Name")).ToList()

            Me.griWorksheet.DataSource = dt

        Catch ex As Exception
            LogError.Write("System error loading SMS tags.",
                           "Loading SMS tags - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Hand,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub loadSetting(ByVal settings As SystemSetting)
        Try

            Dim WorksheetTemplateContent = ProcessTemplateUtils.getWorksheetTemplateContent()
            ' Only the first row is read; if the query returns no rows the editor keeps whatever
            ' text it already had.
            If WorksheetTemplateContent.Rows.Count > 0 Then
                ' The WorksheetTemplate column holds the file name shown to the user, and a
                ' database null is shown as an empty editor.
                If Not DBNull.Value.Equals(WorksheetTemplateContent.Rows(0)("WorksheetTemplate")) Then
                    Me.txtWorksheetTemplate.Text = WorksheetTemplateContent.Rows(0)("WorksheetTemplate").ToString()
                Else
                    Me.txtWorksheetTemplate.Text = ""

                End If
            End If

        Catch ex As Exception
            LogError.Write("System error loading booking SMS settings.",
                           "Loading booking SMS settings - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Hand,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    Private Sub txtStoodDownContent_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles _
                        txtWorksheetTemplate.DragOver
        ' Only a DataRow payload, which is what the tag grid's MouseMove sends, is accepted;
        ' anything else shows the no-drop cursor.
        If e.Data.GetDataPresent(GetType(DataRow)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub txtStoodDownContent_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles _
                        txtWorksheetTemplate.DragDrop
        Dim fieldRow As DataRow = Nothing
        fieldRow = e.Data.GetData(GetType(DataRow))

        ' MemoEdit is checked first because it derives from TextEdit, so a memo editor would
        ' otherwise also match the second branch; both branches act the same.
        If TypeOf sender Is MemoEdit Then
            Dim smsTextBox As MemoEdit = TryCast(sender, MemoEdit)
            If Not fieldRow Is Nothing AndAlso Not smsTextBox Is Nothing Then
                smsTextBox.Text += fieldRow("Name").ToString()
                ' Deleting the dropped row removes that tag from the grid, so each tag can be
                ' dropped only once per load.
                fieldRow.Delete()
            End If
        ElseIf TypeOf sender Is TextEdit Then
            Dim smsTextBox As TextEdit = TryCast(sender, TextEdit)
            If Not fieldRow Is Nothing AndAlso Not smsTextBox Is Nothing Then
                smsTextBox.Text += fieldRow("Name").ToString()
                fieldRow.Delete()
            End If
        End If

    End Sub

    Private Sub txtOffHireEmailTemplate_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles _
                        txtWorksheetTemplate.ButtonClick

        ' Button tags select the action: "0" browses for and uploads an RTF file, "1" removes the
        ' stored template, and "2" opens it.
        If e.Button.Tag = "0" Then
            Dim dialog = New OpenFileDialog()
            dialog.Filter = "RTF|*.rtf"
            dialog.Multiselect = False
            dialog.Title = "Select Template File"
            If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The editor shows only the file name, and setting it raises TextChanged, which
                ' marks the control dirty.
                Me.txtWorksheetTemplate.Text = Path.GetFileName(dialog.FileName)
                Dim bytes = _365.Attachment.Utils.ConvertFile2Bytes(dialog.FileName)
                ' The file bytes and name are saved immediately, not deferred to save.
                SystemSettingsExtended.saveSystemExtended_WorksheetTemplate(bytes, Me.txtWorksheetTemplate.Text)
            End If
            dialog = Nothing

        ElseIf e.Button.Tag = "1" Then
            ' With a blank editor there is nothing to remove; the Yes/No/Cancel prompt removes
            ' only on Yes.
            If Me.txtWorksheetTemplate.Text.Trim().Length > 0 Then
                If XtraMessageBox.Show("Remove this template?", "Confirm", System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    SystemSettingsExtended.saveSystemExtended_WorksheetTemplate(Nothing, "")
                    Me.txtWorksheetTemplate.Text = ""
                End If
            End If
        ElseIf e.Button.Tag = "2" Then
            If Me.txtWorksheetTemplate.Text.Trim().Length > 0 Then
                Try
                    Dim WorksheetTemplateContent = ProcessTemplateUtils.getWorksheetTemplateContent()
                    If WorksheetTemplateContent.Rows.Count > 0 Then
                        ' WorksheetTemplateContent holds the stored file bytes; nothing opens if
                        ' it is null or no row exists.
                        If Not DBNull.Value.Equals(WorksheetTemplateContent.Rows(0)("WorksheetTemplateContent")) Then
                            Dim bytes = CType(WorksheetTemplateContent.Rows(0)("WorksheetTemplateContent"), Byte())
                            Dim tmpFolder As String = Application.StartupPath & "/TMP"
                            If Not Directory.Exists(tmpFolder) Then
                                Directory.CreateDirectory(tmpFolder)
                            End If
                            ' The copy uses the stored file name inside the TMP folder under the
                            ' application's startup path, so opening it again replaces the earlier
                            ' copy.
                            Dim tmpPath = Path.Combine(tmpFolder, WorksheetTemplateContent.Rows(0)("WorksheetTemplate").ToString())
                            If File.Exists(tmpPath) Then
                                File.Delete(tmpPath)
                            End If

                            Using inp As New System.IO.FileStream(tmpPath, System.IO.FileMode.Create,
                                                                      System.IO.FileAccess.Write)
                                inp.Write(bytes, 0, bytes.Length)
                            End Using
                            ' The file is written and closed by the Using block before the
                            ' external program opens it.
                            Library.Utils.OpenWithDefaultProgram(tmpPath)
                        End If
                    End If
                Catch ex As Exception
                    LogError.Write("System error opening worksheet template.",
                                   "Opening worksheet template - operation was interrupted due to a system error.",
                                   "Please check the error below and try again.",
                                   ex, MessageBoxButtons.OK, MessageBoxIcon.Hand,
                                   HandledExceptionManager.UserErrorDefaultButton.Default)
                End Try

            End If
        End If

    End Sub

    Private Sub controlOffhiteTemplateBtt()
        ' The second and third editor buttons appear only when the text is non-blank, matching the
        ' guards in ButtonClick.
        If Me.txtWorksheetTemplate.Text.Trim().Length > 0 Then
            txtWorksheetTemplate.Properties.Buttons(1).Visible = True
            txtWorksheetTemplate.Properties.Buttons(2).Visible = True
        Else
            txtWorksheetTemplate.Properties.Buttons(1).Visible = False
            txtWorksheetTemplate.Properties.Buttons(2).Visible = False
        End If
    End Sub

    Private Sub txtOffHireEmailTemplate_TextChanged(sender As Object, e As EventArgs) Handles _
                        txtWorksheetTemplate.TextChanged
        controlOffhiteTemplateBtt()
        mIsDirty = True
    End Sub


    Private Sub cmdViewTagOffHire_OpenLink(sender As Object, e As OpenLinkEventArgs) Handles _
                        cmdViewTagOffHire.OpenLink
        Try
            e.Handled = True
            ' The tags are written one per line to a fixed text file in the TMP folder, which
            ' replaces the previous copy, and are then shown in the default viewer.
            Dim Tags = TagUtils.getWorksheetTags()
            Dim tmpFolder As String = Application.StartupPath & "/TMP"
            If Not Directory.Exists(tmpFolder) Then
                Directory.CreateDirectory(tmpFolder)
            End If
            Dim tmpPath = Path.Combine(tmpFolder, "Worksheet Template Tags.txt")
            If File.Exists(tmpPath) Then
                File.Delete(tmpPath)
            End If

            Dim content = String.Join(vbNewLine, Tags.ToArray)

            File.WriteAllText(tmpPath, content)
            Library.Utils.OpenWithDefaultProgram(tmpPath)
        Catch ex As Exception
            LogError.Write("System error viewing worksheet tags.",
                           "Viewing worksheet tags - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Hand,
                           HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

#Region "Drap Drop"
    Private Sub vwOffHire_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
                    vwTags.MouseDown
        Dim vi As GridView = CType(sender, GridView)
        ' Cleared on every press so a hit from an earlier press is never used for a new drag.
        downHitInfo = Nothing

        Dim hi As GridHitInfo = vi.CalcHitInfo(New Point(e.X, e.Y))

        ' Holding any modifier key during the press prevents a drag from starting.
        If Control.ModifierKeys <> Keys.None Then Return

        If e.Button = Windows.Forms.MouseButtons.Left And hi.RowHandle >= 0 Then
            downHitInfo = hi
        End If

    End Sub

    Private Sub vwOffHire_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _
                    vwTags.MouseMove
        Dim vi As GridView = CType(sender, GridView)

        If e.Button <> Windows.Forms.MouseButtons.Left Then Return
        If downHitInfo Is Nothing Then Return
        Dim dragSize As Size = SystemInformation.DragSize
        ' The rectangle is centred on the press point. With a 4x4 drag size and a press at
        ' (100,50) it spans 98–101 by 48–51, so a move to (101,51) waits and a move to (102,50)
        ' starts the drag.
        Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - (dragSize.Width / 2),
                                                downHitInfo.HitPoint.Y - (dragSize.Height / 2)), dragSize)
        ' Return if the current mouse position is still within the drag rectangle. 
        If dragRect.Contains(New Point(e.X, e.Y)) Then Return
        ' The source DataRow itself is the drag payload, which is the type DragOver and DragDrop
        ' on the template editor look for.
        Dim dataRow As DataRow = vi.GetDataRow(downHitInfo.RowHandle)
        vi.GridControl.DoDragDrop(dataRow, System.Windows.Forms.DragDropEffects.Move)
        ' Cleared after DoDragDrop returns so further moves with the button still down do not
        ' start another drag.
        downHitInfo = Nothing
        ' Marked handled so the grid does not also process this move.
        DXMouseEventArgs.GetMouseArgs(e).Handled = True
    End Sub

#End Region

End Class
