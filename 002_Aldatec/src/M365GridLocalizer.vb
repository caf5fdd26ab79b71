' Returns "Customisation" for the grid customization caption and two numerically cast string IDs,
' and leaves every other ID to the base localizer.
Imports DevExpress.XtraGrid.Localization

Public Class M365GridLocalizer
    Inherits GridLocalizer


    'Override method from base class
    Public Overrides Function GetLocalizedString(ByVal id As GridStringId) As String
        Select Case id
            Case GridStringId.CustomizationCaption, CType(39, GridStringId), CType(40, GridStringId)
                Return "Customisation"
        End Select
        ' Any ID not matched above keeps the base grid text.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
