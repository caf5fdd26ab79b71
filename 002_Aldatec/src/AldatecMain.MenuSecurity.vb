' Hides the ribbon commands that the current user lacks permission for, then hides any containers
' left with nothing visible. The first overload walks every ribbon item. It checks each tagged
' button through Security.GetPermissionUsingTag and recurses into submenus through the second
' overload. After that it hides any Home or Manage page group whose links show no visible item.
' The group check must run after item visibility is settled, because it reads the visibility just
' assigned.
Imports DevExpress.XtraEditors
Imports Allocate365.Library
Imports System.Data
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraPrinting.Export.Pdf
Imports DevExpress.XtraScheduler.Localization
Imports DevExpress.XtraEditors.Repository
Imports Aldatec.Library
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports DevExpress.XtraBars.Navigation
Imports Aldatec.Library.NewSecurity
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Layout
Imports Aldatec.Library.Utility.Utility
Imports DevExpress.Data
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.ComTypes
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.Utils.Controls


Partial Public Class AldatecMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub ApplySecurityOnMenus(Optional allUserPermissions As DataTable = Nothing, Optional permissionList As DataTable = Nothing)
        'Lets check permissions - home
        For j = 0 To mainRibbonControl.Items.Count - 1
            Dim item As DevExpress.XtraBars.BarItem = mainRibbonControl.Items(j)

            ' Exact type comparison, so subclasses of BarSubItem or BarButtonItem are not matched
            ' and keep their current visibility.
            If item.GetType Is GetType(BarSubItem) Then
                ApplySecurityOnMenus(DirectCast(item, BarSubItem), allUserPermissions, permissionList)
            ElseIf item.GetType Is GetType(BarButtonItem) Then
                Dim bb As BarButtonItem = item
                ' Buttons with no tag or an empty tag are left untouched, keeping whatever
                ' visibility they already had.
                If bb.Tag IsNot Nothing AndAlso bb.Tag.ToString.Length > 0 Then
                    If Aldatec.Library.NewSecurity.Security.GetPermissionUsingTag(bb.Tag.ToString(), allUserPermissions, permissionList) = False Then
                        bb.Visibility = BarItemVisibility.Never
                    Else
                        bb.Visibility = BarItemVisibility.Always
                    End If
                End If
            End If
        Next

        For i = 0 To rpHome.Groups.Count - 1
            Dim group As DevExpress.XtraBars.Ribbon.RibbonPageGroup = rpHome.Groups(i)
            ' Only items with Visibility Always count. For example, a group whose two buttons were
            ' both set to Never ends with cnt 0 and is hidden.
            Dim cnt As Integer = 0

            For Each itmLink As DevExpress.XtraBars.BarItemLink In group.ItemLinks
                If itmLink.Item.Visibility = BarItemVisibility.Always Then
                    cnt += 1
                End If
            Next

            If cnt = 0 Then
                ' Groups are only ever hidden here, never made visible again. A group hidden by an
                ' earlier call stays hidden even if later permissions allow its items.
                group.Visible = False
            End If
        Next

        ' Same counting rule as the Home page, applied to the Manage page groups.
        For i = 0 To rpManage.Groups.Count - 1
            Dim group As DevExpress.XtraBars.Ribbon.RibbonPageGroup = rpManage.Groups(i)
            Dim cnt As Integer = 0

            For Each itmLink As DevExpress.XtraBars.BarItemLink In group.ItemLinks
                If itmLink.Item.Visibility = BarItemVisibility.Always Then
                    cnt += 1
                End If
            Next

            If cnt = 0 Then
                group.Visible = False
            End If
        Next
    End Sub



    ''' <summary>
    ''' Processes each child first and then counts it. For example, a submenu holding one denied
    ''' button and one nested submenu whose children are all denied ends with a count of 0 and is
    ''' hidden.
    ''' </summary>
    Private Sub ApplySecurityOnMenus(submenu As DevExpress.XtraBars.BarSubItem, Optional allUserPermissions As DataTable = Nothing, Optional permissionList As DataTable = Nothing)
        Dim subMenuItemCount As Integer = 0
        'Lets loop through the submenu items and check the security
        For Each itmLink As DevExpress.XtraBars.BarItemLink In submenu.ItemLinks
            If itmLink.Item.GetType Is GetType(BarSubItem) Then
                Dim bs As BarSubItem = itmLink.Item
                ApplySecurityOnMenus(bs)
            ElseIf itmLink.Item.GetType Is GetType(BarButtonItem) Then
                Dim bb As BarButtonItem = itmLink.Item
                If bb.Tag IsNot Nothing AndAlso bb.Tag.ToString.Length > 0 Then
                    If Aldatec.Library.NewSecurity.Security.GetPermissionUsingTag(bb.Tag.ToString(), allUserPermissions, permissionList) = False Then
                        bb.Visibility = BarItemVisibility.Never
                    Else
                        bb.Visibility = BarItemVisibility.Always
                    End If
                End If
            End If

            ' Checked after the child's visibility may have just been changed, so a nested submenu
            ' hidden by the recursive call is not counted.
            If itmLink.Item.Visibility = BarItemVisibility.Always Then
                subMenuItemCount += 1
            End If
        Next

        If subMenuItemCount = 0 Then
            ' Like groups, a submenu is only hidden here and is never set back to visible.
            submenu.Visibility = BarItemVisibility.Never
        End If
    End Sub


    Private Sub CheckSecurity()

    End Sub

End Class
