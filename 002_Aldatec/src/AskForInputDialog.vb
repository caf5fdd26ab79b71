' Shows a modal prompt that collects a trimmed text value and, when the search row is visible, a
' comparison mode from the operator combo. OK or Enter on non-empty text stores both values, sets
' DialogResult to OK and closes the dialog; Cancel closes with Cancel. Callers set PromptMessage
' and HideSearch before showing it, then read InputText and searchOption afterwards.
Imports Aldatec.Library

Public Class AskForInputDialog

    Public Property InputText() As String
        Get
            Return m_inputText
        End Get
        Set(ByVal value As String)
            m_inputText = value
        End Set
    End Property

    Private m_inputText As String
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property HideSearch() As Boolean
        Get
            ' Any visibility other than Always reads as hidden.
            Return Me.layoutSearch.Visibility <> DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        End Get
        Set(ByVal value As Boolean)
            If value Then
                Me.layoutSearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Else
                Me.layoutSearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            End If
        End Set
    End Property

    Dim mPromtMessage As String = ""
    Public Property PromptMessage() As String
        Get
            Return mPromtMessage
        End Get
        Set(ByVal value As String)
            mPromtMessage = value
            ' The label caption changes as soon as the property is set.
            Me.LayoutControlItem1.Text = mPromtMessage
        End Set
    End Property

    Dim msearchOption As SearchTextOptions = SearchTextOptions.Equals
    Public ReadOnly Property searchOption() As SearchTextOptions
        Get
            Return msearchOption
        End Get
    End Property
    Private Sub OnOkClicked()
        ' With empty text the dialog stays open and keeps its earlier values. The check runs
        ' before trimming, so whitespace-only text passes and is stored as an empty string.
        If Not String.IsNullOrEmpty(Me.txtSearchValue.Text) Then
            m_inputText = txtSearchValue.Text.Trim()
            msearchOption = SearchTextOptions.Equals
            If Me.layoutSearch.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always Then
                ' Combo position N becomes enum value N, so the item order must follow the enum
                ' order.
                msearchOption = CType(Me.cboOperator.SelectedIndex, SearchTextOptions)
            End If
            DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        OnOkClicked()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub InputTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchValue.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If Not String.IsNullOrEmpty(Me.txtSearchValue.Text) Then
                Me.btnOk.PerformClick()
            End If
        End If

    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        ' This runs on every show, so the operator always starts at the first item.
        Me.cboOperator.SelectedIndex = 0
        Me.layoutSearch.Text = "Search Option:"
    End Sub

    Private Sub AskForInputDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
