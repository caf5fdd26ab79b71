' Contact and map handlers for the site address form. Editing a contact opens
' frmAddEditSiteAddressContact, either by database id or from a SiteAddressContact built from the
' grid row, and a confirmed result goes to addOrUpdateContact. Deleting a contact removes it from
' the database when the row has an id, then removes it from m_Contacts. A double-click on the grid
' reuses the edit handler. The map search copies the chosen place's address parts into the street,
' suburb, postcode, state and site name fields.
Imports Aldatec.Library.DAL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports System.ComponentModel
Imports _365.Maps

Partial Public Class AddEditSiteAddress
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

#End Region

#Region "Contact Methods"

    Private Sub cmdEditContact_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdEditContact.ItemClick
        Try
            ' The double-click handler calls this method directly, so this check keeps a disabled
            ' command from opening the editor that way.
            If Not cmdEditContact.Enabled Then Return
            Dim row As DataRow = vwContact.GetDataRow(vwContact.FocusedRowHandle)
            If row Is Nothing Then Return
            Dim frm As New frmAddEditSiteAddressContact()
            ' A positive id marks a saved contact, which the dialog loads by id; any other row is
            ' copied field by field, including TMP_ID, and handed to the dialog as an object.
            If Not DBNull.Value.Equals(row("id")) AndAlso row("id") > 0 Then
                frm.Edit(row("id"))
            Else
                Dim contact As New SiteAddressContact()
                ' If name, phone, position or email is DBNull, CStr throws and the Catch block
                ' logs and shows the error.
                contact.Name = CStr(row("name"))
                contact.Phone = CStr(row("phone"))
                contact.Position = CStr(row("position"))
                contact.SiteAddressID = m_siteAddressID
                contact.Email = CStr(row("email"))
                contact.Tmp_id = CStr(row("TMP_ID"))
                ' A non-null ID of zero or below is still copied onto the contact even though this
                ' branch was chosen.
                If Not DBNull.Value.Equals(row("ID")) Then contact.Id = CLng(row("ID"))
                frm.Edit(contact)
            End If
            ' Only an OK result passes the edited contact on; Cancel discards the dialog's
            ' changes.
            If frm.ShowDialog() = DialogResult.OK Then addOrUpdateContact(frm.contact)
        Catch ex As Exception
            ' The log gets the message and stack trace, while the user sees only the message.
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdDeleteContact_ItemClick(sender As Object, e As ItemClickEventArgs) Handles cmdDeleteContact.ItemClick
        Dim row As DataRow = vwContact.GetDataRow(vwContact.FocusedRowHandle)
        If row IsNot Nothing Then
            ' Only Yes deletes; No and Cancel both leave the row in place.
            If XtraMessageBox.Show("Delete this row?", "Delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The database delete happens at once, not when the form is saved; a row with no
                ' id exists only in the grid and is just removed locally.
                If Not DBNull.Value.Equals(row("id")) Then
                    If Not DBNull.Value.Equals(row("id")) Then SiteAddressContact.deleteContactByID(CLng(row("id")))
                End If
                m_Contacts.Rows.Remove(row)
                ' AcceptChanges applies to the whole table, so every remaining row is also marked
                ' unchanged.
                m_Contacts.AcceptChanges()
            End If
        End If
    End Sub

    Private Sub vwContact_DoubleClick(sender As Object, e As EventArgs) Handles vwContact.DoubleClick
        ' The handler never reads its event arguments, so passing Nothing is harmless.
        cmdEditContact_ItemClick(cmdEditContact, Nothing)
    End Sub

#End Region

#Region "Map Methods"

    Private Sub cmdPinPoint_Click(sender As Object, e As EventArgs) Handles cmdPinPoint.Click
    End Sub

    Private Sub cmdSearchMap_Click(sender As Object, e As EventArgs) Handles cmdSearchMap.Click
        Dim details As Google.PlaceDetailResponse
        Dim streetNo As String
        Try
            Using frm As New frmSearchMap(txtSiteName.Text)
                If frm.ShowDialog() = DialogResult.OK Then
                    details = frm.selectedAddress
                    ' Without a result and its address components, the form fields stay as they
                    ' were.
                    If details IsNot Nothing AndAlso details.result IsNot Nothing AndAlso details.result.address_components IsNot Nothing Then
                        ' The street number is built up across the loop and written once the loop
                        ' ends.
                        streetNo = ""
                        For Each component As Google.AddressComponent In details.result.address_components
                            If component.types IsNot Nothing AndAlso component.types.Count > 0 Then
                                ' Only the first type listed on each component decides how it is
                                ' used, compared in lower case.
                                Dim componentType As String = component.types(0)
                                If componentType.ToLower() = "street_number" Then
                                    ' Repeated street_number parts are joined with "/", e.g. "12"
                                    ' then "14" gives "12/14".
                                    streetNo = streetNo & IIf(streetNo.Length > 0, "/", "") & component.short_name
                                ElseIf componentType.ToLower() = "subpremise" Then
                                    ' The unit is prefixed when street_number came earlier in
                                    ' the list, e.g. "12" then subpremise "3" gives "3/12"; a
                                    ' street_number arriving later is appended after the unit.
                                    streetNo = component.short_name & IIf(streetNo.Length > 0, "/", "") & streetNo
                                ElseIf componentType.ToLower() = "route" Then
                                    cboStreetName.Text = component.long_name
                                    Dim parts As New List(Of String)
                                    ' The last word of short_name becomes the street type and the
                                    ' rest the name, e.g. "Smith St" gives type "St" and name
                                    ' "Smith"; a one-word route keeps the name set from long_name.
                                    parts.AddRange(component.short_name.Split(" "c))
                                    If parts.Count > 1 Then
                                        cboStreetType.EditValue = parts(parts.Count - 1)
                                        parts.RemoveAt(parts.Count - 1)
                                        cboStreetName.Text = String.Join(" ", parts.ToArray())
                                    End If
                                    parts.Clear()
                                ElseIf componentType.ToLower() = "postal_code" Then
                                    txtPostalCode.Text = component.short_name
                                ElseIf componentType.ToLower() = "locality" Then
                                    cboSuburb.Text = component.short_name
                                ElseIf componentType.ToLower() = "administrative_area_level_1" Then
                                    If cboState.Properties.DataSource IsNot Nothing Then
                                        Dim states As DataTable = DirectCast(cboState.Properties.DataSource, DataTable)
                                        ' Quotes are doubled for the DataTable.Select filter; the
                                        ' first matching state's StateID is used, and no match
                                        ' leaves the state unchanged.
                                        Dim found As DataRow() = states.Select("stateCode='" & Replace(component.short_name, "'", "''") & "'")
                                        If found.Length > 0 Then cboState.EditValue = found(0)("StateID")
                                    End If
                                End If
                            End If
                        Next
                        ' This always overwrites the street number, so a place without
                        ' street_number or subpremise clears it.
                        txtStreetNo.Text = streetNo
                        txtSiteName.Text = details.result.name
                    End If
                End If
            End Using
        Catch ex As Exception
            ' Unlike the contact handler, map errors are shown but not logged.
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

    Private Delegate Sub LoadStreetsIntoMruEditDelegate(tmpMru As MRUEdit, streetsDS As DataSet, columnName As String)
End Class
