' Stand-in for the DevExpress WinForms suite (not available here): the shared utilities - image
' collections, tooltip controllers, mouse arguments, the wait dialog, drawing helpers, skins
' registration and global settings - built on System.Windows.Forms.
Imports System.ComponentModel

Namespace DevExpress.Utils


    Public Enum ToolTipType
        [Default]
        Standard
        SuperTip
        Flyout
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
    End Enum

    ''' <summary>The images of an ImageCollection as stored in a resource: one PNG strip of square
    ''' images, each as wide as the strip is high.</summary>
    <Serializable, TypeConverter(GetType(ImageCollectionStreamer.BytesConverter))>
    Public Class ImageCollectionStreamer
        Public Property Images As New List(Of Image)

        Public Shared Function FromStrip(data As Byte()) As ImageCollectionStreamer
            Dim s As New ImageCollectionStreamer()
            Using ms As New IO.MemoryStream(data), strip As New Bitmap(ms)
                For x = 0 To strip.Width - strip.Height Step Math.Max(1, strip.Height)
                    s.Images.Add(strip.Clone(New Rectangle(x, 0, strip.Height, strip.Height), strip.PixelFormat))
                Next
            End Using
            Return s
        End Function

        Public Class BytesConverter
            Inherits TypeConverter
            Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
                Return sourceType Is GetType(Byte()) OrElse MyBase.CanConvertFrom(context, sourceType)
            End Function
            Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
                If TypeOf value Is Byte() Then Return FromStrip(DirectCast(value, Byte()))
                Return MyBase.ConvertFrom(context, culture, value)
            End Function
        End Class
    End Class

    ''' <summary>The images of an ImageCollection, with their key names.</summary>
    Public Class ImageCollectionImages
        Inherits System.Collections.ObjectModel.Collection(Of Image)
        Private ReadOnly _keys As New Dictionary(Of Integer, String)

        Public Sub SetKeyName(index As Integer, name As String)
            _keys(index) = name
        End Sub

        Public ReadOnly Property Keys As IEnumerable(Of String)
            Get
                Return _keys.Values
            End Get
        End Property

        Default Public Overloads ReadOnly Property Item(key As String) As Image
            Get
                For Each kv In _keys
                    If kv.Value = key AndAlso kv.Key < Count Then Return Me(kv.Key)
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Sub Add(image As Image, key As String)
            Add(image)
            _keys(Count - 1) = key
        End Sub

        Public Sub AddRange(images As Image())
            For Each i In images
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>A list of images that buttons and editors take their images from by index.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Images As New ImageCollectionImages()
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property TransparentColor As Color = Color.Transparent

        Public Property ImageStream As ImageCollectionStreamer
            Get
                Dim s As New ImageCollectionStreamer()
                s.Images.AddRange(Images)
                Return s
            End Get
            Set(value As ImageCollectionStreamer)
                Images.Clear()
                If value IsNot Nothing Then Images.AddRange(value.Images.ToArray())
            End Set
        End Property

        Public Sub AddImage(image As Image)
            Images.Add(image)
        End Sub

        Public Sub AddImage(image As Image, key As String)
            Images.Add(image, key)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>What a tooltip controller shows for an object under the mouse.</summary>
    Public Class ToolTipControlInfo
        Public Sub New()
        End Sub
        Public Sub New([object] As Object, text As String)
            Me.Object = [object]
            Me.Text = text
        End Sub
        Public Sub New([object] As Object, text As String, title As String)
            Me.New([object], text)
            Me.Title = title
        End Sub
        Public Property [Object] As Object
        Public Property Text As String = ""
        Public Property Title As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ToolTipType As ToolTipType
        Public Property IconType As ToolTipIconType
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public Sub New(control As Control, position As Point)
            SelectedControl = control
            ControlMousePosition = position
        End Sub
        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property ControlMousePosition As Point
        Public Property Info As ToolTipControlInfo
        Public Property SelectedObject As Object
    End Class

    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs)

    ''' <summary>Shows tooltips for the controls it is given: on mouse rest over such a control it asks its
    ''' GetActiveObjectInfo handlers what to show, and shows it with a WinForms ToolTip.</summary>
    Public Class ToolTipController
        Inherits Component

        Private ReadOnly _tip As New ToolTip()
        Private ReadOnly _controls As New HashSet(Of Control)
        Private _lastText As String

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property AppearanceTitle As New AppearanceObject()
        Public Property AllowHtmlText As Boolean
        Public Property ToolTipType As ToolTipType
        Public Property ShowBeak As Boolean
        Public Property Rounded As Boolean
        Public Property AutoPopDelay As Integer = 5000
        Public Property InitialDelay As Integer = 500
        Public Property ReshowDelay As Integer = 100
        Public Property KeepWhileHovered As Boolean
        Public Property CloseOnClick As DefaultBoolean
        Public Property Active As Boolean = True
        Public Property ShowShadow As Boolean = True
        Public Property IconType As ToolTipIconType

        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler

        ''' <summary>Starts showing this controller's tooltips over the control.</summary>
        Public Sub AttachControl(c As Control)
            If c Is Nothing OrElse Not _controls.Add(c) Then Return
            AddHandler c.MouseMove, AddressOf ControlMouseMove
            AddHandler c.MouseLeave, Sub(s, e) HideHint()
        End Sub

        Private Sub ControlMouseMove(sender As Object, e As MouseEventArgs)
            If Not Active Then Return
            Dim c = CType(sender, Control)
            Dim a As New ToolTipControllerGetActiveObjectInfoEventArgs(c, e.Location)
            RaiseEvent GetActiveObjectInfo(Me, a)
            Dim text = If(a.Info Is Nothing, Nothing, If(a.Info.SuperTip IsNot Nothing, a.Info.SuperTip.ToString(), a.Info.Text))
            ' Tooltips change on each mouse move with no InitialDelay or ReshowDelay wait, and
            ' text is compared with the last shown so a still text is not re-shown; DevExpress
            ' waits InitialDelay before showing. Appearance, ToolTipType, title and icon settings
            ' are kept but not used here.
            If text = _lastText Then Return
            _lastText = text
            If String.IsNullOrEmpty(text) Then
                _tip.Hide(c)
            Else
                _tip.Show(text, c, e.Location.X + 12, e.Location.Y + 18, AutoPopDelay)
            End If
        End Sub

        Public Sub ShowHint(text As String, control As Control, location As Point)
            _tip.Show(text, control, location, AutoPopDelay)
        End Sub

        ''' <summary>
        ''' Only Text is shown, and only when Object is a Control; Title, SuperTip and IconType are
        ''' ignored, and an info whose Object is not a Control shows nothing, whereas DevExpress
        ''' shows the hint at the cursor.
        ''' </summary>
        Public Sub ShowHint(info As ToolTipControlInfo)
            If info Is Nothing Then Return
            Dim c = TryCast(info.Object, Control)
            If c IsNot Nothing Then _tip.Show(info.Text, c, AutoPopDelay)
        End Sub

        Public Sub HideHint()
            _lastText = Nothing
            For Each c In _controls
                _tip.Hide(c)
            Next
        End Sub

        Public Sub SetToolTip(c As Control, text As String)
            _tip.SetToolTip(c, text)
        End Sub

        ''' <summary>
        ''' The SuperToolTip is reduced to plain text (its items' texts joined by line breaks),
        ''' while DevExpress draws the formatted super tip.
        ''' </summary>
        Public Sub SetSuperTip(c As Control, tip As SuperToolTip)
            _tip.SetToolTip(c, If(tip Is Nothing, Nothing, tip.ToString()))
        End Sub

        ''' <summary>
        ''' Empty body: the title is dropped, whereas DevExpress shows it as the title of that
        ''' control's tooltip.
        ''' </summary>
        Public Sub SetTitle(c As Control, title As String)
        End Sub

        ''' <summary>
        ''' Empty body: the HTML setting is ignored and text always shows as plain text.
        ''' </summary>
        Public Sub SetAllowHtmlText(c As Control, value As DefaultBoolean)
        End Sub

        Public Shared ReadOnly Property DefaultController As New ToolTipController()

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The form-wide tooltip controller component the designer drops on a form.</summary>
    Public Class DefaultToolTipController
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property DefaultController As ToolTipController
            Get
                Return ToolTipController.DefaultController
            End Get
        End Property

        Public Sub SetAllowHtmlText(c As Control, value As DefaultBoolean)
        End Sub

        Public Sub SetToolTip(c As Control, text As String)
            DefaultController.SetToolTip(c, text)
        End Sub

        ''' <summary>
        ''' Empty body: the title is dropped, unlike DevExpress, where it heads the control's
        ''' tooltip.
        ''' </summary>
        Public Sub SetTitle(c As Control, title As String)
        End Sub

        Public Sub SetSuperTip(c As Control, tip As SuperToolTip)
            DefaultController.SetSuperTip(c, tip)
        End Sub
    End Class

    ''' <summary>Mouse arguments that a handler can mark as handled.</summary>
    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(button As MouseButtons, clicks As Integer, x As Integer, y As Integer, delta As Integer)
            MyBase.New(button, clicks, x, y, delta)
        End Sub
        Public Property Handled As Boolean
        Public Property IsHMouseWheel As Boolean

        ''' <summary>The given arguments when they are DXMouseEventArgs, else a copy that can be marked handled.</summary>
        Public Shared Function GetMouseArgs(e As EventArgs) As DXMouseEventArgs
            Dim dx = TryCast(e, DXMouseEventArgs)
            If dx IsNot Nothing Then Return dx
            Dim m = TryCast(e, MouseEventArgs)
            If m IsNot Nothing Then Return New DXMouseEventArgs(m.Button, m.Clicks, m.X, m.Y, m.Delta)
            Dim p = Control.MousePosition
            Return New DXMouseEventArgs(Control.MouseButtons, 1, p.X, p.Y, 0)
        End Function

        Public Shared Function GetMouseArgs(control As Control, e As EventArgs) As DXMouseEventArgs
            Dim dx = TryCast(e, DXMouseEventArgs)
            If dx IsNot Nothing Then Return dx
            Dim m = TryCast(e, MouseEventArgs)
            If m IsNot Nothing Then Return New DXMouseEventArgs(m.Button, m.Clicks, m.X, m.Y, m.Delta)
            Dim p = control.PointToClient(Control.MousePosition)
            Return New DXMouseEventArgs(Control.MouseButtons, 1, p.X, p.Y, 0)
        End Function
    End Class

    ''' <summary>A small modeless window with a caption and a "please wait" line.</summary>
    Public Class WaitDialogForm
        Inherits Form

        Private ReadOnly _label As New Label() With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

        Public Sub New()
            Me.New("Loading Data. Please Wait.")
        End Sub

        Public Sub New(caption As String)
            Me.New(caption, "Loading Data. Please Wait.")
        End Sub

        Public Sub New(caption As String, title As String)
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
            TopMost = True
            ClientSize = New Size(260, 60)
            Controls.Add(_label)
            Text = title
            Me.Caption = caption
            Show()
            Refresh()
        End Sub

        Public Property Caption As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
                _label.Refresh()
            End Set
        End Property

        Public Sub SetCaption(caption As String)
            Me.Caption = caption
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Drawing

    Public Enum ObjectState
        Normal = 0
        Hot = 1
        Pressed = 2
        Disabled = 4
        Selected = 8
    End Enum

    Public Enum ImageLayoutMode
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
        Stretch
        ZoomInside
        ZoomOutside
        StretchHorizontal
        StretchVertical
        Squeeze
    End Enum

    ''' <summary>The Graphics a custom-draw handler paints on, with a few drawing helpers.</summary>
    Public Class GraphicsCache
        Implements IDisposable

        Public Sub New(g As Graphics)
            Graphics = g
        End Sub

        Public Sub New(e As PaintEventArgs)
            Me.New(e.Graphics)
        End Sub

        Public ReadOnly Property Graphics As Graphics

        Public Sub DrawImage(image As Image, r As Rectangle)
            If image IsNot Nothing Then Graphics.DrawImage(image, r)
        End Sub

        Public Sub DrawImage(image As Image, p As Point)
            If image IsNot Nothing Then Graphics.DrawImage(image, p)
        End Sub

        Public Sub DrawImage(image As Image, x As Integer, y As Integer)
            If image IsNot Nothing Then Graphics.DrawImage(image, x, y)
        End Sub

        Public Sub DrawString(text As String, font As Font, brush As Brush, r As Rectangle, format As StringFormat)
            Graphics.DrawString(text, font, brush, r, format)
        End Sub

        Public Sub DrawString(text As String, font As Font, color As Color, r As Rectangle)
            Using b As New SolidBrush(color)
                Graphics.DrawString(text, font, b, r)
            End Using
        End Sub

        Public Sub FillRectangle(color As Color, r As Rectangle)
            Using b As New SolidBrush(color)
                Graphics.FillRectangle(b, r)
            End Using
        End Sub

        Public Sub FillRectangle(brush As Brush, r As Rectangle)
            Graphics.FillRectangle(brush, r)
        End Sub

        Public Sub DrawRectangle(pen As Pen, r As Rectangle)
            Graphics.DrawRectangle(pen, r)
        End Sub

        ''' <summary>
        ''' Each call makes a new brush that the empty Dispose below never frees, so the caller owns
        ''' it; in DevExpress the cache keeps its brushes and frees them itself.
        ''' </summary>
        Public Function GetSolidBrush(color As Color) As Brush
            Return New SolidBrush(color)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The information a painter draws an element from.</summary>
    Public Class ObjectInfoArgs
        Public Sub New()
        End Sub
        Public Sub New(cache As GraphicsCache)
            Me.Cache = cache
        End Sub
        Public Property Cache As GraphicsCache
        Public Property Bounds As Rectangle
        Public Property State As ObjectState
        Public Property Graphics As Graphics
    End Class

    Public Class DrawElementInfo
        Public Property ElementInfo As ObjectInfoArgs
        Public Property Visible As Boolean = True
        Public Property Alignment As HorzAlignment
    End Class

    Public Class DrawElementInfoCollection
        Inherits List(Of DrawElementInfo)
    End Class

    ''' <summary>A column header's drawing information: its caption, appearance and inner elements
    ''' (sort and filter glyphs), which a handler may clear.</summary>
    Public Class HeaderObjectInfoArgs
        Inherits ObjectInfoArgs
        Public Property Caption As String = ""
        Public Property Appearance As New AppearanceObject()
        Public ReadOnly Property InnerElements As New DrawElementInfoCollection()
        Public Property CaptionRect As Rectangle
        Public Property HeaderPosition As Object
    End Class

    Public Class ObjectPainter
        ''' <summary>
        ''' Draws nothing in this stub, so DrawObject calls with any painter leave the element
        ''' unpainted; DevExpress painters draw the element.
        ''' </summary>
        Public Overridable Sub DrawObject(e As ObjectInfoArgs)
        End Sub
        Public Shared Sub DrawObject(cache As GraphicsCache, painter As ObjectPainter, e As ObjectInfoArgs)
            If painter Is Nothing Then Return
            e.Cache = cache
            painter.DrawObject(e)
        End Sub
    End Class

