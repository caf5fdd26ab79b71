' Stand-in for the DevExpress WinForms suite (not available here): the base types every piece
' shares - appearance objects, formats, the form and user-control bases, the editor base and
' the repository item base - built on System.Windows.Forms.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Enum WordWrap
        [Default]
        Wrap
        NoWrap
    End Enum

    Public Enum Trimming
        [Default]
        None
        Character
        Word
        EllipsisCharacter
        EllipsisWord
        EllipsisPath
    End Enum

    Public Enum FormatType
        None
        Numeric
        DateTime
        [Custom]
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    ''' <summary>A display or edit format: a .NET format string and the kind of value it formats.</summary>
    Public Class FormatInfo
        Private _formatString As String = ""
        Private _formatType As FormatType = FormatType.None
        Public Event Changed As EventHandler

        Public Property FormatString As String
            Get
                Return _formatString
            End Get
            Set(value As String)
                _formatString = If(value, "")
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FormatType As FormatType
            Get
                Return _formatType
            End Get
            Set(value As FormatType)
                _formatType = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Format As IFormatProvider

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _formatString = "" AndAlso _formatType = FormatType.None
            End Get
        End Property

        Public Sub Assign(info As FormatInfo)
            If info Is Nothing Then Return
            _formatString = info.FormatString
            _formatType = info.FormatType
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If String.IsNullOrEmpty(FormatString) Then Return Convert.ToString(value)
            Dim f = TryCast(value, IFormattable)
            If f Is Nothing Then Return Convert.ToString(value)
            Dim fmt = FormatString
            If fmt.Contains("{0") Then Return String.Format(fmt, value)
            Return f.ToString(fmt, Nothing)
        End Function
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property Trimming As Trimming
        Public Property HotkeyPrefix As Object
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    ''' <summary>Colours, font and text options kept for a control or element.</summary>
    Public Class AppearanceObject
        Private _font As Font
        Private _backColor As Color = Color.Empty
        Private _foreColor As Color = Color.Empty
        Public Property Options As New AppearanceOptions()
        Public Property TextOptions As New TextOptions()
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public Property Image As Image
        Public Event Changed As EventHandler

        Public Property Font As Font
            Get
                Return If(_font, Control.DefaultFont)
            End Get
            Set(value As Font)
                _font = value
                Options.UseFont = value IsNot Nothing
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                Options.UseBackColor = True
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                Options.UseForeColor = True
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property HasFont As Boolean
            Get
                Return _font IsNot Nothing
            End Get
        End Property

        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Return
            _font = source._font
            _backColor = source._backColor
            _foreColor = source._foreColor
            BackColor2 = source.BackColor2
            Image = source.Image
            Options = source.Options
            TextOptions = source.TextOptions
        End Sub

        Public Sub Reset()
            _font = Nothing
            _backColor = Color.Empty
            _foreColor = Color.Empty
            Options = New AppearanceOptions()
        End Sub

        ''' <summary>Copies the colours and font that were set onto a WinForms control.</summary>
        Public Sub ApplyTo(c As Control)
            If c Is Nothing Then Return
            If _font IsNot Nothing Then c.Font = _font
            If _backColor <> Color.Empty Then c.BackColor = _backColor
            If _foreColor <> Color.Empty Then c.ForeColor = _foreColor
        End Sub
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property LeftIndent As Integer
        Public Property Image As Image
        Public Property Appearance As New AppearanceObject()
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits List(Of ToolTipItem)
        Public Overloads Function Add(text As String) As ToolTipItem
            Dim i As New ToolTipItem With {.Text = text}
            MyBase.Add(i)
            Return i
        End Function
    End Class

    ''' <summary>A tooltip made of items; its text is the items' texts on separate lines.</summary>
    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection()
        Public Property AllowHtmlText As DefaultBoolean = DefaultBoolean.Default
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text))
        End Function
    End Class

    Public Class KeyShortcut
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
        Public Shared ReadOnly Property Empty As New KeyShortcut(Keys.None)
    End Class

    Public Enum ToolTipAnchor
        [Default]
        [Object]
        Cursor
    End Enum

End Namespace

Namespace DevExpress.Utils.Svg
    ''' <summary>An SVG image: only its bytes are kept; it is not drawn.</summary>
    <System.ComponentModel.TypeConverter(GetType(SvgImageConverter))>
    Public Class SvgImage
        Public Sub New()
        End Sub
        Public Sub New(stream As IO.Stream)
            If stream Is Nothing Then Return
            Using ms As New IO.MemoryStream()
                stream.CopyTo(ms)
                Data = ms.ToArray()
            End Using
        End Sub
        Public Property Data As Byte()
        Public Shared Function FromStream(stream As IO.Stream) As SvgImage
            Return New SvgImage(stream)
        End Function
        Public Shared Function FromFile(path As String) As SvgImage
            Using fs = IO.File.OpenRead(path)
                Return New SvgImage(fs)
            End Using
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.Svg
    ''' <summary>Reads an SvgImage from the bytes a resource file holds.</summary>
    Public Class SvgImageConverter
        Inherits System.ComponentModel.TypeConverter
        Public Overrides Function CanConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(Byte()) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As System.ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object
            If TypeOf value Is Byte() Then Return New SvgImage(New IO.MemoryStream(DirectCast(value, Byte())))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    ''' <summary>Look-and-feel settings: kept, not drawn.</summary>
    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property SkinName As String = ""
        Public Sub SetSkinStyle(name As String)
            SkinName = name
        End Sub
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel()
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    ''' <summary>The form base of the suite: a plain WinForms form with the suite's extra properties.</summary>
    Public Class XtraForm
        Inherits Form

        Public Sub New()
        End Sub

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Public ReadOnly Property IconOptions As New FormIconOptions(Me)
        Public Property AllowFormSkin As Boolean = True

        ''' <summary>The MDI client (IsMdiContainer) stands hidden while it holds no MDI child, so that it
        ''' covers none of the form's docked controls.</summary>
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim client = TryCast(e.Control, MdiClient)
            If client Is Nothing Then Return
            client.Visible = False
            AddHandler client.ControlAdded, Sub(s, a) client.Visible = True
            AddHandler client.ControlRemoved, Sub(s, a) client.Visible = client.Controls.Count > 0
        End Sub

        Protected Overridable ReadOnly Property SupportAdvancedTitlePainting As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class FormIconOptions
        Private ReadOnly _form As Form
        Public Sub New(form As Form)
            _form = form
        End Sub
        Public Property Icon As Icon
            Get
                Return _form.Icon
            End Get
            Set(value As Icon)
                If value IsNot Nothing Then _form.Icon = value
            End Set
        End Property
        Public Property ShowIcon As Boolean
            Get
                Return _form.ShowIcon
            End Get
            Set(value As Boolean)
                _form.ShowIcon = value
            End Set
        End Property
        ''' <summary>
        ''' Image and SvgImage are only kept here and never reach the form's Icon; in DevExpress,
        ''' setting either gives the form its title-bar icon.
        ''' </summary>
        Public Property Image As Image
        Public Property SvgImage As DevExpress.Utils.Svg.SvgImage
    End Class

    Public Class XtraUserControl
        Inherits UserControl
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
    End Class

End Namespace
