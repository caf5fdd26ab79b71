' Shows a dialog that collects a date range, an asset ID and a search operator. A constructor
' seeds the fields, Load copies them into the editors, and OnShown picks the operator from the
' application settings. On OK the range is checked, the fields are updated, and the optional
' callback receives the values before the form closes with DialogResult.OK. Cancel closes without
' touching the fields.
Imports Aldatec.Library

Public Class FilterAssetID
    ''' <summary>
    ''' Both dates default to the moment the form is created, so the first two constructors show the
    ''' current date and time in both editors.
    ''' </summary>
    Private m_fromDate As Date = Now
    Private m_toDate As Date = Now
    Private m_AssetID As String = ""

    Public ReadOnly Property AssetID As String
        Get
            Return m_AssetID
        End Get
    End Property

    Public ReadOnly Property FromDate() As Date
        Get
            Return m_fromDate
        End Get

    End Property
    Public ReadOnly Property ToDate() As Date
        Get
            Return m_toDate
        End Get

    End Property


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal message As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If String.IsNullOrEmpty(message) = False Then
            Me.Text = message
        End If
    End Sub

    Public Sub New(ByVal message As String, ByVal startDate As Date, ByVal endDate As Date, ByVal AssetID As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If String.IsNullOrEmpty(message) = False Then
            Me.Text = message
        End If
        m_fromDate = startDate
        m_toDate = endDate
        m_AssetID = AssetID
    End Sub
    ''' <summary>
    ''' Load runs after the constructor has set the fields, so the editors show whatever values the
    ''' caller passed in.
    ''' </summary>
    Private Sub FilterByDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dateStartDate.DateTime = m_fromDate
        Me.dateEndDate.DateTime = m_toDate
        Me.txtAssetID.Text = m_AssetID

    End Sub


    ''' <summary>
    ''' The callback receives the chosen range, the trimmed asset ID and the selected operator.
    ''' </summary>
    Public Delegate Sub FilterByAssetIDDelegate(ByVal fromDate As Date, ByVal toDate As Date, ByVal AssetID As String, ByVal opt As Library.SearchTextOptions)
    Private m_FilterByAssetIDSub As FilterByAssetIDDelegate = Nothing
    Public Property FilterByAssetSub As FilterByAssetIDDelegate
        Get
            Return m_FilterByAssetIDSub
        End Get
        Set(ByVal subName As FilterByAssetIDDelegate)
            m_FilterByAssetIDSub = subName
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Only calendar dates are compared, so a start of the 5th at 18:00 with an end of the 5th
        ' at 08:00 is accepted.
        If Me.dateEndDate.DateTime.Date < Me.dateStartDate.DateTime.Date Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Date From must be after Date To!")
            Exit Sub
        End If

        m_fromDate = Me.dateStartDate.DateTime
        m_toDate = Me.dateEndDate.DateTime

        Me.m_AssetID = txtAssetID.Text.Trim
        ' The combo's selected index is cast straight to SearchTextOptions, so the order of its
        ' items must match the enumeration's values.
        Dim v As Library.SearchTextOptions = CType(cboOperator.SelectedIndex, Library.SearchTextOptions)
        ' The callback is optional. Without it, the caller can read FromDate, ToDate and AssetID
        ' after DialogResult.OK, but the operator is not kept in any field.
        If (m_FilterByAssetIDSub IsNot Nothing) Then
            m_FilterByAssetIDSub(m_fromDate, m_toDate, m_AssetID, v)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        txtAssetID.Focus()
        Me.cboOperator.SelectedIndex = GlobalApp.Settings.SearchFindMethod
        Me.layoutSearch.Text = "Search Option:"

    End Sub
End Class
