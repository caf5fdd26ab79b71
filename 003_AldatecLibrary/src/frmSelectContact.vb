''' <summary>
''' Shows a supplier's contacts in a grid with a check column and keeps a semicolon-separated email
''' text box in step with the checks. Callers set SupplierID, AllowMany, ShowEmailTextbox,
''' RequiredSelection and optionally Emails before showing the form. When it is shown, contacts load
''' and any row whose Email exactly matches an entry already in the text box starts checked.
''' Checking a row appends its email and unchecking removes it; without AllowMany, checking one row
''' clears the others. After OK, callers read SelectedSupplierContactIds and Emails.
''' </summary>
Public Class frmSelectContact
    Private mSupplierID As Long = 0
    Public Property SupplierID() As Long
        Get
            Return mSupplierID
        End Get
        Set(ByVal value As Long)
            mSupplierID = value
        End Set
    End Property

    Private mAllowMany As Boolean
    Public Property AllowMany() As Boolean
        Get
            Return mAllowMany
        End Get
        Set(ByVal value As Boolean)
            mAllowMany = value
        End Set
    End Property

    Private mShowEmailTextbox As Boolean
    Public Property ShowEmailTextbox() As Boolean
        Get
            Return mShowEmailTextbox
        End Get
        Set(ByVal value As Boolean)
            mShowEmailTextbox = value
        End Set
    End Property

    Private mRequiredSelection As Boolean
    Public Property RequiredSelection() As Boolean
        Get
            Return mRequiredSelection
        End Get
        Set(ByVal value As Boolean)
            mRequiredSelection = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Runs after the caller's property setters, so an Emails value set before showing decides
    ''' which rows start checked.
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        loadOperatorContacts()
        If Not mShowEmailTextbox Then
            layoutEmail.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
        ' With no supplier nothing is loaded, so the supplier group is hidden and
        ' mOperatorContacts stays Nothing.
        If mSupplierID <= 0 Then
            LayoutControlGroup_supplier.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub
    Private mOperatorContacts As DataTable
    Private Sub loadOperatorContacts()
        If mSupplierID > 0 Then
            mOperatorContacts = Labourer.getLabourerForEmails(CInt(mSupplierID), "")
            ' The check column is added when the query lacks it, then every row is reset to False
            ' before matching against the text box.
            If Not mOperatorContacts.Columns.Contains("chk") Then
                mOperatorContacts.Columns.Add("chk", GetType(Boolean))
            End If
            For Each dr As DataRow In mOperatorContacts.Rows
                dr("chk") = False
            Next
            If txtEmails.Text.Trim().Length > 0 Then
                Dim sArray() As String = txtEmails.Text.Trim().Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)
                Dim rows() As DataRow = Nothing
                For Each employeeEmail In sArray
                    ' Single quotes are doubled to escape them in the Select filter, e.g. o'neil@x
                    ' becomes Email='o''neil@x'.
                    rows = mOperatorContacts.Select("Email='" + employeeEmail.Replace("'", "''") + "'")

                    If rows.Length > 0 Then
                        For Each row As DataRow In rows
                            row("chk") = True
                        Next
                    End If
                Next
            End If

            ' Accepting here marks the initial check state as unchanged, so the table starts with
            ' no pending edits.
            mOperatorContacts.AcceptChanges()
            griSupplierContact.DataSource = mOperatorContacts
            showSupplierName()
        End If
    End Sub



    Private Sub showSupplierName()

        layout_SupplierName.Text = String.Format("Supplier: {0}", Aldatec.Library.DAL.Supplier.SelectSupplier(CInt(mSupplierID)).Name)

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Joins the id of each checked row with commas in table order, e.g. checked ids 4 and 9 give
    ''' "4,9"; returns "" when nothing is loaded or checked.
    ''' </summary>
    Public ReadOnly Property SelectedSupplierContactIds() As String
        Get
            If mOperatorContacts Is Nothing Then Return ""
            Dim str As String = ""
            Dim rows As DataRow() = mOperatorContacts.Select("chk=true")
            For Each row As DataRow In rows
                str &= IIf(str.Length > 0, ",", "") & row("id").ToString()
            Next
            Return str
        End Get
    End Property

    Public Property Emails() As String
        Get
            Return txtEmails.Text.Trim
        End Get
        Set(ByVal value As String)
            txtEmails.Text = value
        End Set
    End Property

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' CloseEditor and PostEditor commit an in-progress checkbox edit to the row, so the last
        ' click counts toward the selection check below.
        If Not mOperatorContacts Is Nothing Then
            vwSupplierContact.CloseEditor()
            vwSupplierContact.PostEditor()
            mOperatorContacts.AcceptChanges()
        End If
        If Not mOperatorContacts Is Nothing Then mOperatorContacts.AcceptChanges()
        ' When a selection is required, an empty id list keeps the dialog open instead of
        ' returning OK.
        If mRequiredSelection AndAlso SelectedSupplierContactIds.Length = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please select a contact", "Invalid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub _CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles vwSupplierContact.CellValueChanged
        Dim gridview As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim currentRowData As DataRow = gridview.GetDataRow(e.RowHandle)
        'If NOT allow many means uncheck others
        If currentRowData IsNot Nothing AndAlso CBool(currentRowData("chk")) AndAlso Not mAllowMany Then
            'Check others are unchecked if currently checked
            Dim rowData As DataRow
            ' Loops over view row handles, skipping the edited row; each other checked row is
            ' cleared and accepted so no pending edit remains.
            For index = 0 To gridview.RowCount - 1
                If index = e.RowHandle Then Continue For
                rowData = gridview.GetDataRow(index)
                If rowData IsNot Nothing AndAlso CBool(rowData("chk")) Then
                    rowData("chk") = False
                    rowData.AcceptChanges()
                End If
            Next
        End If
        If currentRowData Is Nothing Then
            Return
        End If

        'Set value in email text box control
        Dim email As String = ""
        ' A row with a DBNull email leaves the text box untouched.
        If Not DBNull.Value.Equals(currentRowData("Email")) Then
            email = currentRowData("Email").ToString()
        End If
        If email.Length > 0 Then
            If Not currentRowData("chk") Then
                'Is False
                If txtEmails.Text.Trim().Length > 0 Then
                    ' Replace drops every occurrence of the email text, then a stray leading or
                    ' trailing separator is cut, e.g. "a@x;b@x" with b@x unchecked becomes "a@x;"
                    ' and then "a@x".
                    txtEmails.Text = txtEmails.Text.Replace(email, "")
                    'in case a mid removal
                    Dim sArray() As String = txtEmails.Text.Trim().Split(";"c)
                    Dim str As String = String.Join(";", sArray).Trim
                    If str.StartsWith(";") Then str = str.Substring(1)
                    If str.EndsWith(";") Then str = str.Substring(0, str.Length - 1)
                    txtEmails.Text = str
                End If
            Else

                ' The address is appended only when its text does not already occur in the box,
                ' e.g. an empty box gives ";a@x", which the split with RemoveEmptyEntries turns
                ' into "a@x".
                If txtEmails.Text.IndexOf(email) < 0 Then
                    txtEmails.Text &= ";" + email
                    'Below removes empty entries and leading and trailing ;
                    Dim sArray() As String = txtEmails.Text.Trim().Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)
                    Dim str As String = String.Join(";", sArray)
                    If str.StartsWith(";") Then str = str.Substring(1)
                    If str.EndsWith(";") Then str = str.Substring(0, str.Length - 1)
                    txtEmails.Text = str

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Posting on each toggle writes the check value to the row right away, so CellValueChanged
    ''' fires on the click rather than when the cell loses focus.
    ''' </summary>
    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        vwSupplierContact.PostEditor()
    End Sub
End Class