End Namespace

Namespace DevExpress.Export
    Public Enum ClipboardMode
        [Default]
        PlainText
        Formatted
    End Enum
End Namespace

Namespace DevExpress.UserSkins
    ''' <summary>The extra skins: the stand-in draws no skins, so registering them only records it.</summary>
    Public Class BonusSkins
        Public Shared ReadOnly Property Registered As Boolean
            Get
                Return _registered
            End Get
        End Property
        Private Shared _registered As Boolean
        Public Shared Sub Register()
            _registered = True
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Enum ColumnFilterPopupMode
        [Default]
        Classic
        Excel
    End Enum

    ''' <summary>Application-wide settings of the suite: kept.</summary>
    Public Class WindowsFormsSettings
        Public Shared Property ColumnFilterPopupMode As ColumnFilterPopupMode
        Public Shared Property OptimizeRemoteConnectionPerformance As DevExpress.Utils.DefaultBoolean
        Public Shared Property DefaultFont As Font
        Public Shared Property AllowFormSkins As DevExpress.Utils.DefaultBoolean
        Public Shared Property ForceDirectXPaint As Boolean
        Public Shared Property ScrollUIMode As Object
        Public Shared Property AnimationMode As Object
        Public Shared Property AllowDefaultSvgImages As DevExpress.Utils.DefaultBoolean
        Public Shared Property AllowAutoFilterConditionChange As DevExpress.Utils.DefaultBoolean

        Public Shared Sub LoadApplicationSettings()
        End Sub

        Public Shared Sub EnableFormSkins()
            AllowFormSkins = DevExpress.Utils.DefaultBoolean.True
        End Sub

        ''' <summary>
        ''' Empty body: the process is not made DPI-aware, unlike DevExpress, where this call asks
        ''' Windows for DPI awareness.
        ''' </summary>
        Public Shared Sub SetDPIAware()
        End Sub
    End Class

    Public Enum ImageLocation
        [Default]
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum ImageAlignToText
        None
        LeftTop
        LeftCenter
        LeftBottom
        RightTop
        RightCenter
        RightBottom
        TopLeft
        TopCenter
        TopRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    ''' <summary>A panel that scrolls its contents.</summary>
    Public Class XtraScrollableControl
        Inherits ScrollableControl
        Public Sub New()
            AutoScroll = True
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True
        Public Property FireScrollEventOnMouseWheel As Boolean
    End Class

    ''' <summary>The arguments of XtraMessageBox.Show: caption, text, buttons, icon; Showing lets
    ''' handlers change the message form before it is shown.</summary>
    Public Class XtraMessageBoxArgs
        Public Sub New()
        End Sub
        Public Sub New(owner As IWin32Window, text As String, caption As String, buttons As DialogResult(), icon As Icon, defaultButtonIndex As Integer)
            Me.Owner = owner
            Me.Text = text
            Me.Caption = caption
            Me.Buttons = buttons
            Me.Icon = icon
            Me.DefaultButtonIndex = defaultButtonIndex
        End Sub
        Public Property Owner As IWin32Window
        Public Property Text As String = ""
        Public Property Caption As String = ""
        Public Property Buttons As DialogResult() = {DialogResult.OK}
        Public Property Icon As Icon
        Public Property DefaultButtonIndex As Integer
        Public Property AllowHtmlText As DevExpress.Utils.DefaultBoolean
        Public Property AutoCloseOptions As Object
        Public Event Showing As XtraMessageShowingEventHandler

        Friend Sub RaiseShowing(e As XtraMessageShowingArgs)
            RaiseEvent Showing(Me, e)
        End Sub
    End Class

    ''' <summary>The message form about to be shown; handlers may add controls to it.</summary>
    Public Class XtraMessageShowingArgs
        Inherits EventArgs
        Public Sub New(form As XtraMessageBoxForm, args As XtraMessageBoxArgs)
            Me.Form = form
            MessageBoxArgs = args
        End Sub
        Public ReadOnly Property Form As XtraMessageBoxForm
        Public ReadOnly Property MessageBoxArgs As XtraMessageBoxArgs
        Public ReadOnly Property Buttons As Dictionary(Of DialogResult, SimpleButton)
            Get
                Return Form.ButtonsByResult
            End Get
        End Property
    End Class

    Public Delegate Sub XtraMessageShowingEventHandler(sender As Object, e As XtraMessageShowingArgs)

    ''' <summary>The message form XtraMessageBox.Show(XtraMessageBoxArgs) shows: a message line above a
    ''' content panel (for controls a Showing handler adds) and a row of buttons.</summary>
    Public Class XtraMessageBoxForm
        Inherits XtraForm

        Friend ReadOnly ButtonsByResult As New Dictionary(Of DialogResult, SimpleButton)

        ''' <summary>
        ''' Only the caption, text, buttons and default button index are used; Icon, AllowHtmlText
        ''' and AutoCloseOptions are not applied, whereas DevExpress shows the icon beside the text.
        ''' </summary>
        Public Sub New(args As XtraMessageBoxArgs)
            Text = args.Caption
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(340, 130)
            Dim buttons As New FlowLayoutPanel() With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36, .Padding = New Padding(6)}
            Dim index = 0
            For Each r In (If(args.Buttons, {DialogResult.OK})).Reverse()
                Dim b As New SimpleButton() With {.Text = ButtonText(r), .DialogResult = r, .Width = 80}
                buttons.Controls.Add(b)
                ButtonsByResult(r) = b
                If r = DialogResult.Cancel OrElse r = DialogResult.No Then CancelButton = b
            Next
            If args.Buttons IsNot Nothing AndAlso args.Buttons.Length > 0 Then
                Dim i = Math.Max(0, Math.Min(args.DefaultButtonIndex, args.Buttons.Length - 1))
                AcceptButton = ButtonsByResult(args.Buttons(i))
            End If
            Content = New Panel() With {.Dock = DockStyle.Fill, .Padding = New Padding(10)}
            MessageLabel = New Label() With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 36, .Text = args.Text}
            Controls.Add(Content)
            Controls.Add(MessageLabel)
            Controls.Add(buttons)
        End Sub

        Public ReadOnly Property Content As Panel
        Public ReadOnly Property MessageLabel As Label

        Private Shared Function ButtonText(r As DialogResult) As String
            Select Case r
                Case DialogResult.OK : Return "OK"
                Case DialogResult.Cancel : Return "Cancel"
                Case DialogResult.Yes : Return "&Yes"
                Case DialogResult.No : Return "&No"
                Case DialogResult.Abort : Return "&Abort"
                Case DialogResult.Retry : Return "&Retry"
                Case DialogResult.Ignore : Return "&Ignore"
                Case Else : Return r.ToString()
            End Select
        End Function
    End Class

    ''' <summary>The suite's message box: the plain forms go to the WinForms MessageBox and return the
    ''' user's answer; the XtraMessageBoxArgs form shows an XtraMessageBoxForm.</summary>
    Public Class XtraMessageBox
        Public Shared Property AllowHtmlText As Boolean
        Public Shared Property SmartTextWrap As Boolean

        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function

        ''' <summary>
        ''' The allowHtml argument is ignored and the text goes to the WinForms MessageBox as plain
        ''' text.
        ''' </summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, allowHtml As DevExpress.Utils.DefaultBoolean) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String) As DialogResult
            Return MessageBox.Show(owner, text)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(args As XtraMessageBoxArgs) As DialogResult
            Using f As New XtraMessageBoxForm(args)
                args.RaiseShowing(New XtraMessageShowingArgs(f, args))
                Dim owner = args.Owner
                Return If(owner Is Nothing, f.ShowDialog(), f.ShowDialog(owner))
            End Using
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider

    Public Enum ErrorType
        None
        [Default]
        Information
        Warning
        Critical
        User1
        User2
        User3
        User4
        User5
        User6
        User7
        User8
        User9
    End Enum

    ''' <summary>Shows an error icon with text beside the controls of its container, over a WinForms ErrorProvider.</summary>
    Public Class DXErrorProvider
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _provider As New ErrorProvider()
        Private ReadOnly _errors As New Dictionary(Of Control, String)

        Public Sub New()
            _provider.BlinkStyle = ErrorBlinkStyle.NeverBlink
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub New(parentControl As ContainerControl)
            Me.New()
            ContainerControl = parentControl
        End Sub

        Public Property ContainerControl As ContainerControl
            Get
                Return _provider.ContainerControl
            End Get
            Set(value As ContainerControl)
                _provider.ContainerControl = value
            End Set
        End Property

        ''' <summary>
        ''' Only kept: no data binding reads errors from DataSource, whereas DevExpress can take
        ''' errors from a bound source.
        ''' </summary>
        Public Property DataSource As Object
        Public Property DataMember As String

        Public ReadOnly Property HasErrors As Boolean
            Get
                Return _errors.Count > 0
            End Get
        End Property

        Public Sub SetError(control As Control, errorText As String)
            SetError(control, errorText, ErrorType.Default)
        End Sub

        ''' <summary>
        ''' Every non-None type shows the same WinForms error icon; DevExpress picks a different
        ''' icon for Information, Warning and Critical.
        ''' </summary>
        Public Sub SetError(control As Control, errorText As String, errorType As ErrorType)
            If control Is Nothing Then Return
            If String.IsNullOrEmpty(errorText) OrElse errorType = ErrorType.None Then
                _errors.Remove(control)
                _provider.SetError(control, "")
            Else
                _errors(control) = errorText
                _provider.SetError(control, errorText)
            End If
            Dim be = TryCast(control, BaseEdit)
            If be IsNot Nothing Then be.ErrorText = If(errorType = ErrorType.None, "", If(errorText, ""))
        End Sub

        Public Function GetError(control As Control) As String
            Dim t As String = Nothing
            Return If(_errors.TryGetValue(control, t), t, "")
        End Function

        Public Function GetControlsWithError() As IList(Of Control)
            Return _errors.Keys.ToList()
        End Function

        Public Sub ClearErrors()
            For Each c In _errors.Keys.ToList()
                SetError(c, "")
            Next
            _provider.Clear()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _provider.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class DXValidationProvider
        Inherits DXErrorProvider
        ''' <summary>
        ''' Adds nothing to DXErrorProvider: no validation rules are kept or checked, unlike
        ''' DevExpress, where this component validates controls against rules set for them.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

End Namespace
