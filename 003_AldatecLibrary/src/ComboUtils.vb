Imports System.Windows.Forms

Public Class ComboUtils

  ''' <summary>
  ''' Call this from a ComboBox KeyUp handler. It appends the rest of the first item that starts
  ''' with the typed text and selects that tail, so the next keystroke overwrites it.
  ''' </summary>
  Public Shared Sub AutoCompleteCombo_KeyUp(ByVal cbo As ComboBox, ByVal e As KeyEventArgs)

    Dim strFindStr As String
    Dim intIndex As Integer
    Dim objItem As Object
    Dim strItem As String
    Dim strSuggest As String

    'Don't do anything text has been deleted or one of the arrow keys has been pressed
    Select Case e.KeyCode
      ' Skipping these keys lets the user delete the suggested tail without having it re-added at
      ' once.
      Case Keys.Delete, Keys.Right, Keys.Left, Keys.Up, Keys.Down, Keys.Back
        Return
      Case Else
    End Select

    'Get the current text.
    With cbo
      strFindStr = .Text
      intIndex = .FindString(strFindStr)

      'If a match was found then append the suggestion to the end of the existing value
      If (intIndex >= 0) Then
        objItem = .Items(intIndex)
        strItem = .GetItemText(objItem)
        ' FindString matches prefixes case-insensitively. The typed part keeps the user's casing,
        ' and only the remainder comes from the item.
        strSuggest = strItem.Substring(strFindStr.Length)
        .Text = strFindStr & strSuggest
        .SelectionStart = strFindStr.Length
        .SelectionLength = strSuggest.Length
      End If
    End With

  End Sub

  ''' <summary>
  ''' Selects the exact match on leave. FindStringExact returns -1 when nothing matches, which
  ''' clears the selection.
  ''' </summary>
  Public Shared Sub AutoCompleteCombo_Leave(ByVal cbo As ComboBox)

    Dim idx As Integer = 0
    idx = cbo.FindStringExact(cbo.Text)
    cbo.SelectedIndex = idx

  End Sub


End Class
