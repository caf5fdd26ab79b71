' Stand-in for the DevExpress gauges (DevExpress.XtraGauges): a GaugeControl that paints its
' state-indicator gauges as lights, each showing the shape of its current state.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports DevExpress.XtraGauges.Core.Model

Namespace DevExpress.XtraGauges.Core.Base
    Public Structure PointF2D
        Public Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub
        Public Property X As Single
        Public Property Y As Single
    End Structure
End Namespace

Namespace DevExpress.XtraGauges.Core.Model
    Public Enum StateIndicatorShapeType
        [Default] = 0
        ElectricLight1 = 20
        ElectricLight2 = 21
        ElectricLight3 = 22
        ElectricLight4 = 23
    End Enum

    Public Interface IIndicatorState
        Property Name As String
        Property ShapeType As StateIndicatorShapeType
    End Interface

    Public Class IndicatorState
        Implements IIndicatorState
        Public Property Name As String Implements IIndicatorState.Name
        Public Property ShapeType As StateIndicatorShapeType Implements IIndicatorState.ShapeType
    End Class

    ''' <summary>A list that tells its owner when it changes.</summary>
    Public Class GaugeItemCollection(Of T)
        Inherits Collection(Of T)
        Friend Changed As Action
        Public Sub AddRange(items As IEnumerable(Of T))
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed?.Invoke()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGauges.Base
    Public Interface IGauge
        Property Bounds As Rectangle
        Property Name As String
    End Interface
End Namespace

Namespace DevExpress.XtraGauges.Win.Gauges.State

    Public Class StateIndicatorComponent
        Implements ISupportInitialize
        Private m_index As Integer
        Friend Changed As Action
        Public Sub New()
            States.Changed = Sub() Changed?.Invoke()
        End Sub
        Public Property Name As String
        Public Property Center As DevExpress.XtraGauges.Core.Base.PointF2D
        Public Property Size As SizeF = New SizeF(100, 100)
        Public Property Enabled As Boolean = True
        Public ReadOnly Property States As New GaugeItemCollection(Of IIndicatorState)
        Public Property StateIndex As Integer
            Get
                Return m_index
            End Get
            Set(value As Integer)
                m_index = value
                Changed?.Invoke()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class StateIndicatorGauge
        Implements DevExpress.XtraGauges.Base.IGauge, ISupportInitialize
        Friend Changed As Action
        Public Sub New()
            Indicators.Changed = Sub()
                                     For Each i In Indicators
                                         i.Changed = Sub() Changed?.Invoke()
                                     Next
                                     Changed?.Invoke()
                                 End Sub
        End Sub
        Public Property Bounds As Rectangle Implements DevExpress.XtraGauges.Base.IGauge.Bounds
        Public Property Name As String Implements DevExpress.XtraGauges.Base.IGauge.Name
        Public ReadOnly Property Indicators As New GaugeItemCollection(Of StateIndicatorComponent)
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGauges.Win

    Public Class GaugeControl
        Inherits Control
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            Gauges.Changed = Sub()
                                 For Each g In Gauges.OfType(Of Global.DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge)()
                                     g.Changed = AddressOf Invalidate
                                 Next
                                 Invalidate()
                             End Sub
        End Sub
        Public Property AutoLayout As Boolean = True
        Public ReadOnly Property Gauges As New GaugeItemCollection(Of DevExpress.XtraGauges.Base.IGauge)

        ''' <summary>The light colour of a state: off, red, orange, green.</summary>
        Private Shared Function LightColor(s As StateIndicatorShapeType) As Color
            Select Case s
                Case StateIndicatorShapeType.ElectricLight2 : Return Color.Red
                Case StateIndicatorShapeType.ElectricLight3 : Return Color.Orange
                Case StateIndicatorShapeType.ElectricLight4 : Return Color.LimeGreen
                Case Else : Return Color.Gainsboro
            End Select
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For Each g In Gauges.OfType(Of Global.DevExpress.XtraGauges.Win.Gauges.State.StateIndicatorGauge)()
                Dim b = If(AutoLayout OrElse g.Bounds.IsEmpty, ClientRectangle, g.Bounds)
                Dim sx = b.Width / 250.0F, sy = b.Height / 250.0F
                For Each ind In g.Indicators
                    If ind.StateIndex < 0 OrElse ind.StateIndex >= ind.States.Count Then Continue For
                    Dim d = Math.Min(ind.Size.Width * sx, ind.Size.Height * sy)
                    Dim cx = b.X + If(ind.Center.X = 0, 125, ind.Center.X) * sx, cy = b.Y + If(ind.Center.Y = 0, 125, ind.Center.Y) * sy
                    Dim c = LightColor(ind.States(ind.StateIndex).ShapeType)
                    If Not ind.Enabled Then c = ControlPaint.Light(c)
                    Using br As New SolidBrush(c)
                        e.Graphics.FillEllipse(br, cx - d / 2, cy - d / 2, d, d)
                    End Using
                    e.Graphics.DrawEllipse(Pens.DimGray, cx - d / 2, cy - d / 2, d, d)
                Next
            Next
        End Sub
    End Class

End Namespace
