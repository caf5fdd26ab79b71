' Edits the subject and body of the supplier worksheet email template on a settings page and keeps
' a grid of insertable tags in step with the text. InitMe loads the tag table into the grid first
' and then the saved template, so the tag list and grid table already exist when setting the text
' raises TextChanged. Dragging a grid row onto the body appends that tag's name. Each text change
' rechecks every known tag against both boxes, dropping tags already used and restoring unused
' ones. The dirty flag, set by any text change, tells the host when save should write both boxes
' back.
Imports System.Linq
Imports Microsoft.VisualBasic
Imports Aldatec.Library
Partial Public Class ctrSettingEmailTemplates_SupplierWorksheet
    Implements ISetting
    ''' <summary>
    ''' Holds the grid hit from the last left-button press on a data row; MouseMove starts a drag
    ''' only while this is set.
    ''' </summary>
    Private downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Nothing
    ''' <summary>
    ''' Holds the full set of tag names read at load time, so tags removed from the grid table can
    ''' still be restored later.
    ''' </summary>
    Private m_TagItems As List(Of String)

    Private mIsLoaded As Boolean = False
    Private mIsDirty As Boolean = False

    Public ReadOnly Property isDirty() As Boolean Implements ISetting.isDirty
        Get
            ' Edits made before the template has loaded never count as changes.
            Return mIsDirty AndAlso mIsLoaded
        End Get
    End Property

    Public Sub InitMe(ByVal settings As Aldatec.Library.DAL.SystemSetting) Implements ISetting.InitMe
        ' Loading runs only once per control, so later calls keep any unsaved edits in the boxes.
        If mIsLoaded Then Exit Sub
        If settings Is Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        LoadTags()
        loadContents(settings)
        Me.Cursor = Cursors.Default

        mIsLoaded = True
        ' Setting the box text during loading raised TextChanged and marked the control dirty, so
        ' the flag is cleared here.
        mIsDirty = False

    End Sub

    Public Sub save() Implements ISetting.save
        ' Nothing is written before loading, so empty boxes can never overwrite the stored
        ' template.
        If mIsLoaded = False Then Exit Sub

        Aldatec.Library.DAL.SystemSetting.setting_Save_SupplierWorksheet(txtSubject.Text, txtContent.Text)
        mIsDirty = False
    End Sub

    Private Sub LoadTags()
        Try
            Dim dt1 = Aldatec.Library.DAL.TagUtils.getWorksheetTagsAsTable()

            ' Reads the Name column of every tag row.
            m_TagItems = dt1.AsEnumerable().Select(Function(r) r.Field(Of String)("Name")).ToList

            'Assign datasource
            griWorksheet.DataSource = dt1
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write("System error loading template.", _
                                                          "Loading Supplier Worksheet Remplate - operation was interrupted due to a system error.", _
                                                          "Please check the error below and try again.", _
                                                          ex, _
                                                          MessageBoxButtons.OK, _
                                                          MessageBoxIcon.Hand, _
                                                          Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default _
                                                          )
        End Try
    End Sub

    Private Sub loadContents(ByVal settings As Aldatec.Library.DAL.SystemSetting)
        Try


            txtSubject.Text = ""
            txtContent.Text = ""


            Dim dtSetting As DataTable = Aldatec.Library.DAL.ProcessTemplateUtils.getWorksheetTemplateContent


            ' With no template row, both boxes stay empty and every tag stays in the grid.
            If dtSetting.Rows.Count > 0 Then
                ' A null subject leaves the box empty instead of showing text from a DBNull value.
                If Not DBNull.Value.Equals(dtSetting.Rows(0)("SupplierWorksheetEmailSubject")) Then
                    txtSubject.Text = dtSetting.Rows(0)("SupplierWorksheetEmailSubject").ToString
                    ' This call drops the tags used in the subject or content from the list. Each
                    ' call checks the text of both boxes.
                    txtSupplierWorksheetEmail_TextChanged(txtSubject, Nothing)
                Else
                    txtSubject.Text = ""
                End If

                If Not DBNull.Value.Equals(dtSetting.Rows(0)("SupplierWorksheetEmailContent")) Then
                    txtContent.Text = dtSetting.Rows(0)("SupplierWorksheetEmailContent").ToString
                    txtSupplierWorksheetEmail_TextChanged(txtContent, Nothing)
                Else
                    txtContent.Text = ""
                End If


            End If


        Catch ex As Exception
            ' The cursor is reset before the error message is shown, so the wait cursor does not
            ' stay up behind it.
            Me.Cursor = Cursors.Default
            Aldatec.Library.Errors.LogError.Write("System error loading template.", _
                                                          "Loading Supplier Worksheet Remplate - operation was interrupted due to a system error.", _
                                                          "Please check the error below and try again.", _
                                                          ex, _
                                                          MessageBoxButtons.OK, _
                                                          MessageBoxIcon.Hand, _
                                                          Aldatec.Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default _
                                                          )
        End Try
    End Sub

    Private Sub txtSupplierRequest_DragOver(sender As Object, e As DragEventArgs) Handles txtContent.DragOver
        ' Only DataRow payloads are accepted, which is the kind of data MouseMove hands to
        ' DoDragDrop.
        If e.Data.GetDataPresent(GetType(DataRow)) = True Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub vwSupplierRequest_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles vwSupplierRequest.MouseDown
        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView = sender
        downHitInfo = Nothing

        Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = myView.CalcHitInfo(New Point(e.X, e.Y))
        ' Any held modifier key ends the handler with downHitInfo already cleared, so no drag can
        ' start from this press.
        If Control.ModifierKeys <> Nothing Then Return

        ' Only a left press on a data row (handle 0 or above) is recorded; negative handles are
        ' not data rows.
        If e.Button = System.Windows.Forms.MouseButtons.Left And hitInfo.RowHandle >= 0 Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub vwSupplierRequest_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles vwSupplierRequest.MouseMove
        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView = sender
        If e.Button = System.Windows.Forms.MouseButtons.Left And downHitInfo IsNot Nothing Then
            Dim dragSize As Size = System.Windows.Forms.SystemInformation.DragSize
            ' Builds a dead zone centred on the press point; for example, with a 4x4 drag size and
            ' a press at (100,50), the rectangle covers x 98 to 101 and y 48 to 51, so moving to
            ' (102,50) starts the drag.
            Dim dragRect As New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)

            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                Dim row As DataRow = myView.GetDataRow(downHitInfo.RowHandle)

                myView.GridControl.DoDragDrop(row, DragDropEffects.Move)
                ' Clearing the hit stops further moves in the same press from starting a second
                ' drag.
                downHitInfo = Nothing
                ' Marks the mouse event handled so the grid view does not also act on this move.
                DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
            End If

        End If
    End Sub

    Private Sub txtSupplierWorksheetEmail_DragDrop(sender As Object, e As DragEventArgs) Handles txtContent.DragDrop
        Dim myDataRow As DataRow = e.Data.GetData(GetType(DataRow))

        If TypeOf sender Is DevExpress.XtraEditors.MemoEdit Then
            Dim myTextbox As DevExpress.XtraEditors.MemoEdit = TryCast(sender, DevExpress.XtraEditors.MemoEdit)

            If myDataRow IsNot Nothing AndAlso myTextbox IsNot Nothing Then
                ' Appending the name also raises TextChanged, which rechecks the tag rows against
                ' the new text.
                myTextbox.Text += myDataRow("Name").ToString
                myDataRow.Delete()
            End If
        ElseIf TypeOf sender Is DevExpress.XtraEditors.MemoEdit Then
            Dim myTextbox As DevExpress.XtraEditors.TextEdit = TryCast(sender, DevExpress.XtraEditors.TextEdit)

            If myDataRow IsNot Nothing AndAlso myTextbox IsNot Nothing Then
                myTextbox.Text += myDataRow("Name").ToString
                myDataRow.Delete()
            End If
        End If

    End Sub

    Private Sub txtSupplierWorksheetEmail_TextChanged(sender As Object, e As EventArgs) Handles txtContent.TextChanged, txtSubject.TextChanged
        'is resposible to remove tags from datasouce
        Try
            mIsDirty = True

            Dim MessageText As String = ""

            If TypeOf sender Is DevExpress.XtraEditors.MemoEdit Then
                MessageText = CType(sender, DevExpress.XtraEditors.MemoEdit).Text
            ElseIf TypeOf sender Is DevExpress.XtraEditors.TextEdit Then
                MessageText = CType(sender, DevExpress.XtraEditors.TextEdit).Text
            End If
            ' Tags are checked against the combined text of both boxes, so a tag used in either
            ' one counts as used.
            MessageText = txtSubject.Text & vbCrLf & txtContent.Text

            Dim griWorksheetDatasource = TryCast(griWorksheet.DataSource, DataTable)

            If griWorksheetDatasource IsNot Nothing Then

                For Each item As String In m_TagItems
                    '--you can do what ever condition onto text and when that specific item either should not be in grid
                    'then delete it, or add it if it is not there.
                    Dim myTagText As String = item


                    ' For example, with tags "[A]" and "[B]" and a subject of "Hi [A]", the "[A]"
                    ' row is removed and a "[B]" row is added back if it is missing.
                    If MessageText = "" OrElse MessageText.Contains(myTagText) = False Then
                        '-- add the item is it does not exists
                        Dim listItems = From myRow As DataRow In griWorksheetDatasource.AsEnumerable() Where myRow.Field(Of String)("Name") = myTagText Select myRow

                        ' Adds a row only when none exists, so repeated edits never duplicate a
                        ' tag.
                        If listItems.Count = 0 Then
                            Dim newRow As DataRow = griWorksheetDatasource.NewRow
                            newRow("Name") = myTagText
                            griWorksheetDatasource.Rows.Add(newRow)

                        End If
                    Else
                        '-- remove it if it exists
                        Dim listItems = From myRow As DataRow In griWorksheetDatasource.AsEnumerable() Where myRow.Field(Of String)("Name") = myTagText Select myRow

                        ' The query reads the Rows collection lazily, so the loop stops after one
                        ' removal instead of changing the collection while still reading it.
                        For Each mydelItem In listItems
                            griWorksheetDatasource.Rows.Remove(mydelItem)
                            Exit For
                        Next

                    End If
                Next

            End If
        Catch

        End Try

    End Sub
End Class
