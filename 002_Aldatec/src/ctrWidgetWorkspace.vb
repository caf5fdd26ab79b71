''' <summary>
''' A toolbar of six add buttons that are each enabled by the current user's "Add" permission on one
''' resource and that report clicks to the host form through one event. The host should call
''' applySecurity after the control is created and again whenever the user changes. Until then the
''' buttons keep their designer state. Each click handler raises the event with one enumeration
''' value, so the host never handles the buttons directly.
''' </summary>
Public Class ctrWidgetWorkspace
    ''' <summary>
    ''' The value the host receives in WorkSpaceFunctionClick, one per button.
    ''' </summary>
    Enum enuWorkspaceFunction
        enuAddJob
        enuAddInventory
        enuAddAsset
        enuAddAssetReading
        enuAddFuelLog
        enuAddPMSchedule
    End Enum
    Public Sub applySecurity()

        ' Each check sets Enabled both ways, so calling again after a permission change re-enables
        ' buttons as well as disabling them.
        If Library.NewSecurity.Security.HasPermission("Job", "Add", Library.GlobalApp.UsUserID) = False Then
            cmdAddJob.Enabled = False
        Else
            cmdAddJob.Enabled = True
        End If

        If Library.NewSecurity.Security.HasPermission("Asset", "Add", Library.GlobalApp.UsUserID) = False Then
            cmdAddAsset.Enabled = False
        Else
            cmdAddAsset.Enabled = True
        End If

        If Library.NewSecurity.Security.HasPermission("FuelLog", "Add", Library.GlobalApp.UsUserID) = False Then
            cmdAddFuelLog.Enabled = False
        Else
            cmdAddFuelLog.Enabled = True
        End If

        If Library.NewSecurity.Security.HasPermission("Inventory", "Add", Library.GlobalApp.UsUserID) = False Then
            cmdAddInventory.Enabled = False
        Else
            cmdAddInventory.Enabled = True
        End If

        ' The reading button is checked against the "Reading" resource but raises
        ' enuAddAssetReading.
        If Library.NewSecurity.Security.HasPermission("Reading", "Add", Library.GlobalApp.UsUserID) = False Then
            cmdAddReading.Enabled = False
        Else
            cmdAddReading.Enabled = True
        End If

        If Library.NewSecurity.Security.HasPermission("PMSchedule", "Add", Library.GlobalApp.UsUserID) = False Then
            cmdAddPMSchedule.Enabled = False
        Else
            cmdAddPMSchedule.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Hosts handle this single event for all six buttons and branch on clickedfunction.
    ''' </summary>
    Public Event WorkSpaceFunctionClick(ByVal clickedfunction As enuWorkspaceFunction)


    ''' <summary>
    ''' The handler names do not match their buttons, so go by the Handles clause.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles cmdAddJob.Click

        RaiseEvent WorkSpaceFunctionClick(enuWorkspaceFunction.enuAddJob)

    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles cmdAddAsset.Click

        RaiseEvent WorkSpaceFunctionClick(enuWorkspaceFunction.enuAddAsset)

    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles cmdAddFuelLog.Click

        RaiseEvent WorkSpaceFunctionClick(enuWorkspaceFunction.enuAddFuelLog)

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles cmdAddInventory.Click

        RaiseEvent WorkSpaceFunctionClick(enuWorkspaceFunction.enuAddInventory)

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles cmdAddReading.Click

        RaiseEvent WorkSpaceFunctionClick(enuWorkspaceFunction.enuAddAssetReading)

    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles cmdAddPMSchedule.Click

        RaiseEvent WorkSpaceFunctionClick(enuWorkspaceFunction.enuAddPMSchedule)

    End Sub
End Class
