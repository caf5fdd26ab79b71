' Stand-in for the DevExpress grid localizer (DevExpress.XtraGrid.Localization, not available
' here): the texts the grid shows, which a program replaces by setting GridLocalizer.Active to
' its own derived localizer.
Namespace DevExpress.XtraGrid.Localization

    Public Enum GridStringId
        FindControlFindButton
        FindControlClearButton
        CustomizationCaption
        NavigatorTextStringFormat
    End Enum

    Public Class GridLocalizer
        Private Shared _active As GridLocalizer

        ''' <summary>The localizer whose texts the grids show.</summary>
        Public Shared Property Active As GridLocalizer
            Get
                If _active Is Nothing Then _active = New GridLocalizer()
                Return _active
            End Get
            Set(value As GridLocalizer)
                _active = value
            End Set
        End Property

        Public Overridable Function GetLocalizedString(id As GridStringId) As String
            Select Case id
                Case GridStringId.FindControlFindButton : Return "Find"
                Case GridStringId.FindControlClearButton : Return "Clear"
                Case GridStringId.CustomizationCaption : Return "Customization"
                Case GridStringId.NavigatorTextStringFormat : Return "Record {0} of {1}"
            End Select
            Return ""
        End Function
    End Class

End Namespace
