' Edits one portfolio record (a named item with type, expiry, reminders, broker details, labels,
' permitted users and attachments) that belongs to a labourer, asset, supplier or customer. The
' constructor only records IDs, the owner kind (mPortfolioSource) and, for verification, a source
' row; PortfolioForm_Load then fills the pick lists and either leaves the form empty for adding,
' loads the stored record for editing, or shows the verification row read-only. Saving goes from
' the save buttons through IsFormValid to AddPortfolio or UpdatePortfolio, which write the record
' and then store users and attachments under m_operatorPortfolioID. A value of 0 or less in
' m_operatorPortfolioID means the record does not exist yet, and it becomes positive once an add
' succeeds.
Imports Aldatec.Library.DAL

Public Class PortfolioForm

    ''' <summary>
    ''' Owner IDs use 0 for "not given". OnShown, loadComboxBox and the save methods test them with
    ''' "&gt; 0" to decide which owner applies.
    ''' </summary>
    Private m_LabourerID As Long = 0
    Private m_operatorPortfolioID As Long = 0
    Private m_IDAsset As Long = 0
    Private m_SupplierID As Long = 0
    Private m_CustomerID As Integer = 0
    ''' <summary>
    ''' Owner kind. It picks the type list, which owner box is shown, which checks IsFormValid runs
    ''' and which owner ID is written on save.
    ''' </summary>
    Private mPortfolioSource As Aldatec.Library.DAL.PortfolioSource

    ''' <summary>
    ''' True only while PortfolioForm_Load runs, so that cboLabels_EditValueChanged does not open
    ''' the label popup while values are being filled in.
    ''' </summary>
    Private mIsLoading As Boolean

    ''' <summary>
    ''' When set, the form shows this row read-only instead of a stored record, and saving is
    ''' disabled.
    ''' </summary>
    Private mFromPortfolioVerification As DataRow = Nothing
    ''' <summary>
    ''' User grid data from showUser. SaveUsers reads it, so showUser must have run before any save;
    ''' PortfolioForm_Load calls it on both the add and edit paths.
    ''' </summary>
    Private mUsers As DataTable = Nothing

    ''' <summary>
    ''' Runs after Load, so these layout and text changes replace anything set during loading.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        ' The broker detail tab is hidden whenever the form is shown, whatever the selected type.
        tabBrokerDetail.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ' The reminder caption follows the first positive ID in the order asset, customer,
        ' supplier. It does not use mPortfolioSource, and it falls back to the labourer wording
        ' when none of these IDs is set.
        If m_IDAsset > 0 Then
            checkBookingReminder.Text = "Reminder of expiration when allocating equipment to job"
        ElseIf m_CustomerID > 0 Then
            checkBookingReminder.Text = "Reminder of expiration when creating job for this client"
        ElseIf m_SupplierID > 0 Then
            checkBookingReminder.Text = "Reminder of expiration when allocating supplier to job"
        Else
            checkBookingReminder.Text = "Reminder of expiration when allocating labourer to job"
        End If
        ' Opens the form on the detail page, whichever page was selected in the designer.
        tabDetail.SelectedTabPage = groupDetail
    End Sub

