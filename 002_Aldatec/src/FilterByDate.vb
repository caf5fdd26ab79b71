''' <summary>
''' A DevExpress dialog for choosing a date range, prefilled with the dates given to the constructor
''' or else the time the form was created. On load the stored dates fill the two editors. OK checks
''' the range, stores both values, calls the optional FilterByDateSub callback with them, then
''' closes with DialogResult.OK. Callers read FromDate and ToDate afterwards; Cancel leaves them
''' unchanged.
''' </summary>
Public Class FilterByDate
    Inherits DevExpress.XtraEditors.XtraForm

    Private m_fromDate As Date = Now
    Private m_toDate As Date = Now
    Private m_FilterByDateSub As FilterByDateDelegate = Nothing

    'Function based on sub - provides for callback to be invoked within Function context
    Public Delegate Sub FilterByDateDelegate(ByVal fromDate As DateTime, ByVal toDate As DateTime)

    Public ReadOnly Property FromDate() As DateTime
        Get
            Return m_fromDate
        End Get
    End Property

    Public ReadOnly Property ToDate() As DateTime
        Get
            Return m_toDate
        End Get
    End Property

    Public Property FilterByDateSub() As FilterByDateDelegate
        Get
            Return m_FilterByDateSub
        End Get
        Set(ByVal value As FilterByDateDelegate)
            m_FilterByDateSub = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal message As String)
        InitializeComponent()
        ' A null or empty message keeps the caption the designer set.
        If Not String.IsNullOrEmpty(message) Then
            Me.Text = message
        End If
    End Sub

    Public Sub New(ByVal message As String, ByVal startDate As DateTime, ByVal endDate As DateTime)
        InitializeComponent()
        If Not String.IsNullOrEmpty(message) Then
            Me.Text = message
        End If
        m_fromDate = startDate
        m_toDate = endDate
    End Sub

    Private Sub FilterByDate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dateStartDate.DateTime = m_fromDate
        dateEndDate.DateTime = m_toDate
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        'validate end date is after start date
        If dateEndDate.DateTime.Date < dateStartDate.DateTime.Date Then
            ' Only calendar days are compared, so start 5 March 17:00 with end 5 March 09:00 is
            ' accepted; on failure the form stays open for correction.
            DevExpress.XtraEditors.XtraMessageBox.Show("Date To must be after Date From!")
        Else

            ' The full DateTime values are kept, including the time parts the check ignored.
            m_fromDate = dateStartDate.DateTime
            m_toDate = dateEndDate.DateTime

            If Not m_FilterByDateSub Is Nothing Then
                ' The callback runs while the dialog is still open.
                m_FilterByDateSub(m_fromDate, m_toDate)
            End If

            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
