' Stand-in for the DevExpress WinForms suite (not available here): buttons, labels, panels, group
' boxes, split containers and progress bars, on the WinForms controls of the same kind.
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum

    Public Enum SplitPanelVisibility
        Both
        Panel1
        Panel2
    End Enum

    ''' <summary>The image of a button: its image (or one from ImageList by index) and where it stands.</summary>
    Public Class SimpleButtonImageOptions
        Private ReadOnly _owner As Button
        Private _image As Image
        Private _imageList As Object
        Private _imageIndex As Integer = -1
        Private _location As ImageLocation

        Friend Sub New(owner As Button)
            _owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Apply()
            End Set
        End Property

        Public Property ImageList As Object
            Get
                Return _imageList
            End Get
            Set(value As Object)
                _imageList = value
                Apply()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return _imageIndex
            End Get
            Set(value As Integer)
                _imageIndex = value
                Apply()
            End Set
        End Property

        Public Property Location As ImageLocation
            Get
                Return _location
            End Get
            Set(value As ImageLocation)
                _location = value
                Apply()
            End Set
        End Property

        ''' <summary>
        ''' ImageToTextAlignment, ImageToTextIndent, SvgImage, SvgImageSize and AllowGlyphSkinning
        ''' are only stored; Apply uses Image, ImageList and Location alone, so an SVG image is
        ''' never shown here, while DevExpress draws it.
        ''' </summary>
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property ImageToTextIndent As Integer
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property AllowGlyphSkinning As DefaultBoolean

        ''' <summary>The image shown: Image, else ImageList(ImageIndex).</summary>
        Public Function GetImage() As Image
            If _image IsNot Nothing Then Return _image
            If _imageIndex < 0 Then Return Nothing
            Dim il = TryCast(_imageList, ImageList)
            If il IsNot Nothing AndAlso _imageIndex < il.Images.Count Then Return il.Images(_imageIndex)
            Dim col = TryCast(_imageList, ImageCollection)
            If col IsNot Nothing AndAlso _imageIndex < col.Images.Count Then Return col.Images(_imageIndex)
            Return Nothing
        End Function

        Private Sub Apply()
            _owner.Image = GetImage()
            Select Case _location
                Case ImageLocation.MiddleCenter
                    _owner.ImageAlign = ContentAlignment.MiddleCenter
                    _owner.TextImageRelation = TextImageRelation.Overlay
                Case ImageLocation.TopCenter
                    _owner.ImageAlign = ContentAlignment.TopCenter
                    _owner.TextImageRelation = TextImageRelation.ImageAboveText
                Case ImageLocation.MiddleRight
                    _owner.ImageAlign = ContentAlignment.MiddleRight
                    _owner.TextImageRelation = TextImageRelation.TextBeforeImage
                ' Each ImageLocation other than MiddleCenter, TopCenter and MiddleRight, such as
                ' TopLeft or BottomCenter, puts the image at the middle left here, while
                ' DevExpress places the image at each of those locations.
                Case Else
                    _owner.ImageAlign = ContentAlignment.MiddleLeft
                    _owner.TextImageRelation = If(_owner.Text = "", TextImageRelation.Overlay, TextImageRelation.ImageBeforeText)
            End Select
        End Sub
    End Class

    ''' <summary>A push button on a WinForms Button, with the suite's appearance and image options.</summary>
    Public Class SimpleButton
        Inherits Button

        Private _toolTip As String = ""
        Private _tipComponent As ToolTip

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            UseVisualStyleBackColor = True
        End Sub

        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public Shadows ReadOnly Property Appearance As New AppearanceObject()
        ''' <summary>
        ''' The hovered, pressed and disabled appearances are kept but never applied, so the button
        ''' keeps its normal look in those states, unlike DevExpress, which switches to them.
        ''' </summary>
        Public ReadOnly Property AppearanceHovered As New AppearanceObject()
        Public ReadOnly Property AppearancePressed As New AppearanceObject()
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject()
        ''' <summary>
        ''' The look-and-feel object is only stored, so no skin or style is ever applied to this
        ''' WinForms button.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property StyleController As Object
        Public Property ButtonStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property AllowFocus As Boolean = True
        Public Property ShowFocusRectangle As DefaultBoolean
        ''' <summary>
        ''' The tip is shown by a plain WinForms ToolTip, so ToolTipTitle, ToolTipIconType,
        ''' ToolTipController and AllowHtmlDraw have no effect here.
        ''' </summary>
        Public Property ToolTipTitle As String = ""
        Public Property ToolTipIconType As ToolTipIconType
        Public Property ToolTipController As ToolTipController
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property AutoWidthInLayoutControl As Boolean
        Public Property PaintStyle As Object

        Public Property SuperTip As SuperToolTip
            Get
                Return _superTip
            End Get
            Set(value As SuperToolTip)
                _superTip = value
                ' A super tip is shown as its ToString text in a plain tooltip, and only while
                ' ToolTip is empty; DevExpress shows a super tip as a rich tooltip with its title
                ' and items.
                If value IsNot Nothing AndAlso _toolTip = "" Then SetTip(value.ToString())
            End Set
        End Property
        Private _superTip As SuperToolTip

        Public Property ToolTip As String
            Get
                Return _toolTip
            End Get
            Set(value As String)
                _toolTip = If(value, "")
                SetTip(_toolTip)
            End Set
        End Property

        Private Sub SetTip(text As String)
            If _tipComponent Is Nothing Then _tipComponent = New ToolTip()
            _tipComponent.SetToolTip(Me, text)
        End Sub

        Public Shadows Property Image As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Public Property ImageLocation As ImageLocation
            Get
                Return ImageOptions.Location
            End Get
            Set(value As ImageLocation)
                ImageOptions.Location = value
            End Set
        End Property

        Public Shadows Property ImageList As Object
            Get
                Return ImageOptions.ImageList
            End Get
            Set(value As Object)
                ImageOptions.ImageList = value
            End Set
        End Property

        Public Shadows Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
            End Set
        End Property

        ''' <summary>The text; a button whose image stands in the middle (ImageLocation.MiddleCenter) shows the image alone.</summary>
        Public Overrides Property Text As String
            Get
                Return If(_paintingImageAlone, "", MyBase.Text)
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
        Private _paintingImageAlone As Boolean

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            _paintingImageAlone = ImageOptions.Location = ImageLocation.MiddleCenter AndAlso ImageOptions.GetImage() IsNot Nothing
            MyBase.OnPaint(e)
            _paintingImageAlone = False
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            ' With AllowFocus off, the button still takes the focus and then passes it to the next
            ' control, while a DevExpress button with AllowFocus off never takes the focus.
            If Not AllowFocus AndAlso Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso _tipComponent IsNot Nothing Then _tipComponent.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A button with a drop-down part that shows its DropDownControl (a popup menu or a control).</summary>
    Public Class DropDownButton
        Inherits SimpleButton

        Public Property DropDownControl As Object
        Public Property DropDownArrowStyle As Object
        Public Property ActAsDropDown As Boolean
        Public Property MenuManager As Object
        Public Event ArrowButtonClick As EventHandler
        Public Event ShowDropDownControl As EventHandler

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            ' The base Button raises Click on this mouse-up, so a click on the arrow part raises
            ' Click as well as ArrowButtonClick, while in DevExpress a click on the arrow part
            ' does not raise Click.
            MyBase.OnMouseUp(e)
            If e.Button = MouseButtons.Left AndAlso (ActAsDropDown OrElse e.X > Width - 18) Then
                RaiseEvent ArrowButtonClick(Me, EventArgs.Empty)
                ShowDropDown()
            End If
        End Sub

        ''' <summary>Shows the drop-down below the button: a ContextMenuStrip or anything with a
        ''' ShowPopup(Point) method (the bars' PopupMenu), or a Control in a drop-down.</summary>
        Public Sub ShowDropDown()
            RaiseEvent ShowDropDownControl(Me, EventArgs.Empty)
            Dim p = PointToScreen(New Point(0, Height))
            Dim cms = TryCast(DropDownControl, ContextMenuStrip)
            If cms IsNot Nothing Then
                cms.Show(p)
                Return
            End If
            Dim c = TryCast(DropDownControl, Control)
            If c IsNot Nothing Then
                Dim dd As New ToolStripDropDown()
                dd.Items.Add(New ToolStripControlHost(c))
                dd.Show(p)
                Return
            End If
            If DropDownControl IsNot Nothing Then
                Dim m = DropDownControl.GetType().GetMethod("ShowPopup", New Type() {GetType(Point)})
                If m IsNot Nothing Then m.Invoke(DropDownControl, New Object() {p})
            End If
        End Sub
    End Class

    ''' <summary>A label on a WinForms Label; the Appearance set in the designer is applied to it.</summary>
    Public Class LabelControl
        Inherits Label

        Private _autoSizeMode As LabelAutoSizeMode = LabelAutoSizeMode.Default

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub(s, e) ApplyAppearance()
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject()
        Public ReadOnly Property AppearanceHovered As New AppearanceObject()
        Public ReadOnly Property AppearancePressed As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property StyleController As Object
        ''' <summary>
        ''' AllowHtmlString, the line options and ImageOptions are only stored: the text is shown as
        ''' plain text with no markup, and no line or image is drawn, unlike a DevExpress label.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property LineVisible As Boolean
        Public Property LineLocation As Object
        Public Property LineOrientation As Object
        Public Property ShowLineShadow As Boolean
        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ImageOptions As New EditorImageOptions()

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As DevExpress.XtraEditors.Controls.BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder OrElse value = DevExpress.XtraEditors.Controls.BorderStyles.Default,
                                        System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Private _borderStyle As DevExpress.XtraEditors.Controls.BorderStyles

        ''' <summary>Horizontal grows the label with its text; Vertical keeps the width and wraps; None keeps the size.</summary>
        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = value = LabelAutoSizeMode.Horizontal OrElse value = LabelAutoSizeMode.Default
                If value = LabelAutoSizeMode.Vertical Then FitHeight()
            End Set
        End Property

        Private Sub FitHeight()
            If _autoSizeMode <> LabelAutoSizeMode.Vertical OrElse Width <= 0 Then Return
            Dim s = TextRenderer.MeasureText(Text, Font, New Size(Width, Integer.MaxValue), TextFormatFlags.WordBreak)
            Height = s.Height + Padding.Vertical
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            FitHeight()
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            FitHeight()
        End Sub

        Private Sub ApplyAppearance()
            Appearance.ApplyTo(Me)
            Dim t = Appearance.TextOptions
            Dim h As Integer = 0
            Select Case t.HAlignment
                Case HorzAlignment.Center : h = 1
                Case HorzAlignment.Far : h = 2
            End Select
            Dim v As Integer = 0
            Select Case t.VAlignment
                Case VertAlignment.Center : v = 1
                Case VertAlignment.Bottom : v = 2
            End Select
            Dim aligns = {ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight,
                          ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight,
                          ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}
            TextAlign = aligns(v * 3 + h)
            FitHeight()
        End Sub
    End Class

    Public Class EditorImageOptions
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
        Public Property SvgImageSize As Size
        Public Property Alignment As ContentAlignment
        Public Property ImageList As Object
        Public Property ImageIndex As Integer = -1
    End Class

    ''' <summary>A panel on a WinForms Panel with the suite's border styles.</summary>
    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private _borderStyle As DevExpress.XtraEditors.Controls.BorderStyles

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        ''' <summary>
        ''' ContentImage and ContentImageAlignment are kept but never drawn, while the DevExpress
        ''' panel paints its content image.
        ''' </summary>
        Public Property ContentImage As Image
        Public Property ContentImageAlignment As ContentAlignment

        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(value As DevExpress.XtraEditors.Controls.BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None,
                                        If(value = DevExpress.XtraEditors.Controls.BorderStyles.Style3D, System.Windows.Forms.BorderStyle.Fixed3D,
                                           System.Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A group box with a caption (its Text) on a WinForms GroupBox.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Private _showCaption As Boolean = True
        Private _caption As String = ""

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            AddHandler AppearanceCaption.Changed, Sub(s, e) If AppearanceCaption.HasFont Then Font = AppearanceCaption.Font
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property CaptionLocation As Locations
        Public Property GroupStyle As Object
        ''' <summary>
        ''' The caption location, group style, border style, caption image and custom header buttons
        ''' have no effect on the WinForms GroupBox, and CustomButtonClick is never raised.
        ''' </summary>
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property CaptionImageOptions As New EditorImageOptions()
        Public ReadOnly Property CustomHeaderButtons As New List(Of Object)
        Public Event CustomButtonClick As EventHandler

        Public Overrides Property Text As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                MyBase.Text = If(_showCaption, _caption, "")
            End Set
        End Property

        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(value As Boolean)
                _showCaption = value
                MyBase.Text = If(value, _caption, "")
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>One side of a SplitContainerControl.</summary>
    Public Class SplitGroupPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        ''' <summary>
        ''' ShowCaption and the caption settings are only stored; a SplitGroupPanel here is a plain
        ''' Panel and never shows a caption, unlike the DevExpress panel.
        ''' </summary>
        Public Property ShowCaption As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceCaption As New AppearanceObject()
        Public Property CaptionLocation As Locations
    End Class

    ''' <summary>Two panels with a movable splitter between them, on a WinForms SplitContainer.</summary>
    Public Class SplitContainerControl
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _split As New SplitContainer() With {.Dock = DockStyle.Fill}
        Private _fixedPanel As SplitFixedPanel = SplitFixedPanel.Panel1
        Private _splitterPosition As Integer = 100
        Private _visibility As SplitPanelVisibility = SplitPanelVisibility.Both
        Private _dragged As Boolean

        Public Sub New()
            Panel1 = New SplitGroupPanel() With {.Dock = DockStyle.Fill}
            Panel2 = New SplitGroupPanel() With {.Dock = DockStyle.Fill}
            _split.Panel1.Controls.Add(Panel1)
            _split.Panel2.Controls.Add(Panel2)
            Controls.Add(_split)
            ' Only a user's drag (SplitterMoving, then SplitterMoved) sets the position, not the layout's moves.
            AddHandler _split.SplitterMoving, Sub(s, e) _dragged = True
            AddHandler _split.SplitterMoved, Sub(s, e)
                                                 If Not _dragged Then Return
                                                 _dragged = False
                                                 _splitterPosition = CurrentPosition()
                                                 RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
                                                 RaiseEvent SplitterMoved(Me, EventArgs.Empty)
                                             End Sub
            Size = New Size(400, 300)
        End Sub

        Public ReadOnly Property Panel1 As SplitGroupPanel
        Public ReadOnly Property Panel2 As SplitGroupPanel
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property ToolTipController As ToolTipController
        Public Property ShowCaption As Boolean
        Public Property CollapsePanel As SplitCollapsePanel
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True
        Public Event SplitterPositionChanged As EventHandler
        Public Event SplitterMoved As EventHandler

        Public Property Horizontal As Boolean
            Get
                Return _split.Orientation = Orientation.Vertical
            End Get
            Set(value As Boolean)
                _split.Orientation = If(value, Orientation.Vertical, Orientation.Horizontal)
                ApplyPosition()
            End Set
        End Property

        Public Property FixedPanel As SplitFixedPanel
            Get
                Return _fixedPanel
            End Get
            Set(value As SplitFixedPanel)
                _fixedPanel = value
                _split.FixedPanel = If(value = SplitFixedPanel.Panel1, FixedPanel.Panel1, If(value = SplitFixedPanel.Panel2, FixedPanel.Panel2, FixedPanel.None))
                ApplyPosition()
            End Set
        End Property

        ''' <summary>The size of the fixed panel (Panel2 when FixedPanel is Panel2, else Panel1).</summary>
        Public Property SplitterPosition As Integer
            Get
                Return _splitterPosition
            End Get
            Set(value As Integer)
                _splitterPosition = value
                ApplyPosition()
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return _visibility
            End Get
            Set(value As SplitPanelVisibility)
                _visibility = value
                _split.Panel1Collapsed = value = SplitPanelVisibility.Panel2
                _split.Panel2Collapsed = value = SplitPanelVisibility.Panel1
            End Set
        End Property

        Public Property Collapsed As Boolean
            Get
                Return _split.Panel1Collapsed OrElse _split.Panel2Collapsed
            End Get
            Set(value As Boolean)
                If CollapsePanel = SplitCollapsePanel.Panel2 Then _split.Panel2Collapsed = value Else _split.Panel1Collapsed = value
            End Set
        End Property

        Private Function Extent() As Integer
            Return If(Horizontal, _split.Width, _split.Height)
        End Function

        Private Function CurrentPosition() As Integer
            If _fixedPanel = SplitFixedPanel.Panel2 Then Return Extent() - _split.SplitterDistance - _split.SplitterWidth
            Return _split.SplitterDistance
        End Function

        Private Sub ApplyPosition()
            Dim d = If(_fixedPanel = SplitFixedPanel.Panel2, Extent() - _splitterPosition - _split.SplitterWidth, _splitterPosition)
            d = Math.Max(_split.Panel1MinSize, Math.Min(d, Extent() - _split.Panel2MinSize - _split.SplitterWidth))
            If d > 0 AndAlso d <> _split.SplitterDistance Then
                Try
                    _split.SplitterDistance = d
                Catch ex As Exception
                End Try
            End If
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ApplyPosition()
        End Sub

        Public Sub SetPanelCollapsed(collapsed As Boolean)
            Me.Collapsed = collapsed
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyPosition()
        End Sub
    End Class

    Public Enum SplitCollapsePanel
        None
        Panel1
        Panel2
    End Enum

    ''' <summary>A progress bar on a WinForms ProgressBar; Position is the value.</summary>
    Public Class ProgressBarControl
        Inherits BaseEdit

        Private ReadOnly _bar As New ProgressBar() With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_bar)
            HookInner(_bar)
            EditValue = 0
            Size = New Size(150, 18)
            RefreshFromProperties()
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemProgressBar)
            End Get
        End Property

        Public Property Position As Integer
            Get
                Dim v = EditValue
                Return If(v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v), 0, CInt(v))
            End Get
            Set(value As Integer)
                EditValue = Math.Max(Properties.Minimum, Math.Min(Properties.Maximum, value))
            End Set
        End Property

        Public Sub Increment(value As Integer)
            Position += value
        End Sub

        Public Sub PerformStep()
            Position += Properties.Step
        End Sub

        Public Sub ResetPosition()
            Position = Properties.Minimum
        End Sub

        Protected Overrides Sub OnEditValueSet()
            If _bar Is Nothing Then Return
            _bar.Minimum = Math.Min(Properties.Minimum, Properties.Maximum)
            _bar.Maximum = Math.Max(Properties.Minimum, Properties.Maximum)
            _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, Position))
        End Sub
    End Class

    ''' <summary>A progress bar that runs continuously to show that work goes on.</summary>
    Public Class MarqueeProgressBarControl
        Inherits BaseEdit

        Private ReadOnly _bar As New ProgressBar() With {.Dock = DockStyle.Fill, .Style = ProgressBarStyle.Marquee, .MarqueeAnimationSpeed = 100}

        Public Sub New()
            Controls.Add(_bar)
            HookInner(_bar)
            Size = New Size(150, 18)
        End Sub

        Protected Overrides Function CreateRepositoryItem() As DevExpress.XtraEditors.Repository.RepositoryItem
            Return New DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar()
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Shadows ReadOnly Property Properties As DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar
            Get
                Return CType(BaseProperties, DevExpress.XtraEditors.Repository.RepositoryItemMarqueeProgressBar)
            End Get
        End Property

        Protected Overrides Sub OnEditValueSet()
            If _bar Is Nothing Then Return
            ' A WinForms ProgressBar does not paint its Text, so the edit value is never shown on
            ' the bar, while DevExpress can show it as the bar's title.
            _bar.Text = Convert.ToString(EditValue)
        End Sub

        Protected Friend Overrides Sub RefreshFromProperties()
            If _bar Is Nothing Then Return
            _bar.MarqueeAnimationSpeed = If(Properties.Stopped, 0, Math.Max(1, Properties.MarqueeAnimationSpeed))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Private _minimum As Integer
        Private _maximum As Integer = 100

        Public Property Minimum As Integer
            Get
                Return _minimum
            End Get
            Set(value As Integer)
                _minimum = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(value As Integer)
                _maximum = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property [Step] As Integer = 10
        ''' <summary>
        ''' ShowTitle, PercentView, StartColor, EndColor and ProgressViewStyle are only stored, so
        ''' the bar shows no percentage text or custom colours, unlike the DevExpress progress bar.
        ''' </summary>
        Public Property ShowTitle As Boolean
        Public Property PercentView As Boolean = True
        Public Property StartColor As Color
        Public Property EndColor As Color
        Public Property ProgressViewStyle As Object

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "ProgressBarControl"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Dim e As New ProgressBarControl()
            e.Properties.Assign(Me)
            Return e
        End Function

        Public Overrides Sub Assign(item As RepositoryItem)
            MyBase.Assign(item)
            Dim p = TryCast(item, RepositoryItemProgressBar)
            If p Is Nothing Then Return
            _minimum = p.Minimum
            _maximum = p.Maximum
            [Step] = p.Step
        End Sub
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItem

        Private _stopped As Boolean

        Public Property MarqueeAnimationSpeed As Integer = 100
        Public Property ShowTitle As Boolean

        Public Property Stopped As Boolean
            Get
                Return _stopped
            End Get
            Set(value As Boolean)
                _stopped = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Overrides ReadOnly Property EditorTypeName As String
            Get
                Return "MarqueeProgressBarControl"
            End Get
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Return New MarqueeProgressBarControl()
        End Function
    End Class

End Namespace
