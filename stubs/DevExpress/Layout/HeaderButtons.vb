' Stand-in for the DevExpress WinForms suite (not available here): the buttons a layout group
' shows in its caption strip (CustomHeaderButtons) and where they stand.

Namespace DevExpress.Utils
    Public Enum GroupElementLocation
        [Default]
        BeforeText
        AfterText
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.ButtonPanel
    Public Interface IBaseButton
        Property Caption As String
        Property Enabled As Boolean
        Property Visible As Boolean
    End Interface

    Public Enum ImageLocation
        [Default]
        BeforeText
        AfterText
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.ButtonsPanelControl

    Public Class ButtonImageOptions
        Public Property Location As DevExpress.XtraEditors.ButtonPanel.ImageLocation
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
    End Class

    ''' <summary>A push or check button in a group's caption strip; clicking it raises the group's CustomButtonClick.</summary>
    Public Class GroupBoxButton
        Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton

        ''' <summary>
        ''' This stub ignores groupIndex, superTip, useCaption, isLeft and imageIndex. DevExpress
        ''' keeps these settings on the button for grouping check buttons, super tips and left-side
        ''' placement.
        ''' </summary>
        Public Sub New(caption As String, isChecked As Boolean, imageOptions As ButtonImageOptions, style As DevExpress.XtraBars.Docking2010.ButtonStyle,
                       toolTip As String, groupIndex As Integer, enabled As Boolean, superTip As DevExpress.Utils.SuperToolTip, useCaption As Boolean,
                       isLeft As Boolean, visible As Boolean, tag As Object, imageIndex As Integer)
            Me.Caption = caption
            Me.Checked = isChecked
            Me.ImageOptions = If(imageOptions, New ButtonImageOptions())
            Me.Style = style
            Me.ToolTip = toolTip
            Me.Enabled = enabled
            Me.Visible = visible
            Me.Tag = tag
        End Sub

        Public Property Caption As String Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Caption
        Public Property Enabled As Boolean Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Enabled
        Public Property Visible As Boolean Implements DevExpress.XtraEditors.ButtonPanel.IBaseButton.Visible
        Public Property Checked As Boolean
        Public Property ImageOptions As ButtonImageOptions
        Public Property Style As DevExpress.XtraBars.Docking2010.ButtonStyle
        Public Property ToolTip As String
        Public Property Tag As Object
    End Class

End Namespace
