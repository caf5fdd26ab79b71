Imports System.ComponentModel
Imports DevExpress.Utils
Imports Aldatec.Library
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports _365.Attachment


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class AddEditAssetForm
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Private Variables"
    ''' <summary>
    ''' Holds the non-visual components that the designer creates for this form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents colLastReading As GridColumn
    Friend WithEvents colCurrentReading As GridColumn
    Friend WithEvents colReadingCalc As GridColumn
    Friend WithEvents colLitres As GridColumn
    Friend WithEvents colTotalCost As GridColumn
    Friend WithEvents colFuelBrandName As GridColumn
    Friend WithEvents hleViewHistory As HyperLinkEdit
    Friend WithEvents colFuelTypeName As GridColumn
    Friend WithEvents txtPurchaseCost As TextEdit
    Friend WithEvents txtRegistered As TextEdit
    Friend WithEvents txtOperator As TextEdit
    Friend WithEvents cboSupplier As LookUpEdit
    Friend WithEvents txtGPS As TextEdit
    Friend WithEvents GridColumn1 As GridColumn
    ''' <summary>
    ''' LayoutControl1 places the form's editors. Each LayoutControlItem holds one control and its
    ''' caption, and groups nest the items. Where a control appears on screen depends on the item
    ''' and group that contain it, not on the order in which these fields are declared.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' chkArchived and chkOutOfService are CheckEdit controls, so their Checked property is a
    ''' Boolean. A third, indeterminate value only appears through CheckState when AllowGrayed is
    ''' turned on.
    ''' </summary>
    Friend WithEvents chkArchived As CheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkOutOfService As CheckEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' GaugeControl1 hosts StateIndicatorGauge1. A state indicator shows the one predefined state
    ''' whose index matches its StateIndex, so code that changes the display sets an index rather
    ''' than drawing a colour.
    ''' </summary>
    Friend WithEvents GaugeControl1 As DevExpress.XtraGauges.Win.GaugeControl
    Friend WithEvents StateIndicatorGauge1 As DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A ComboBoxEdit rather than a LookUpEdit, so its EditValue is the selected item itself rather
    ''' than a key taken from a data source.
    ''' </summary>
    Friend WithEvents cboHealthStatus As ComboBoxEdit
    ''' <summary>
    ''' cboLabels is a TokenEdit, so it can hold several selected tokens at once. Its EditValue can
    ''' therefore stand for a set of values rather than a single one.
    ''' </summary>
    Friend WithEvents cboLabels As TokenEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabPortfolio As XtraTabPage
    ''' <summary>
    ''' Fully qualified because its namespace is not among the Imports.
    ''' </summary>
    Friend WithEvents ctrPortfolio1 As Aldatec.ctrPortfolio
    ''' <summary>
    ''' spSecondReading is a SpinEdit, whose Value is a Decimal. If MinValue and MaxValue are both
    ''' 0, for example 0 and 0, the editor applies no range limit at all.
    ''' </summary>
    Friend WithEvents spSecondReading As SpinEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' LayoutControlGroup2 and LayoutControlGroup3 are extra containers inside the layout. Moving
    ''' an item between groups moves its control on screen without changing any of these field
    ''' declarations.
    ''' </summary>
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
#End Region
#Region "Properties"
#End Region
#Region "Events"
    ''' <summary>
    ''' Handlers must match the IWasSavedEventHandler signature. In Visual Basic, RaiseEvent on an
    ''' event with no handlers does nothing, so no handler check is needed before raising it.
    ''' </summary>
    Public Event IWasSaved As IWasSavedEventHandler
#End Region
#Region "Constructors"
#End Region
#Region "Public Methods"
#End Region
#Region "Private Methods"
#End Region
#Region "Grid Events"
#End Region
#Region "Control Events"
#End Region
#Region "Private Form Control"
#End Region
#Region "Control Validation"
#End Region
#Region "Classes"
#End Region
End Class
