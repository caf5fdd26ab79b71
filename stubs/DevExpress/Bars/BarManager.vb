' Stand-in for the DevExpress WinForms suite (not available here): the bar manager and its bars.
' When its Form is set, the manager shows each Bar as a ToolStrip (the main menu as a MenuStrip,
' the status bar as a StatusStrip) in the BarDockControl that matches the bar's dock side, in the
' bar's StandaloneBarDockControl, or on the form itself.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        None
        Left
        Top
        Right
        Bottom
        Standalone
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        Bottom = 1
        Standalone = 2
    End Enum

    ''' <summary>
    ''' Bar.Show reads only DrawDragBorder, to show or hide the grip, and MultiLine, to switch to
    ''' flow layout; DevExpress also uses options such as UseWholeRow and DisableClose to change the
    ''' bar's layout and its menu.
    ''' </summary>
    Public Class BarOptions
        Public Property AllowDelete As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowRename As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property DrawBorder As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
    End Class

    Public Class BarStateAppearances
        Public ReadOnly Property Normal As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class Bar
        Inherits Component

        Private _strip As ToolStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection()
            LinksPersistInfo = New LinkPersistInfoCollection(ItemLinks)
            AddHandler ItemLinks.Changed, Sub() If _strip IsNot Nothing Then FillStrip()
        End Sub

        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle
        ''' <summary>
        ''' Bar.Show reads none of CanDockStyle, FloatLocation, FloatSize or Offset, whereas in
        ''' DevExpress they limit where the bar may dock and place it when it floats or shares a
        ''' row.
        ''' </summary>
        Public Property CanDockStyle As BarCanDockStyle
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Property Offset As Integer
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
        Public Property Manager As BarManager
        Public ReadOnly Property OptionsBar As New BarOptions()
        Public ReadOnly Property BarAppearance As New BarStateAppearances()
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinkPersistInfoCollection

        ''' <summary>Creates the bar's strip and puts it where the bar docks. A standalone bar with
        ''' no StandaloneBarDockControl has no place and is not shown.</summary>
        Friend Sub Show()
            If _strip IsNot Nothing OrElse Manager Is Nothing OrElse Manager.Form Is Nothing Then Return
            If DockStyle = BarDockStyle.Standalone AndAlso StandaloneBarDockControl Is Nothing Then Return
            If Manager.MainMenu Is Me Then
                _strip = New MenuStrip()
            ElseIf Manager.StatusBar Is Me Then
                _strip = New StatusStrip() With {.SizingGrip = False}
            Else
                _strip = New ToolStrip()
            End If
            _strip.Name = BarName
            _strip.Text = Text
            _strip.GripStyle = If(OptionsBar.DrawDragBorder AndAlso Manager.StatusBar IsNot Me, ToolStripGripStyle.Visible, ToolStripGripStyle.Hidden)
            If OptionsBar.MultiLine Then _strip.LayoutStyle = ToolStripLayoutStyle.Flow
            If BarAppearance.Normal.Options.UseFont Then _strip.Font = BarAppearance.Normal.Font
            FillStrip()
            Dim host As Control = If(DockStyle = BarDockStyle.Standalone, StandaloneBarDockControl, Manager.FindDockControl(DockStyle))
            If host Is Nothing Then
                host = Manager.Form
                _strip.Dock = If(DockStyle = BarDockStyle.Bottom, System.Windows.Forms.DockStyle.Bottom, System.Windows.Forms.DockStyle.Top)
            Else
                _strip.Dock = System.Windows.Forms.DockStyle.Top
            End If
            host.Controls.Add(_strip)
            Dim dockControl = TryCast(host, BarDockControl)
            If dockControl IsNot Nothing Then
                AddHandler _strip.SizeChanged, Sub() dockControl.FitToBars()
                dockControl.FitToBars()
            End If
        End Sub

        Private Sub FillStrip()
            Dim host As New BarViewHost With {.Images = Manager.Images}
            host.Fill(_strip.Items, ItemLinks)
        End Sub
    End Class

    Public Class BarCollection
        Inherits BarCollectionBase(Of Bar)
        Private ReadOnly _manager As BarManager
        Friend Sub New(manager As BarManager)
            _manager = manager
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Bar)
            item.Manager = _manager
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>The strip area on one side of the form (or, standalone, anywhere): it holds the
    ''' bars docked there and takes their height.</summary>
    Public Class BarDockControl
        Inherits Control

        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Property Manager As BarManager

        Friend Sub FitToBars()
            If Dock = DockStyle.None OrElse Dock = DockStyle.Fill Then Return
            Dim total = Controls.Cast(Of Control)().Sum(Function(c) If(Dock = DockStyle.Left OrElse Dock = DockStyle.Right, c.Width, c.Height))
            If Dock = DockStyle.Left OrElse Dock = DockStyle.Right Then Width = total Else Height = total
        End Sub
    End Class

    Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    Public Class BarDockControlCollection
        Inherits BarCollectionBase(Of BarDockControl)
    End Class

    ''' <summary>Owns the bars and items of a form or user control and shows the bars on it.</summary>
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Private _form As Control
        Private _initializing As Boolean
        Private _shown As Boolean

        Public Sub New()
            Bars = New BarCollection(Me)
            Items = New BarItemCollection(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Bars As BarCollection
        Public ReadOnly Property Items As BarItemCollection
        Public ReadOnly Property DockControls As New BarDockControlCollection()
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection()
        ''' <summary>
        ''' No shown member reads MaxItemId, AllowCustomization or AllowQuickCustomization, whereas
        ''' in DevExpress the last two turn on the customization window and the quick-customization
        ''' menu.
        ''' </summary>
        Public Property MaxItemId As Integer
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        Public Property Controller As BarAndDockingController
        Public Property DockManager As Object
        Public Property Images As Object

        ''' <summary>The form or user control the bars are shown on.</summary>
        Public Property Form As Control
            Get
                Return _form
            End Get
            Set(value As Control)
                _form = value
                If value Is Nothing Then Return
                AddHandler value.HandleCreated, Sub() ForceInitialize()
                If Not _initializing AndAlso value.IsHandleCreated Then ForceInitialize()
            End Set
        End Property

        ''' <summary>Shows the bars on the form (once; later link changes show at once).</summary>
        Public Sub ForceInitialize()
            If _shown OrElse _form Is Nothing Then Return
            _shown = True
            For Each b In Bars.OrderByDescending(Function(x) x.DockRow).ThenByDescending(Function(x) x.DockCol)
                b.Show()
            Next
        End Sub

        Friend Function FindDockControl(style As BarDockStyle) As BarDockControl
            Dim side As DockStyle
            Select Case style
                Case BarDockStyle.Left : side = DockStyle.Left
                Case BarDockStyle.Right : side = DockStyle.Right
                Case BarDockStyle.Bottom : side = DockStyle.Bottom
                Case Else : side = DockStyle.Top
            End Select
            Return DockControls.FirstOrDefault(Function(d) Not TypeOf d Is StandaloneBarDockControl AndAlso d.Dock = side)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ForceInitialize()
        End Sub
    End Class

    Public Class DockingAppearances
        Public ReadOnly Property HidePanelButton As New DevExpress.Utils.AppearanceObject()
        Public ReadOnly Property HidePanelButtonActive As New DevExpress.Utils.AppearanceObject()
    End Class

    Public Class BarProperties
        Public Property AllowLinkLighting As Boolean = True
    End Class

    ''' <summary>Shared look settings of bars and dock panels: kept, not drawn.</summary>
    Public Class BarAndDockingController
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property AppearancesDocking As New DockingAppearances()
        Public ReadOnly Property PropertiesBar As New BarProperties()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Alerter
    ''' <summary>The alert window component; the program declares it and calls none of its members.</summary>
    Public Class AlertControl
        Inherits Component
    End Class
End Namespace
