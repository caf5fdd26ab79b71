Imports System.Windows.Forms
Imports System.Drawing

Public Class ListViewUtils

  ''' <summary>
  ''' Moves a row by swapping subitem text with its neighbour. The ListViewItem objects, their Tag
  ''' and other properties stay where they were. Only the first selected item moves, and moving the
  ''' top row up or the bottom row down does nothing.
  ''' </summary>
  Public Shared Sub MoveListViewItem(ByRef lv As ListView, ByVal moveUp As Boolean)
    If lv.SelectedItems.Count = 0 Then Exit Sub
    Dim subItem As Integer
    Dim tempText As String

    With lv
      Dim sel As Integer = .SelectedItems(0).Index
      If moveUp Then
        If sel = 0 Then Exit Sub

        'Move text in subitems
        For subItem = 0 To .Items(sel).SubItems.Count - 1
          tempText = .Items(sel - 1).SubItems(subItem).Text
          .Items(sel - 1).SubItems(subItem).Text = .Items(sel).SubItems(subItem).Text
          .Items(sel).SubItems(subItem).Text = tempText
        Next subItem

        'Select the moved item so focus/bounding rectangle follows it
        .Items(sel - 1).Selected = True

      Else
        If sel = .Items.Count - 1 Then Exit Sub
        'Move text in subitems
        For subItem = 0 To .Items(sel).SubItems.Count - 1
          tempText = .Items(sel + 1).SubItems(subItem).Text
          .Items(sel + 1).SubItems(subItem).Text = .Items(sel).SubItems(subItem).Text
          .Items(sel).SubItems(subItem).Text = tempText
        Next subItem

        'Select the moved item so focus/bounding rectangle follows it
        .Items(sel).Selected = False
        .Items(sel + 1).Selected = True
      End If
      .Refresh()
      .Focus()

    End With
  End Sub
End Class
