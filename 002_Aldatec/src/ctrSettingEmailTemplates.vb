' Holds the email template settings as a tab control, one child ISetting panel per page, with each
' child created and loaded when its tab is first shown. InitMe stores the SystemSetting and opens
' the supplier worksheet tab, which loads that tab's panel. isDirty is True if any loaded child is
' dirty, and save passes the call on to each dirty child.
Imports Aldatec.Library.DAL
Imports DevExpress.XtraTab

Public Class ctrSettingEmailTemplates
    Implements ISetting

    Dim mIsLoaded As Boolean = False
    ''' <summary>
    ''' Kept so that panels created later, when their tab is opened, get the same settings.
    ''' </summary>
    Dim mInfo As SystemSetting

    Public ReadOnly Property isDirty As Boolean Implements ISetting.isDirty
        Get
            If Not mIsLoaded Then Return False

            For Each page As XtraTabPage In Tabs.TabPages
                If page.Controls.Count > 0 Then
                    ' The first control on a page is taken as that page's settings panel.
                    Dim uc As ISetting = page.Controls(0)
                    If uc.isDirty Then Return True
                End If
            Next
            Return False
        End Get
    End Property

    Public Sub InitMe(settings As SystemSetting) Implements ISetting.InitMe
        If mIsLoaded Then Exit Sub
        If settings Is Nothing Then Exit Sub

        ' This must be set before the tab is selected, because loading a tab passes mInfo to the
        ' child's InitMe.
        mInfo = settings
        Tabs.SelectedTabPage = tabSupplierWorksheet

        ' The handler is called directly so the first tab's panel is created and loaded even if
        ' selecting it raised no event.
        TabControlSupplierRequest_SelectedPageChanged(Tabs, New TabPageChangedEventArgs(Nothing, tabSupplierWorksheet))

        mIsLoaded = True
    End Sub

    Public Sub save() Implements ISetting.save
        If Not mIsLoaded Then Exit Sub

        For Each page As XtraTabPage In Tabs.TabPages
            If page.Controls.Count > 0 Then
                If TypeOf page.Controls(0) Is ISetting Then
                    Dim uc As ISetting = page.Controls(0)
                    If uc.isDirty Then uc.save()
                End If
            End If
        Next
    End Sub

    Private Sub TabControlSupplierRequest_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles Tabs.SelectedPageChanged
        ensureTabLoaded(e.Page)
    End Sub

    Private Sub ensureTabLoaded(page As XtraTabPage)
        If page.Controls.Count > 0 AndAlso TypeOf page.Controls(0) Is ISetting Then
            Dim uc As ISetting = page.Controls(0)
            ' Opening the tab again calls InitMe on the panel it already has.
            uc.InitMe(mInfo)
        ElseIf page Is tabSupplierWorksheet Then
            Dim ucSupplierWorksheetEmailTemplate As New ctrSettingEmailTemplates_SupplierWorksheet()
            page.Controls.Add(ucSupplierWorksheetEmailTemplate)
            ucSupplierWorksheetEmailTemplate.Dock = DockStyle.Fill
            ucSupplierWorksheetEmailTemplate.InitMe(mInfo)
        End If

    End Sub
End Class
