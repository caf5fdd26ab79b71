' Serves as the dialog for both adding and editing an asset. Edit records the asset id and Add
' records a default supplier id. SaveMe validates the form, builds the asset from its fields and
' saves it through Library.Asset.save. It then raises IWasSaved with the returned id and the
' asset-type selection, and closes with OK. Any exception is logged, and the form stays open.
Partial Public Class AddEditAssetForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents StateIndicatorComponent1 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorComponent


    Private mDefaultSupplierID As Integer = 0

    Public Sub New()

        InitializeComponent()

    End Sub


    Private m_ID As Integer = 0
    Private mIsLoading As Boolean = False


    Public Sub Edit(ByVal idAsset As Integer)
        m_ID = idAsset
    End Sub

    Public Sub Add(ByVal supplierId As Integer)
        mDefaultSupplierID = supplierId
    End Sub


    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)


        cboAssetType.Focus()
    End Sub


    ''' <summary>
    ''' Widens m_ID to Long. It is 0 until Edit sets it or a save returns an id.
    ''' </summary>
    ReadOnly Property Id As Long
        Get
            Return m_ID
        End Get
    End Property


    Private Sub SaveMe()
        Try

            If Not IsFormValid() Then Exit Sub
            Dim objThis As Library.Asset = getCurrentObject()

            ' The returned id replaces m_ID, so after an add Id reports the new record.
            m_ID = CInt(Library.Asset.save(objThis, Library.GlobalApp.UsUserID))
            RaiseEvent IWasSaved(m_ID, Me.SelectedMachineId)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' A failed save leaves DialogResult unset and the form open.
            Library.Errors.LogError.Write("System error saving asset.", "Saving asset - operation was interrupted due to a system error.", "Please check the error below and try again.", ex, MessageBoxButtons.OK, MessageBoxIcon.Hand, Library.Errors.HandledExceptionManager.UserErrorDefaultButton.Default)
        End Try

    End Sub


    ''' <summary>
    ''' CInt turns a Nothing EditValue into 0.
    ''' </summary>
    ReadOnly Property SelectedMachineId As Integer
        Get
            Return CInt(cboAssetType.EditValue)
        End Get
    End Property


End Class