#Region "Constructor"

    ''' <summary>
    ''' Used for adding, or for editing when OperatorPortfolioID &gt; 0. The caller states the owner
    ''' kind explicitly, and any ID that does not apply can be passed as 0.
    ''' </summary>
    Public Sub New(ByVal LabourerID As Long, SupplierID As Long, ByVal OperatorPortfolioID As Long, ByVal IDAsset As Long, type As Aldatec.Library.DAL.PortfolioSource, ByVal customerId As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        mPortfolioSource = type

        m_LabourerID = LabourerID
        m_operatorPortfolioID = OperatorPortfolioID
        m_IDAsset = IDAsset
        m_CustomerID = customerId
        m_SupplierID = SupplierID
    End Sub


    ''' <summary>
    ''' Verification constructor. Each ID column is copied only when it is not DBNull, so a null
    ''' column keeps the field at 0. The row must contain all five ID columns, or the indexer
    ''' throws.
    ''' </summary>
    Public Sub New(ByVal VerificationRow As DataRow, ByVal type As Aldatec.Library.DAL.PortfolioSource)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        mPortfolioSource = type

        mFromPortfolioVerification = VerificationRow

        If Not DBNull.Value.Equals(VerificationRow("LabourerID")) Then
            m_LabourerID = CType(VerificationRow("LabourerID"), Long)
        End If

        If Not DBNull.Value.Equals(VerificationRow("OperatorPortfolioID")) Then
            m_operatorPortfolioID = CType(VerificationRow("OperatorPortfolioID"), Long)
        End If

        If Not DBNull.Value.Equals(VerificationRow("IDAsset")) Then
            m_IDAsset = CType(VerificationRow("IDAsset"), Long)
        End If

        If Not DBNull.Value.Equals(VerificationRow("SupplierID")) Then
            m_SupplierID = CType(VerificationRow("SupplierID"), Long)
        End If

        If Not DBNull.Value.Equals(VerificationRow("CustomerId")) Then
            m_CustomerID = CType(VerificationRow("CustomerId"), Integer)
        End If
    End Sub


    ''' <summary>
    ''' Derives the owner kind from the record. The first positive ID in the order asset, labourer,
    ''' supplier wins; for example, IDAsset 12 with LabourerID 5 gives an Asset form with only
    ''' m_IDAsset set.
    ''' </summary>
    Public Sub New(ByVal po As Aldatec.Library.DAL.OperatorPortfolio)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_operatorPortfolioID = po.OperatorPortfolioID

        If po.IDAsset > 0 Then
            m_IDAsset = po.IDAsset
            mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Asset
        ElseIf po.LabourerID > 0 Then
            m_LabourerID = po.LabourerID
            mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Labourer
        ElseIf po.SupplierID > 0 Then
            m_SupplierID = po.SupplierID
            mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Supplier
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Fills the broker lookup. Its selection is saved only while the broker layout item is
    ''' visible.
    ''' </summary>
    Private Sub bindBroker()
        cboBroker.Properties.DataSource = Aldatec.Library.DAL.Broker.getBroker()
    End Sub

    ''' <summary>
    ''' Copies the verification row into the editors. It must run after LoadPortfolioTypes, because
    ''' it searches the type combo's items, and after bindBroker and loadLabels, so the broker and
    ''' label values it assigns can be matched.
    ''' </summary>
    Private Sub ShowFromVerification()

        Dim row As DataRow

        Try

            row = mFromPortfolioVerification
            txtName.Text = row("Name").ToString()

            txtIdentifier.Text = ""
            If Not DBNull.Value.Equals(row("Identifier")) Then
                txtIdentifier.Text = row("Identifier").ToString()
            End If

            memoDescription.Text = ""
            If Not DBNull.Value.Equals(row("Description")) Then
                memoDescription.Text = row("Description").ToString()
            End If

            memoNotes.Text = ""
            If Not DBNull.Value.Equals(row("GeneralNotes")) Then
                memoNotes.Text = row("GeneralNotes").ToString()
            End If

            ' These casts throw on DBNull, and the Catch below reports that as a load error.
            ' Public is always shown unchecked for a verification row.
            chkPrivate.Checked = CType(row("isPrivate"), Boolean)
            chkArchive.Checked = CType(row("isArchive"), Boolean)
            chkIsHide.Checked = CType(row("isHide"), Boolean)
            chkIsPublic.Checked = False

            ' Compared late-bound. A value of 0 or less leaves the placeholder text. A type that
            ' is missing from the combo (for example, an inactive one that LoadPortfolioTypes
            ' skipped) is added so that it can still be shown.
            If row("PortfolioTypeID") <= 0 Then
                cboPortfolioType.Text = "-- SELECT TYPE --"
            Else
                Dim po As Aldatec.Library.DAL.PortfolioType = Aldatec.Library.DAL.PortfolioType.SelectPortfolioType(CInt(row("PortfolioTypeID")))
                If Not po Is Nothing Then
                    Dim found As Boolean = False
                    For Each item As PortofolioItem In cboPortfolioType.Properties.Items
                        If item.PortfolioTypeID = po.PortfolioTypeID Then
                            cboPortfolioType.SelectedItem = item
                            found = True
                            Exit For
                        End If
                    Next item
                    If Not found Then
                        Dim item As New PortofolioItem(po.PortfolioTypeID, po.TypeName, po.ShowBroker)
                        cboPortfolioType.Properties.Items.Add(item)
                        cboPortfolioType.SelectedItem = item
                    End If
                End If
            End If
            checkBookingReminder.Checked = CType(row("BookingReminder"), Boolean)

            checkReceiveSMS.Checked = CType(row("SMSExpiryReminder"), Boolean)
            dateExpiry.EditValue = Nothing
            If Not DBNull.Value.Equals(row("ExpiryDate")) Then
                dateExpiry.EditValue = row("ExpiryDate")
            End If
            dateObtained.EditValue = Nothing
            If Not DBNull.Value.Equals(row("Obtained")) Then
                dateObtained.EditValue = row("Obtained")
            End If
            ' Only the first non-null positive owner column is shown, in the order customer,
            ' supplier contact, supplier machine. AndAlso skips the comparison when the value is
            ' DBNull. The chosen box is locked by clearing its buttons and making it read-only.
            If Not DBNull.Value.Equals(row("CustomerId")) AndAlso row("CustomerId") > 0 Then
                cboOperator.EditValue = row("CustomerId")
                cboOperator.Properties.Buttons.Clear()
                cboOperator.Properties.ReadOnly = True
            ElseIf Not DBNull.Value.Equals(row("SupplierContactID")) AndAlso row("SupplierContactID") > 0 Then
                cboOperator.EditValue = row("SupplierContactID")
                cboOperator.Properties.Buttons.Clear()
                cboOperator.Properties.ReadOnly = True
            ElseIf Not DBNull.Value.Equals(row("SupplierMachineId")) AndAlso row("SupplierMachineId") > 0 Then
                cboMachine.EditValue = row("SupplierMachineId")
                cboMachine.Properties.Buttons.Clear()
                cboMachine.Properties.ReadOnly = True
            End If

            txtBrokerCompanyName.Text = ""
            If Not DBNull.Value.Equals(row("BrokerCompanyName")) Then
                txtBrokerCompanyName.Text = row("BrokerCompanyName").ToString()
            End If
            txtBrokerName.Text = ""
            If Not DBNull.Value.Equals(row("BrokerName")) Then
                txtBrokerName.Text = row("BrokerName").ToString()
            End If
            txtBrokerPhone.Text = ""
            If Not DBNull.Value.Equals(row("BrokerPhone")) Then
                txtBrokerPhone.Text = row("BrokerPhone").ToString()
            End If
            txtBrokerEmail.Text = ""
            If Not DBNull.Value.Equals(row("BrokerEmail")) Then
                txtBrokerEmail.Text = row("BrokerEmail").ToString()
            End If
            ' Called directly to set broker visibility from the type chosen above, because setting
            ' SelectedItem in code is not relied on here to raise the event.
            cboPortfolioType_SelectedIndexChanged(cboPortfolioType, Nothing)

            cboBroker.EditValue = Nothing
            If Not DBNull.Value.Equals(row("BrokerId")) Then
                cboBroker.EditValue = row("BrokerId")
            End If

            cboLabels.EditValue = Nothing
            If Not DBNull.Value.Equals(row("PortfolioTags")) Then
                cboLabels.EditValue = row("PortfolioTags").ToString()
            End If

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error loading portofolio item.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the stored record by m_operatorPortfolioID into the editors, using the same order
    ''' rules as ShowFromVerification. If the record cannot be read, the form reports this and
    ''' closes with DialogResult.None.
    ''' </summary>
    Private Sub LoadPortfolioItem()

        Try

            Dim po As Aldatec.Library.DAL.OperatorPortfolio = Aldatec.Library.DAL.OperatorPortfolio.SelectOperatorPortfolio(Me.m_operatorPortfolioID)
            If Not po Is Nothing Then
                ' Adds the item name to the title that PortfolioForm_Load has just set, for
                ' example "Edit Portfolio [First Aid]".
                Me.Text = Me.Text & " [" & po.Name & "]"

                txtName.Text = po.Name
                txtIdentifier.Text = po.Identifier
                memoDescription.Text = po.Description
                chkPrivate.Checked = po.isPrivate
                chkArchive.Checked = po.isArchive
                chkIsPublic.Checked = po.isPublic
                chkIsHide.Checked = po.isHide
                ' -1 is the placeholder type ID used by LoadPortfolioTypes and IsFormValid.
                If po.PortfolioTypeID = -1 Then
                    cboPortfolioType.Text = "-- SELECT TYPE --"
                Else
                    Dim port As Aldatec.Library.DAL.PortfolioType = Aldatec.Library.DAL.PortfolioType.SelectPortfolioType(po.PortfolioTypeID)
                    If Not port Is Nothing Then
                        Dim found As Boolean = False
                        For Each item As PortofolioItem In cboPortfolioType.Properties.Items
                            If item.PortfolioTypeID = port.PortfolioTypeID Then
                                cboPortfolioType.SelectedItem = item
                                found = True
                                Exit For
                            End If
                        Next item
                        If Not found Then
                            Dim item As New PortofolioItem(port.PortfolioTypeID, port.TypeName, port.ShowBroker)
                            cboPortfolioType.Properties.Items.Add(item)
                            cboPortfolioType.SelectedItem = item
                        End If
                    End If
                End If
                checkBookingReminder.Checked = po.BookingReminder

                checkReceiveSMS.Checked = po.SMSExpiryReminder
                ' A year of 1900 or earlier is treated as "no date", so the editor is left empty
                ' rather than showing a default date.
                If po.ExpiryDate.Year > 1900 Then
                    dateExpiry.EditValue = po.ExpiryDate
                Else
                    dateExpiry.EditValue = Nothing
                End If
                If po.Obtained.Year > 1900 Then
                    dateObtained.EditValue = po.Obtained
                Else
                    dateObtained.EditValue = Nothing
                End If

                ' Only the labourer or the asset owner is locked here; the customer and supplier
                ' owners are not shown or locked by this method.
                If po.LabourerID > 0 Then
                    cboOperator.EditValue = po.LabourerID
                    cboOperator.Properties.Buttons.Clear()
                    cboOperator.Properties.ReadOnly = True
                ElseIf po.IDAsset > 0 Then
                    cboMachine.EditValue = po.IDAsset
                    cboMachine.Properties.Buttons.Clear()
                    cboMachine.Properties.ReadOnly = True
                End If
                txtBrokerCompanyName.Text = po.BrokerCompanyName
                txtBrokerName.Text = po.BrokerName
                txtBrokerPhone.Text = po.BrokerPhone
                txtBrokerEmail.Text = po.BrokerEmail
                ' Sets broker visibility before the broker value is assigned, matching the order
                ' that the save methods rely on when they check loBroker.
                cboPortfolioType_SelectedIndexChanged(cboPortfolioType, Nothing)

                If po.BrokerId > 0 Then
                    cboBroker.EditValue = po.BrokerId
                Else
                    cboBroker.EditValue = Nothing
                End If

                cboLabels.EditValue = po.PortfolioTags

                memoNotes.Text = po.GeneralNotes
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Could Not load portfolio item to update! This form will now close.", "Update Portfolio Item", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' DialogResult.None tells the caller that nothing was saved, unlike the OK result
                ' set after a successful save.
                Me.DialogResult = Windows.Forms.DialogResult.None
                Me.Close()
            End If

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error loading portofolio item.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Makes every editor read-only, stops grid edits and disables Save. cmdSaveAndKeep is not
    ''' touched here; the verification path disables it separately.
    ''' </summary>
    Private Sub SetViewOnly()

        cboPortfolioType.Properties.ReadOnly = True
        cboOperator.Properties.ReadOnly = True
        cboMachine.Properties.ReadOnly = True
        txtName.Properties.ReadOnly = True
        txtIdentifier.Properties.ReadOnly = True
        memoDescription.Properties.ReadOnly = True
        dateObtained.Properties.ReadOnly = True
        dateExpiry.Properties.ReadOnly = True
        checkReceiveSMS.Properties.ReadOnly = True
        checkBookingReminder.Properties.ReadOnly = True
        memoNotes.Properties.ReadOnly = True
        chkPrivate.Properties.ReadOnly = True
        chkArchive.Properties.ReadOnly = True
        chkIsPublic.Properties.ReadOnly = True
        chkIsHide.Properties.ReadOnly = True
        vwUser.OptionsBehavior.Editable = False
        txtBrokerCompanyName.Properties.ReadOnly = True
        txtBrokerName.Properties.ReadOnly = True
        txtBrokerEmail.Properties.ReadOnly = True
        txtBrokerPhone.Properties.ReadOnly = True
        cboLabels.Properties.ReadOnly = True
        cboBroker.Properties.ReadOnly = True
        cmdSave.Enabled = False

    End Sub

    ''' <summary>
    ''' Rebuilds the type combo. The placeholder (-1) comes first, followed by the active types for
    ''' the current owner kind, sorted by DisplayOrder. If no owner kind matches, only the
    ''' placeholder is listed.
    ''' </summary>
    Private Sub LoadPortfolioTypes()

        Try
            cboPortfolioType.Properties.Items.Clear()
            ' The -1 placeholder makes IsFormValid reject the form until a real type is chosen.
            cboPortfolioType.Properties.Items.Add(New PortofolioItem(-1, "-- SELECT TYPE --", False))

            Dim portfolioList As List(Of Aldatec.Library.DAL.PortfolioType) = Nothing

            If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Labourer Then
                portfolioList = Aldatec.Library.DAL.PortfolioType.SelectAllAsListPortfolioType_Operator()
            ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Asset Then
                portfolioList = Aldatec.Library.DAL.PortfolioType.SelectAllAsListPortfolioType_Asset()
            ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Supplier Then
                portfolioList = Aldatec.Library.DAL.PortfolioType.SelectAllAsListPortfolioType_Supplier()
            ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Customer Then
                portfolioList = Aldatec.Library.DAL.PortfolioType.SelectAllAsListPortfolioType_Customer()
            End If

            'Load only active
            If portfolioList IsNot Nothing Then
                Dim list As List(Of Aldatec.Library.DAL.PortfolioType) = portfolioList.OrderBy(Function(x) x.DisplayOrder).ToList()
                For i As Integer = 0 To list.Count - 1 Step 1
                    ' Inactive types are skipped. Records that already use one are handled by the
                    ' add-if-missing step in the loaders.
                    If list(i).isActive = False Then
                        Continue For
                    End If
                    cboPortfolioType.Properties.Items.Add(New PortofolioItem(list(i).PortfolioTypeID, list(i).TypeName, list(i).ShowBroker))
                Next
            End If

            ' Shows the placeholder, so a new form starts with no type chosen.
            cboPortfolioType.Text = "-- SELECT TYPE --"

            'Reset control with drop down rows
            cboPortfolioType.Properties.DropDownRows = 14

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error loading portofolio types.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Combo entry for one portfolio type. ToString supplies the text shown in the list, and
    ''' ShowBroker decides whether the broker fields appear when this entry is selected.
    ''' </summary>
    Private Class PortofolioItem

        Private mShowBroker As Boolean

        Private _portfolioTypeID As Integer = -1
        Private _typeName As String = String.Empty
        Public Sub New(ByVal portfolioTypeID As Long, ByVal typeName As String, ByVal broker As Boolean)
            ' Narrowed from Long. A type ID outside the Integer range throws OverflowException
            ' here.
            _portfolioTypeID = CInt(portfolioTypeID)
            _typeName = typeName
            mShowBroker = broker
        End Sub

        Public Overrides Function ToString() As String
            Return Me._typeName
        End Function

        Public ReadOnly Property PortfolioTypeID As Integer
            Get
                Return _portfolioTypeID
            End Get
        End Property
        Public ReadOnly Property TypeName As String
            Get
                Return _typeName
            End Get
        End Property

        Public ReadOnly Property ShowBroker As Boolean
            Get
                Return mShowBroker
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Checks the fields in order: type, then name, then the owner box required by the owner kind.
    ''' The first failure marks its control, moves focus to it and returns False, so only one error
    ''' is shown at a time. Any exception also gives False.
    ''' </summary>
    Private Function IsFormValid() As Boolean

        Dim ok As Boolean

        Try

            'Verify selected portfolio type
            Dim item As PortofolioItem = TryCast(cboPortfolioType.SelectedItem, PortofolioItem)
            ' A missing selection or the -1 placeholder both count as "no type".
            If item Is Nothing OrElse item.PortfolioTypeID = -1 Then
                errorProvider.SetError(cboPortfolioType, "Please select a portfolio type.")
                cboPortfolioType.Focus()
                Return False
            End If

            errorProvider.SetError(cboPortfolioType, String.Empty)

            'Verify the name
            errorProvider.SetError(txtName, String.Empty)
            If (String.IsNullOrEmpty(txtName.Text)) Then
                errorProvider.SetError(txtName, "Please set a portfolio name.")
                txtName.Focus()
                Return False
            End If

            'Verify the operator
            errorProvider.SetError(txtName, String.Empty)
            ' Labourer and customer forms both use cboOperator as the owner box; asset forms use
            ' cboMachine. Supplier forms have no owner box to check, because their owner comes
            ' from m_SupplierID.
            If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Labourer AndAlso cboOperator.EditValue Is Nothing Then
                errorProvider.SetError(cboOperator, "Please select an operator")
                cboOperator.Focus()
                Return False
            End If
            errorProvider.SetError(cboOperator, String.Empty)
            If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Asset AndAlso cboMachine.EditValue Is Nothing Then
                errorProvider.SetError(cboMachine, "Please select a asset")
                cboMachine.Focus()
                Return False
            End If
            errorProvider.SetError(cboMachine, String.Empty)
            If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Customer AndAlso cboOperator.EditValue Is Nothing Then
                errorProvider.SetError(cboOperator, "Please select a customer")
                cboOperator.Focus()
                Return False
            End If
            errorProvider.SetError(cboOperator, String.Empty)

            ok = True

        Catch ex As Exception
            ok = False
        End Try

        Return ok

    End Function

    ''' <summary>
    ''' Validates the form, inserts a new record, and on a zero result stores the resulting ID,
    ''' attachments and users. It returns True only on success. Validation failures and failed
    ''' inserts leave m_operatorPortfolioID unchanged.
    ''' </summary>
    Private Function AddPortfolio() As Boolean

        Dim portfolioItemID As Integer
        Dim sqlTimeStamp() As Byte = {}
        Dim result As Integer

        Try
            'Validate the selected form items and display valuation messages when needed.
            If Not IsFormValid() Then
                Return False
            End If

            Cursor.Current = Cursors.WaitCursor

            portfolioItemID = 0

            Dim type As PortofolioItem = TryCast(cboPortfolioType.SelectedItem, PortofolioItem)
            If type Is Nothing Then
                ' Falls back to a placeholder entry, so type.PortfolioTypeID can always be read
                ' and is -1 when no type was found.
                type = New PortofolioItem(-1, "", False)
            End If


            Dim labourerID As Long = 0
            Dim supplierContactId As Long = 0
            Dim machineId As Long = 0
            Dim CustomerId As Long = 0

            ' Exactly one owner column is filled, chosen by the owner kind, and the others are
            ' passed as 0. Labourer and asset take the box's value; supplier and customer take the
            ' IDs given to the constructor.
            If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Labourer Then
                ' IsFormValid has already ensured that this value is not Nothing for labourer
                ' forms.
                labourerID = CType(cboOperator.EditValue, Long)
                supplierContactId = 0
                machineId = 0
                CustomerId = 0
            ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Asset Then
                labourerID = 0
                supplierContactId = 0
                machineId = CType(cboMachine.EditValue, Long)
                CustomerId = 0
            ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Supplier Then
                labourerID = 0
                supplierContactId = m_SupplierID
                machineId = 0
                CustomerId = 0
            ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Customer Then
                labourerID = 0
                supplierContactId = 0
                machineId = 0
                CustomerId = m_CustomerID
            End If

            Dim tags As String = ""
            If Not cboLabels.EditValue Is Nothing Then
                tags = cboLabels.EditValue.ToString()
            End If

            Dim cboBrokerValue As Long = 0
            ' The broker choice is saved only while the broker layout item is visible. A broker
            ' picked under a type that has no broker fields is therefore written as 0.
            If Not cboBroker.EditValue Is Nothing AndAlso loBroker.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
                cboBrokerValue = CType(cboBroker.EditValue, Long)
            End If

            result = Aldatec.Library.DAL.OperatorPortfolio.InsertOperatorPortfolio(CInt(labourerID), type.PortfolioTypeID,
                                                                                      txtName.Text, txtIdentifier.Text, memoDescription.Text, IIf(dateExpiry.EditValue IsNot Nothing, dateExpiry.DateTime, Nothing),
                                                                                      checkReceiveSMS.Checked, checkBookingReminder.Checked, memoNotes.Text,
                                                                                      Aldatec.Library.GlobalApp.UsUserID, Now, Aldatec.Library.GlobalApp.UsUserID, sqlTimeStamp, IIf(dateObtained.EditValue IsNot Nothing, dateObtained.DateTime, Nothing), portfolioItemID, supplierContactId, machineId,
                                                                                      chkPrivate.Checked, chkArchive.Checked, txtBrokerCompanyName.Text, txtBrokerName.Text, txtBrokerEmail.Text, txtBrokerPhone.Text, tags, cboBrokerValue, chkIsPublic.Checked, chkIsHide.Checked, CInt(CustomerId))


            ' A result of 0 means success. portfolioItemID is then stored first, because SaveUsers
            ' and later saves all use m_operatorPortfolioID.
            If result = 0 Then 'Added OK.
                m_operatorPortfolioID = portfolioItemID
                FileAttachment1.Save(portfolioItemID)
                SaveUsers()
                DevExpress.XtraEditors.XtraMessageBox.Show("Portfolio item saved successfully.", "Save Portfolio Item", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Portfolio item could Not be saved!", "Save Portfolio Item", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try

        Return False

    End Function


    ''' <summary>
    ''' Re-reads the stored record to get its ID, the user who added it and its UpdateVer, then
    ''' writes the form's values over it. The stored creator is kept, and the current user and time
    ''' are recorded as the updater.
    ''' </summary>
    Private Function UpdatePortfolio() As Boolean

        Dim result As Integer

        Try
            'Validate the selected form items and display valuation messages when needed.
            If Not IsFormValid() Then
                Return False
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim type As PortofolioItem = TryCast(cboPortfolioType.SelectedItem, PortofolioItem)
            If type Is Nothing Then
                type = New PortofolioItem(-1, "", False)
            End If

            Dim tags As String = ""
            If Not cboLabels.EditValue Is Nothing Then
                tags = cboLabels.EditValue.ToString()
            End If

            ' If the record can no longer be read, the form warns and closes with
            ' DialogResult.None.
            Dim po As Aldatec.Library.DAL.OperatorPortfolio = Aldatec.Library.DAL.OperatorPortfolio.SelectOperatorPortfolio(Me.m_operatorPortfolioID)
            If Not po Is Nothing Then

                Dim labourerID As Long = 0
                Dim supplierContactId As Long = 0
                Dim machineId As Long = 0
                Dim customerID As Long = 0
                If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Labourer Then
                    labourerID = CType(cboOperator.EditValue, Long)
                    supplierContactId = 0
                    machineId = 0
                    customerID = 0
                ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Asset Then
                    labourerID = 0
                    supplierContactId = 0
                    machineId = CType(cboMachine.EditValue, Long)
                    customerID = 0
                ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Supplier Then
                    labourerID = 0
                    supplierContactId = m_SupplierID
                    machineId = 0
                ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Customer Then
                    labourerID = 0
                    supplierContactId = 0
                    customerID = m_CustomerID
                    machineId = 0
                End If

                Dim cboBrokerValue As Long = 0
                If Not cboBroker.EditValue Is Nothing AndAlso loBroker.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
                    cboBrokerValue = CType(cboBroker.EditValue, Long)
                End If

                ' Unlike AddPortfolio, the expiry and obtained values are passed as
                ' dateExpiry.DateTime and dateObtained.DateTime directly, with no check for an
                ' empty editor.
                result = Aldatec.Library.DAL.OperatorPortfolio.UpdateOperatorPortfolio(po.OperatorPortfolioID, CInt(labourerID), type.PortfolioTypeID,
                                                                              txtName.Text, txtIdentifier.Text, memoDescription.Text, dateExpiry.DateTime,
                                                                              checkReceiveSMS.Checked, checkBookingReminder.Checked, memoNotes.Text,
                                                                              po.AddedBy, Now, Aldatec.Library.GlobalApp.UsUserID, po.UpdateVer,
                                                                              dateObtained.DateTime, CInt(supplierContactId), machineId,
                                                                              chkPrivate.Checked, chkArchive.Checked, txtBrokerCompanyName.Text, txtBrokerName.Text, txtBrokerEmail.Text, txtBrokerPhone.Text, tags, cboBrokerValue, chkIsPublic.Checked, chkIsHide.Checked, CInt(customerID))

                ' Users are saved before attachments here, while AddPortfolio saves attachments
                ' first. Both use the existing record ID.
                If result = 0 Then
                    SaveUsers()
                    FileAttachment1.Save(po.OperatorPortfolioID)

                    DevExpress.XtraEditors.XtraMessageBox.Show("Portfolio item updated successfully.", "Update Portfolio Item", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Portfolio item could Not be updated!", "Update Portfolio Item", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Could Not load portfolio item to update! This form will now close.", "Update Portfolio Item", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.DialogResult = Windows.Forms.DialogResult.None
                Me.Close()
            End If
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error updating portfolio.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try

        Return False

    End Function


    ''' <summary>
    ''' Loads the user grid for the current ID. New forms call this with ID 0, so the grid exists
    ''' before the first save.
    ''' </summary>
    Private Sub showUser()
        mUsers = Aldatec.Library.DAL.OperatorPortfolioExtended.getUsers(m_operatorPortfolioID)
        griUser.DataSource = mUsers
    End Sub

    ''' <summary>
    ''' Commits any grid cell still being edited, then saves the IDs of the ticked users as one
    ''' comma-separated string. For example, userid 4 ticked, 7 unticked and 9 ticked gives "4,9".
    ''' An empty string is saved when no user is ticked.
    ''' </summary>
    Private Sub SaveUsers()
        vwUser.CloseEditor()
        vwUser.PostEditor()
        ' Marks the grid edits as accepted once they have been posted to the table.
        mUsers.AcceptChanges()
        Dim Users As String = ""
        For Each dr As DataRow In mUsers.Rows
            If CType(dr("isSelected"), Boolean) = True Then
                ' A comma is added only before the second and later IDs, so the string never
                ' starts with one.
                Users = Users & (IIf(Users.Length > 0, ",", "") & dr("userid").ToString)
            End If
        Next
        Aldatec.Library.DAL.OperatorPortfolioExtended.saveUsers(m_operatorPortfolioID, Users)

    End Sub

    ''' <summary>
    ''' Narrows the stored Long ID to Integer for callers, which read it after the dialog closes to
    ''' learn the new or edited record.
    ''' </summary>
    Public ReadOnly Property OperatorPortfolioID As Integer
        Get
            Return CInt(Me.m_operatorPortfolioID)
        End Get
    End Property


#Region "Form Events"

    ''' <summary>
    ''' Fills the pick lists first, then chooses add, edit or verification mode, then loads
    ''' attachments. Any error is logged and closes the form. mIsLoading is cleared in Finally on
    ''' every path.
    ''' </summary>
    Private Sub PortfolioForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Cursor.Current = Cursors.WaitCursor

            mIsLoading = True

            'Init media player.
            FileAttachment1.InitMe(Aldatec.Library.GlobalApp.Settings.AttachmentLocation, Aldatec.Library.GlobalApp.UsUserID, Aldatec.Library.Utils.ConnectionString, Aldatec.Library.GlobalApp.Settings.FileLocationType)

            ' These four lists must be filled before LoadPortfolioItem or ShowFromVerification,
            ' because those methods select values within them. loadComboxBox also throws for an
            ' unknown owner kind, which closes the form through the Catch below.
            loadLabels()
            Me.LoadPortfolioTypes()
            bindBroker()
            Me.loadComboxBox()

            ' An ID of 0 or less means add mode: Save reads "Add && Close" and save-and-keep stays
            ' visible.
            If m_operatorPortfolioID <= 0 Then
                showUser()
                FileAttachment1.SourceId = 0
                cmdSave.Text = "Add && Close"
                Me.Text = "Add Portfolio"
            Else
                ' Edit mode hides save-and-keep, because an existing record is saved only through
                ' Update.
                layoutSaveAndKeep.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                FileAttachment1.SourceId = CInt(m_operatorPortfolioID)
                cmdSave.Text = "Update"
                Me.Text = "Edit Portfolio"
                Me.LoadPortfolioItem()
                showUser()

                ' A user without edit rights gets a read-only form if they may view it; otherwise
                ' they are told and the form closes.
                cmdSave.Enabled = Aldatec.Library.NewSecurity.Security.HasEditPermission("Portfolio", 0)

                If Not cmdSave.Enabled Then

                    If Aldatec.Library.NewSecurity.Security.HasPermission("Portfolio", "View", Aldatec.Library.GlobalApp.UsUserID) Then
                        SetViewOnly()
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show("You do not have permission to view this form.", "Porfolio Form", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.Close()
                    End If
                End If
            End If

            'Verification are only view.
            If Not mFromPortfolioVerification Is Nothing Then
                cmdSave.Enabled = False
                cmdSaveAndKeep.Enabled = False
                Me.Text = "Portfolio Verification"
                ShowFromVerification()
                SetViewOnly()
            End If
            FileAttachment1.SourceType = _365.Attachment.DAL.SourceType.Portfolio
            ' Loads attachments for the current ID, which is 0 for a new record.
            Call FileAttachment1.LoadAttachments(m_operatorPortfolioID)
        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error loading portfolio form.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Finally
            mIsLoading = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The owner box of each source gets its owner: the labourer from its supplier's contacts, the
    ''' asset and the customer as given. A supplier has no owner box.
    ''' </summary>
    Private Sub loadComboxBox()

        ' The labourer list comes from the contacts of m_SupplierID, with "Name" as the display
        ' member and "LabourerID" as the value.
        If mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Labourer Then
            Dim operators As DataTable = Aldatec.Library.DAL.SupplierExtended.SelectAllSuppliersContactsBySupplier(CInt(m_SupplierID), 0)
            cboOperator.Properties.DataSource = operators
            cboOperator.Properties.DisplayMember = "Name"
            cboOperator.Properties.ValueMember = "LabourerID"
            If m_LabourerID > 0 Then
                cboOperator.EditValue = CInt(m_LabourerID)
            End If
            layoutMachine.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Asset Then
            If m_IDAsset > 0 Then
                cboMachine.EditValue = m_IDAsset
            End If
            layoutOperator.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Customer Then
            If m_CustomerID > 0 Then
                cboOperator.EditValue = m_CustomerID
            End If
            layoutMachine.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ElseIf mPortfolioSource = Aldatec.Library.DAL.PortfolioSource.Supplier Then
            layoutOperator.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            layoutMachine.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Else
            ' An owner kind outside these four throws, and PortfolioForm_Load's Catch then closes
            ' the form.
            Throw New Exception("Invalid Portfolio Type")
        End If

    End Sub

    ''' <summary>
    ''' Save button. It updates when a record ID exists and adds otherwise, and it closes with
    ''' DialogResult.OK only when the chosen method returns True.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim result As Boolean

            If m_operatorPortfolioID > 0 Then
                result = UpdatePortfolio()
            Else
                result = AddPortfolio()
            End If

            ' Points attachments at the current ID. After a successful add, this is the newly
            ' created ID.
            FileAttachment1.SourceId = CInt(m_operatorPortfolioID)

            If result Then
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error creating/updating portfolio.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Try

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Saves without closing. After a successful add, save-and-keep is hidden and Save is renamed,
    ''' because m_operatorPortfolioID is now positive and any later save takes the update path.
    ''' </summary>
    Private Sub cmdSaveAndKeep_Click(sender As Object, e As EventArgs) Handles cmdSaveAndKeep.Click

        Try
            Cursor.Current = Cursors.WaitCursor

            If m_operatorPortfolioID <= 0 Then
                If AddPortfolio() Then
                    layoutSaveAndKeep.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    cmdSave.Text = "Update"
                End If
            Else
                UpdatePortfolio()
            End If

            FileAttachment1.SourceId = CInt(m_operatorPortfolioID)

        Catch ex As Exception
            Aldatec.Library.Errors.LogError.Write(ex.Message & vbCrLf & ex.StackTrace, ex)
            DevExpress.XtraEditors.XtraMessageBox.Show("System error creating/updating portfolio.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Posts the grid editor at once, so the tick is written to mUsers without waiting for the cell
    ''' to lose focus.
    ''' </summary>
    Private Sub chkAllowUser_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllowUser.CheckedChanged
        vwUser.PostEditor()
    End Sub

    Private Sub chkPrivate_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrivate.CheckedChanged
        ' The user grid can be edited only while Private is ticked.
        griUser.Enabled = chkPrivate.Checked
    End Sub

    ''' <summary>
    ''' Shows the broker fields only for a type whose ShowBroker is True; any other entry, including
    ''' the placeholder, hides them. The save methods read this visibility to decide whether the
    ''' broker choice is kept.
    ''' </summary>
    Private Sub cboPortfolioType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPortfolioType.SelectedIndexChanged
        If cboPortfolioType.SelectedItem Is Nothing Then
            Return
        End If

        Dim item As PortofolioItem = TryCast(cboPortfolioType.SelectedItem, PortofolioItem)
        If item IsNot Nothing AndAlso item.ShowBroker Then
            loBroker.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Return
        End If

        loBroker.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End Sub

    ''' <summary>
    ''' A left click anywhere except a token's glyph button opens the label list. BeginInvoke delays
    ''' the call until the current mouse handling has finished.
    ''' </summary>
    Private Sub cboLabels_MouseDown(sender As Object, e As MouseEventArgs) Handles cboLabels.MouseDown
        If e.Button <> MouseButtons.Left Then
            Return
        End If
        Dim ti As DevExpress.XtraEditors.ViewInfo.TokenEditHitInfo = cboLabels.CalcHitInfo(e.Location)
        If ti.HitTest <> DevExpress.XtraEditors.ViewInfo.TokenEditHitTest.GlyphButton AndAlso Not cboLabels.IsPopupOpen Then
            Me.BeginInvoke(Sub() cboLabels.ShowPopup())
        End If
    End Sub

    ''' <summary>
    ''' Opens the label list on focus, unless the editor is read-only.
    ''' </summary>
    Private Sub cboLabels_GotFocus(sender As Object, e As EventArgs) Handles cboLabels.GotFocus
        If cboLabels.Properties.ReadOnly Then
            Return
        End If
        Me.BeginInvoke(Sub() cboLabels.ShowPopup())
    End Sub

    ''' <summary>
    ''' Accepts every typed token, so labels not present in the loaded list can be entered.
    ''' </summary>
    Private Sub cboLabels_ValidateToken(sender As Object, e As DevExpress.XtraEditors.TokenEditValidateTokenEventArgs) Handles cboLabels.ValidateToken
        e.IsValid = True
    End Sub

    ''' <summary>
    ''' Adds the known labels as tokens, using each label as both its text and its value. Errors
    ''' while adding are ignored, and EndUpdate in Finally always matches the BeginUpdate.
    ''' </summary>
    Private Sub loadLabels()
        ' Runs outside the Try, so an error while reading the labels reaches PortfolioForm_Load's
        ' Catch.
        Dim labels As DataTable = Aldatec.Library.DAL.Labels.getLabels(m_operatorPortfolioID, "PortfolioTags")
        Try
            cboLabels.Properties.BeginUpdate()
            For Each row As DataRow In labels.Rows
                cboLabels.Properties.Tokens.AddToken(row("Label").ToString(), row("Label").ToString())
            Next
        Catch ex As Exception
        Finally
            cboLabels.Properties.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Reopens the label list after each change so that more labels can be picked, except while
    ''' loading or when the editor is read-only.
    ''' </summary>
    Private Sub cboLabels_EditValueChanged(sender As Object, e As EventArgs) Handles cboLabels.EditValueChanged
        If cboLabels.Properties.ReadOnly Then
            Return
        End If
        If Not mIsLoading Then
            Me.cboLabels.ShowPopup()
        End If

    End Sub
End Class
