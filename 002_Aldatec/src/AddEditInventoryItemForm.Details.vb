' Lets the user create a new inventory item or edit an existing one, with lookups for type,
' measure unit, manufacturer and tax, a picture and a grid of linked assets. The constructors only
' record the operation and, for edits, the item ID; DoInitialization then fills every lookup and
' either prepares an empty add form with the store, supplier and job tabs hidden or loads the item
' and copies it into the controls. Saving runs IsFormValid, GetInventoryItemValues,
' InventoryItem.save and save_InventoryItemAsset in that order. m_inventoryItemInfo,
' m_inventoryItemID and m_operationType are the shared state: a successful add rewrites all three
' and turns the open form into an edit form instead of closing it.
Imports System.IO
Imports DevExpress.XtraEditors
Imports Aldatec.Library
Imports Aldatec.Library.Errors

Partial Public Class AddEditInventoryItemForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set True only by a successful add and never reset, so it stays True after the form has
    ''' switched to edit mode; callers read it through CurrentInventoryItemAdded to learn that a
    ''' record was created even if the dialog is not closed with OK.
    ''' </summary>
    Private m_itemAdded As Boolean = False

    ''' <summary>
    ''' Returns whatever object the form last loaded or saved; it is Nothing until DoInitialization
    ''' loads an item or AddInventoryItem creates one.
    ''' </summary>
    Public ReadOnly Property CurrentInventoryItem As InventoryItem
        Get
            Return m_inventoryItemInfo
        End Get
    End Property

    Public ReadOnly Property CurrentInventoryItemAdded As Boolean
        Get
            Return m_itemAdded
        End Get
    End Property

    ''' <summary>
    ''' Only builds the controls; both public constructors chain through here, so
    ''' InitializeComponent runs once before the operation fields are set.
    ''' </summary>
    Private Sub New()

        InitializeComponent()

    End Sub

    Public Sub New(ByVal operationType As Operation)
        Me.New()
        m_operationType = operationType
    End Sub

    ''' <summary>
    ''' Used for edits; the ID is only stored here and is looked up later in DoInitialization.
    ''' </summary>
    Public Sub New(ByVal operationType As Operation, ByVal inventoryItemID As Integer)
        Me.New(operationType)
        m_inventoryItemID = inventoryItemID
    End Sub

    ''' <summary>
    ''' On success the form stays open and becomes an edit form, showing the extra tabs so the user
    ''' can go on to fill them for the newly created record.
    ''' </summary>
    Private Sub AddInventoryItem()
        Try


            If Not IsFormValid() Then

                Exit Sub
            End If

            ' A new object replaces any previous one, so each attempt starts from the control
            ' values alone.
            m_inventoryItemInfo = New InventoryItem

            If Not GetInventoryItemValues(m_inventoryItemInfo) Then

                XtraMessageBox.Show("There was an error when getting the inventory item details.")
                Exit Sub
            End If


            ' A result of zero or below is treated as failure; any positive value is taken as the
            ' new record's ID.
            Dim result As Long = InventoryItem.save(m_inventoryItemInfo, GlobalApp.UsUserID)

            If result <= 0 Then

                XtraMessageBox.Show("Unable to add inventory item at this time")
                ' Clearing DialogResult keeps a modal form open even if the button that triggered
                ' the save carries its own DialogResult.
                Me.DialogResult = DialogResult.None
                Exit Sub
            End If

            m_inventoryItemInfo.InventoryItemID = result
            m_inventoryItemID = m_inventoryItemInfo.InventoryItemID
            ' Asset links are written only after the item exists, because they are keyed by its
            ' new ID.
            save_InventoryItemAsset(m_inventoryItemID)
            m_itemAdded = True
            ' From here on the form behaves as if it had been opened for an existing record.
            m_operationType = Operation.Edit

            '--- at this point allow the user to enter other details ---
            Me.EnableOrDisableTabs(True)
            Me.Text = "Edit Inventory Item"
            btnAddEdit.Text = "&Update"
        Catch ex As Exception
            LogError.Write("System error adding inventory item.",
                           "Adding inventory item - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Joins every positive, non-null IDAsset in mInventoryAsset into a comma-separated string:
    ''' rows holding 4, DBNull, 0 and 9 give "4,9". With no qualifying rows an empty string is still
    ''' passed, so the stored link list is replaced by an empty one.
    ''' </summary>
    Private Sub save_InventoryItemAsset(InventoryItemId As Integer)
        Dim asset As String = ""
        For Each row As DataRow In mInventoryAsset.Rows
            If Not (DBNull.Value.Equals(row("IDAsset"))) Then
                If (row("IDAsset") > 0) Then
                    ' The comma is added before every ID except the first, so the string never
                    ' starts or ends with a separator.
                    asset &= IIf(asset.Length > 0, ",", "") & row("IDAsset").ToString
                End If
            End If
        Next

        InventoryUtils.save_InventoryItemAsset(InventoryItemId, asset)
    End Sub

    ''' <summary>
    ''' Requires m_inventoryItemInfo to be loaded already, either by DoInitialization or by an
    ''' earlier add. The control values are copied onto that same object, so properties
    ''' GetInventoryItemValues does not touch keep their loaded values. On a positive result the
    ''' assets are saved and the form closes with OK.
    ''' </summary>
    Private Sub UpdateInventoryItem()
        Try

            If Not IsFormValid() Then
                Exit Sub
            End If

            If m_inventoryItemInfo Is Nothing Then
                XtraMessageBox.Show("The selected inventory item does not exist.", "Update inventory item", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            If Not GetInventoryItemValues(m_inventoryItemInfo) Then
                XtraMessageBox.Show("There was an error when getting the inventory item details.")
                Exit Sub
            End If


            Dim result As Long = InventoryItem.save(m_inventoryItemInfo, GlobalApp.UsUserID)

            If (result > 0) Then
                ' The asset links use the ID returned by save rather than m_inventoryItemID.
                save_InventoryItemAsset(result)
                m_inventoryItemInfo.InventoryItemID = result
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                XtraMessageBox.Show("Unable to update inventory item at this time.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.DialogResult = DialogResult.None
            End If
        Catch ex As Exception
            LogError.Write("System error updating inventory item.",
                           "Updating inventory operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every control onto the given object, and an unselected lookup becomes 0. It returns
    ''' False only when an exception occurs, for example when an EditValue cannot be converted to
    ''' Integer; any properties set before that point keep their new values.
    ''' </summary>
    Private Function GetInventoryItemValues(ByRef inventoryItemInfo As InventoryItem) As Boolean
        Try
            inventoryItemInfo.Code = txtCode.Text
            inventoryItemInfo.Description = memoDescription.Text

            ' Nothing means no selection; the 0 stored here is what SetInventoryItemDetails later
            ' reads as "no value".
            If Not lueInventoryItemTypes.EditValue Is Nothing Then
                inventoryItemInfo.InventoryTypeID = CType(lueInventoryItemTypes.EditValue, Integer)
            Else
                inventoryItemInfo.InventoryTypeID = 0
            End If

            If Not lueUOMs.EditValue Is Nothing Then
                inventoryItemInfo.MeasureUnitID = CType(lueUOMs.EditValue, Integer)
            Else
                inventoryItemInfo.MeasureUnitID = 0
            End If

            If Not lueManufacturer.EditValue Is Nothing Then
                inventoryItemInfo.ManufacturerID = CType(lueManufacturer.EditValue, Integer)
            Else
                inventoryItemInfo.ManufacturerID = 0
            End If

            If Not cboTax.EditValue Is Nothing Then
                inventoryItemInfo.TaxID = CType(cboTax.EditValue, Integer)
            Else
                inventoryItemInfo.TaxID = 0
            End If

            inventoryItemInfo.Barcode = txtBarcode.Text
            inventoryItemInfo.Cost = txtCost.Text
            inventoryItemInfo.PictureFileName = txtPictureFileName.Text
            inventoryItemInfo.InventoryComments = memoComments.Text
            inventoryItemInfo.Active = chkActive.Checked


            Return True
        Catch ex As Exception
            LogError.Write("System error getting inventory item details.",
                           "Getting inventory item details operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each time the form is shown it opens on the detail tab, whichever tab was active in the
    ''' designer.
    ''' </summary>
    Protected Overloads Overrides Sub OnShown(e As EventArgs)

        MyBase.OnShown(e)

        Me.Tabs.SelectedTabPage = Me.tabDetail

    End Sub

    ''' <summary>
    ''' The lookup lists must be loaded before SetInventoryItemDetails assigns EditValues, or the
    ''' lookups would have no matching rows to display. If the item cannot be loaded, a message is
    ''' shown and the method returns before the asset grid is loaded.
    ''' </summary>
    Private Sub DoInitialization()
        Try
            LoadInventoryTypes()
            LoadUOMs()
            LoadManufacturers()
            LoadTaxCodes()
            LoadAssetTypes()
            LoadAssets()


            ' Add mode hides the extra tabs until a first save produces an ID for them to refer
            ' to.
            If m_operationType = Operation.Add Then
                Me.Text = "Add Inventory Item"
                btnAddEdit.Text = "&Add"
                EnableOrDisableTabs(False)
            Else
                Me.Text = "Edit Inventory Item"
                btnAddEdit.Text = "&Update"
                m_inventoryItemInfo = InventoryItem.GetObject(m_inventoryItemID)

                If m_inventoryItemInfo Is Nothing Then
                    XtraMessageBox.Show("Could not load inventory item details.")
                    Me.DialogResult = DialogResult.None
                    Exit Sub
                End If


                SetInventoryItemDetails(m_inventoryItemInfo)
                LoadInventoryItemQtyOnStock(m_inventoryItemID)
                EnableOrDisableTabs(True)

            End If
            ' Runs in both modes, after m_inventoryItemID has been set or left at its initial
            ' value.
            LoadInventoryAsset()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the store, supplier and job tabs when isEnabled is True and hides them when False;
    ''' any error is ignored.
    ''' </summary>
    Private Sub EnableOrDisableTabs(ByVal isEnabled As Boolean)
        Try
            Dim visibility = If(isEnabled, DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)
            Me.tabStore.Visibility = visibility
            Me.tabSupplier.Visibility = visibility
            Me.tabJob.Visibility = visibility
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The pending grid edit is posted and mInventoryAsset committed first, so
    ''' save_InventoryItemAsset sees a cell the user is still typing in. Only type and measure unit
    ''' are required; the first empty one gets an error icon and focus, and each check that passes
    ''' clears its icon from an earlier attempt.
    ''' </summary>
    Private Function IsFormValid() As Boolean
        vwAsset.PostEditor()
        vwAsset.CloseEditor()
        ' AcceptChanges also removes rows marked Deleted, so the later loop over Rows never reads
        ' values from a deleted row.
        mInventoryAsset.AcceptChanges()

        If lueInventoryItemTypes.EditValue Is Nothing Then errorProvider.SetError(Me.lueInventoryItemTypes, "Please select an inventory item type.") : Me.lueInventoryItemTypes.Focus() : Return False
        errorProvider.SetError(Me.lueInventoryItemTypes, String.Empty)

        If lueUOMs.EditValue Is Nothing Then errorProvider.SetError(Me.lueUOMs, "Please select a measure unit.") : Me.lueUOMs.Focus() : Return False
        errorProvider.SetError(Me.lueUOMs, String.Empty)
        Return True
    End Function

    ''' <summary>
    ''' Binds the list with Description shown and InventoryTypeID as the value. The columns are
    ''' cleared and rebuilt on every call, so reloading after AddInventoryType does not duplicate
    ''' them. An empty or missing list shows a message and leaves the previous data source as it
    ''' was.
    ''' </summary>
    Private Sub LoadInventoryTypes()
        Try
            Dim inventoryTypes As List(Of InventoryType) = InventoryType.getAllAsObjects()

            If inventoryTypes Is Nothing OrElse inventoryTypes.Count = 0 Then
                XtraMessageBox.Show("There are no inventory types set in the DB. We cannot continue.", "Load inventory types", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.lueInventoryItemTypes.Properties.DataSource = inventoryTypes
            Me.lueInventoryItemTypes.Properties.DisplayMember = "Description"
            Me.lueInventoryItemTypes.Properties.ValueMember = "InventoryTypeID"
            Me.lueInventoryItemTypes.Properties.Columns.Clear()
            Me.lueInventoryItemTypes.Properties.Columns.AddRange({
                                                                New DevExpress.XtraEditors.Controls.LookUpColumnInfo("InventoryTypeID", "Type ID"),
                                                                New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Type Code"),
                                                                New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Type Description")})

            ' The ID column stays the value member but is hidden from the drop-down.
            If Not Me.lueInventoryItemTypes.Properties.Columns("InventoryTypeID") Is Nothing Then Me.lueInventoryItemTypes.Properties.Columns("InventoryTypeID").Visible = False
        Catch ex As Exception
            LogError.Write("System error loading inventory item types.",
                           "Loading inventory item types - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as LoadInventoryTypes, using MeasureUnitDescription for display and
    ''' MeasureUnitID as the value.
    ''' </summary>
    Private Sub LoadUOMs()
        Try
            Dim UOMs As List(Of MeasureUnit) = MeasureUnit.getAllAsObjects()

            If UOMs Is Nothing OrElse UOMs.Count = 0 Then
                XtraMessageBox.Show("There are no measure units set in the DB. We cannot continue.", "Load measure units", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.lueUOMs.Properties.DataSource = UOMs
            Me.lueUOMs.Properties.DisplayMember = "MeasureUnitDescription"
            Me.lueUOMs.Properties.ValueMember = "MeasureUnitID"
            Me.lueUOMs.Properties.Columns.Clear()
            Me.lueUOMs.Properties.Columns.AddRange({
                                                    New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MeasureUnitID", "Unit ID"),
                                                    New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MeasureUnitCode", "Code"),
                                                    New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MeasureUnitDescription", "Description")})

            If Not Me.lueUOMs.Properties.Columns("MeasureUnitID") Is Nothing Then Me.lueUOMs.Properties.Columns("MeasureUnitID").Visible = False
        Catch ex As Exception
            LogError.Write("System error loading measure units.",
                           "Loading measure units - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the other loaders; the message here does not say the form cannot continue,
    ''' and IsFormValid does not require a manufacturer.
    ''' </summary>
    Private Sub LoadManufacturers()
        Try
            Dim lstManufacturers As List(Of Manufacturer) = Manufacturer.getAllAsObjects()

            If lstManufacturers Is Nothing OrElse lstManufacturers.Count = 0 Then
                XtraMessageBox.Show("There are no manufacturers set in the DB.", "Load manufacturers", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.lueManufacturer.Properties.DataSource = lstManufacturers
            Me.lueManufacturer.Properties.DisplayMember = "ManufacturerName"
            Me.lueManufacturer.Properties.ValueMember = "ManufacturerID"
            Me.lueManufacturer.Properties.Columns.Clear()
            Me.lueManufacturer.Properties.Columns.AddRange({
                                                           New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ManufacturerID", "ID"),
                                                           New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ManufacturerName", "Name")})

            If Not Me.lueManufacturer.Properties.Columns("ManufacturerID") Is Nothing Then Me.lueManufacturer.Properties.Columns("ManufacturerID").Visible = False
        Catch ex As Exception
            LogError.Write("System error loading manufacturers.",
                           "Loading manufacturers - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Only the display and value members are set, so the drop-down uses the control's default
    ''' columns rather than a rebuilt list.
    ''' </summary>
    Private Sub LoadTaxCodes()
        Try
            Dim lstTax As List(Of Tax) = Tax.getAllAsObjects()

            If lstTax Is Nothing OrElse lstTax.Count = 0 Then
                XtraMessageBox.Show("There are no tax codes set in the DB. We cannot continue.", "Load tax codes", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Me.cboTax.Properties.DataSource = lstTax
            Me.cboTax.Properties.DisplayMember = "TaxDescription"
            Me.cboTax.Properties.ValueMember = "TaxID"
        Catch ex As Exception
            LogError.Write("System error loading tax codes.",
                           "Loading tax codes - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Does the reverse of GetInventoryItemValues. A type or unit of 0 leaves that lookup as it is,
    ''' while a manufacturer or tax that is not positive is explicitly cleared. The picture and
    ''' stock quantity are loaded last.
    ''' </summary>
    Private Sub SetInventoryItemDetails(ByVal inventoryItemInfo As InventoryItem)
        Try
            txtCode.Text = inventoryItemInfo.Code

            memoDescription.Text = inventoryItemInfo.Description

            ' On a freshly built form these lookups start empty, so a stored 0 leaves them empty
            ' and IsFormValid will then demand a choice.
            If inventoryItemInfo.InventoryTypeID <> 0 Then lueInventoryItemTypes.EditValue = inventoryItemInfo.InventoryTypeID
            If inventoryItemInfo.MeasureUnitID <> 0 Then lueUOMs.EditValue = inventoryItemInfo.MeasureUnitID

            If inventoryItemInfo.ManufacturerID > 0 Then
                Me.lueManufacturer.EditValue = inventoryItemInfo.ManufacturerID
            Else
                Me.lueManufacturer.EditValue = Nothing
            End If

            If inventoryItemInfo.TaxID > 0 Then
                Me.cboTax.EditValue = inventoryItemInfo.TaxID
            Else
                Me.cboTax.EditValue = Nothing
            End If


            txtBarcode.Text = inventoryItemInfo.Barcode

            txtCost.Text = inventoryItemInfo.Cost

            txtPictureFileName.Text = inventoryItemInfo.PictureFileName

            memoComments.Text = inventoryItemInfo.InventoryComments

            chkActive.Checked = inventoryItemInfo.Active

            ' --- set item image ---
            LoadItemImage(inventoryItemInfo.PictureFileName)
            LoadInventoryItemQtyOnStock(m_inventoryItemID)
        Catch ex As Exception
            LogError.Write("System error loading inventory item details.",
                           "Loading inventory item details - operation was interrupted due to a system error.",
                           "Please check the error below and try again.",
                           ex, MessageBoxButtons.OK, MessageBoxIcon.Error, HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen file into GlobalApp.AttachmentLocation under its bare file name. If a file
    ''' of that name exists, Yes overwrites it; No asks whether to reuse the existing file, and a
    ''' second No cancels. A failed copy cancels without changing the picture field.
    ''' </summary>
    Private Sub BrowseForImage()
        Try
            Using dlg As New OpenFileDialog
                dlg.Filter = "Image|*.gif;*.jpeg;*.jpg;*.bmp;*.tiff|All Files|*.*"
                If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim newFileName = System.IO.Path.GetFileName(dlg.FileName)
                    'store it to the folder where all attachments are stored
                    newFileName = Path.Combine(GlobalApp.AttachmentLocation, newFileName)

                    If File.Exists(newFileName) Then
                        If XtraMessageBox.Show("There is already a file with that name in system settings location." & Environment.NewLine & "Do you want to overwrite that file?" & Environment.NewLine & "Note: existing file path below " & Environment.NewLine & newFileName, "File exists with that name", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            If XtraMessageBox.Show("Do you want to use the existing file?", "Use existing file", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                        Else
                            Try
                                File.Copy(dlg.FileName, newFileName, True)
                            Catch ex As Exception
                                XtraMessageBox.Show("There was an error and the file was not copied. " & Environment.NewLine & ex.Message, "Error coping file", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                        End If

                    Else
                        Try
                            File.Copy(dlg.FileName, newFileName, True)
                        Catch ex As Exception
                            XtraMessageBox.Show("There was an error and the file was not copied. " & Environment.NewLine & ex.Message, "Error coping file", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try

                    End If

                    ' Only the file name is stored, and LoadItemImage combines it with the same
                    ' attachment folder, so every picture is looked up relative to that one
                    ' location.
                    txtPictureFileName.Text = System.IO.Path.GetFileName(dlg.FileName)

                    ' --- set item image ---
                    LoadItemImage(txtPictureFileName.Text)
                End If
            End Using
        Catch ex As Exception
            'if there is an error do not log it. higly unlikely
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole file into memory and builds the Bitmap from a MemoryStream, so the file is
    ''' closed straight after reading instead of staying open while the image is shown. A missing
    ''' file leaves the current image unchanged.
    ''' </summary>
    Private Sub LoadItemImage(ByVal pictureFileName As String)
        Try
            Dim filePathName = System.IO.Path.Combine(GlobalApp.AttachmentLocation, pictureFileName)

            If Not System.IO.File.Exists(filePathName) Then
                Exit Sub
            End If

            Dim file As FileStream = New FileStream(filePathName,
                                                    FileMode.Open, FileAccess.Read)
            ' An upper bound of Length - 1 gives exactly Length bytes; an empty file gives a
            ' zero-length array, the Bitmap constructor then throws, and the catch leaves the
            ' image unchanged.
            Dim byteBuffer(file.Length - 1) As Byte

            file.Read(byteBuffer, 0, file.Length)
            file.Close()

            Dim bmp1 As Bitmap = New Bitmap(New MemoryStream(byteBuffer))

            Me.peItemImage.Image = bmp1
        Catch ex As Exception
            'do nothing if there is an error
        End Try
    End Sub

    ''' <summary>
    ''' The list is reloaded before the new ID is assigned, because the lookup can only select a
    ''' value that is present in its data source.
    ''' </summary>
    Private Sub AddInventoryType()
        Dim form As New AddEditInventoryType(AddEditInventoryType.Operation.Add)
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim invType As InventoryType = form.CurrentInventoryType

            LoadInventoryTypes()

            Me.lueInventoryItemTypes.EditValue = invType.InventoryTypeID
        End If
    End Sub

    ''' <summary>
    ''' Same flow as AddInventoryType; if the dialog returns no unit, nothing is reloaded or
    ''' selected.
    ''' </summary>
    Private Sub AddUOM()
        Dim form As New AddEditMeasureUnit(AddEditMeasureUnit.Operation.Add)
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim uom As MeasureUnit = form.CurrentMeasureUnit

            If uom Is Nothing Then Exit Sub

            LoadUOMs()

            Me.lueUOMs.EditValue = uom.MeasureUnitID
        End If
    End Sub

    ''' <summary>
    ''' Reloads the manufacturers and selects the new one only when the dialog returns OK with a
    ''' non-null object.
    ''' </summary>
    Private Sub AddManufacturer()
        Dim form As New AddEditManufacturer(AddEditManufacturer.Operation.Add)
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim manufacturer As Manufacturer = form.CurrentManufacturer

            If manufacturer Is Nothing Then Exit Sub

            LoadManufacturers()

            Me.lueManufacturer.EditValue = manufacturer.ManufacturerID
        End If
    End Sub

    ''' <summary>
    ''' Reloads the tax list before selecting the new TaxID, so that cboTax can find the new entry
    ''' in its data source.
    ''' </summary>
    Private Sub AddTaxCode()
        Dim form As New AddEditTaxCodeForm(AddEditTaxCodeForm.Operation.Add)
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim tax As Tax = form.CurrentTax

            If tax Is Nothing Then Exit Sub

            LoadTaxCodes()

            Me.cboTax.EditValue = tax.TaxID
        End If
    End Sub

End Class
