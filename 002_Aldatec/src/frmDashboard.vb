' Supplies the controls for a widget view's documents. The workspace document gets a workspace
' control, and the form re-raises that control's function clicks. Each other document gets a
' widget showing the dashboard item whose ItemType matches the document's integer Tag. ReloadMe
' re-fetches the items and updates the existing widgets in place, between BeginUpdate and
' EndUpdate.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010.Views
Imports Aldatec.Library

Public Class frmDashboard

    ''' <summary>
    ''' Fetched once when the form is constructed; ReloadMe replaces it so that later QueryControl
    ''' calls see the fresh values.
    ''' </summary>
    Private m_DashboardItems As BindingList(Of DashboardItem) = DashboardItem.getDashboardItems

    Public Event WorkSpaceFunctionClick(ByVal clickedfunction As ctrWidgetWorkspace.enuWorkspaceFunction)

    Private Sub WidgetView1_QueryControl(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.Views.QueryControlEventArgs) Handles WidgetView1.QueryControl

        If e.Document Is docWorkSpace Then
            Dim newWorkSpace As New ctrWidgetWorkspace
            newWorkSpace.applySecurity()
            AddHandler newWorkSpace.WorkSpaceFunctionClick, AddressOf WorkSpaceFunction
            e.Control = newWorkSpace

        Else
            Dim passedWidget As Integer = CType(e.Document.Tag, Integer)
            ' SingleOrDefault throws if two items share an ItemType; in ReloadMe that falls into
            ' the Catch and shows the message.
            Dim tmpWidgetItem As DashboardItem = m_DashboardItems.SingleOrDefault(Function(d) d.ItemType = passedWidget)

            Dim newWidget As ctrWidget

            If tmpWidgetItem IsNot Nothing Then
                newWidget = New ctrWidget(Convert.ToInt32(tmpWidgetItem.ItemValue), tmpWidgetItem.isDue)
            Else
                ' With no match, for example a Tag of 7 and no item of ItemType 7, the widget
                ' shows 0 and is not due.
                newWidget = New ctrWidget(0, False)
            End If


            e.Control = newWidget
        End If



    End Sub

    Public Sub ReloadMe()
        Try
            WidgetView1.BeginUpdate()
            m_DashboardItems = DashboardItem.getDashboardItems

            For Each tmpWidgetDoc In WidgetView1.Documents
                If Not (tmpWidgetDoc Is Me.docWorkSpace) Then
                    Dim passedWidget As Integer = CType(tmpWidgetDoc.Tag, Integer)
                    ' This cast relies on QueryControl having given every non-workspace document a
                    ' ctrWidget.
                    Dim newWidget As ctrWidget = CType(tmpWidgetDoc.Control, ctrWidget)
                    Dim tmpWidgetItem As DashboardItem = m_DashboardItems.SingleOrDefault(Function(d) d.ItemType = passedWidget)
                    If tmpWidgetItem IsNot Nothing Then
                        newWidget.ShowValue(Convert.ToInt32(tmpWidgetItem.ItemValue), tmpWidgetItem.isDue)
                    Else
                        newWidget.ShowValue(0, False)
                    End If

                End If

            Next

        Catch ex As Exception
            MessageBox.Show("The dashboard could not be refreshed: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs after an error too, so every BeginUpdate is balanced.
            WidgetView1.EndUpdate()
        End Try

    End Sub

    Private Sub WorkSpaceFunction(ByVal clickedfunction As ctrWidgetWorkspace.enuWorkspaceFunction)

        ' Forwards the workspace click, so the form's owner handles it without referencing the
        ' workspace control.
        RaiseEvent WorkSpaceFunctionClick(clickedfunction)

    End Sub
End Class
