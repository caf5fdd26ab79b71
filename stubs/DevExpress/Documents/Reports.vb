' Stand-in for DevExpress reports (DevExpress.XtraReports.UI and .Parameters): a report of bands
' holding labels, tables and pictures, laid out in hundredths of an inch, its detail band repeated
' for each row of its DataSource, then exported to PDF, previewed or printed.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraPrinting
    Public Enum TextAlignment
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
End Namespace

Namespace DevExpress.XtraReports.Parameters
    Public Class Parameter
        Inherits Component
        Public Property Name As String
        Public Property Description As String
        Public Property Type As Type = GetType(String)
        Public Property Value As Object
        Public Property Visible As Boolean = True
    End Class

    Public Class ParameterCollection
        Inherits Collection(Of Parameter)
        Default Public Overloads ReadOnly Property Item(name As String) As Parameter
            Get
                Return Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraReports.UI

    ''' <summary>Binds a control property ("Text" or "Image") to a data field ("Table.Column" or
    ''' "Parameters.Name").</summary>
    Public Class XRBinding
        Public Sub New(propertyName As String, dataSource As Object, dataMember As String, Optional formatString As String = Nothing)
            Me.PropertyName = propertyName : Me.DataSource = dataSource : Me.DataMember = dataMember : Me.FormatString = formatString
        End Sub
        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String
    End Class

    Public Class XRBindingCollection
        Inherits Collection(Of XRBinding)
        Public Overloads Function Add(propertyName As String, dataSource As Object, dataMember As String, Optional formatString As String = Nothing) As XRBinding
            Dim b As New XRBinding(propertyName, dataSource, dataMember, formatString)
            Add(b)
            Return b
        End Function
    End Class

    Public Class XRControlCollection
        Inherits Collection(Of XRControl)
        Public Sub AddRange(items As IEnumerable(Of XRControl))
            For Each i In items
                Add(i)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As XRControl
            Get
                Return Me.FirstOrDefault(Function(c) c.Name = name)
            End Get
        End Property
    End Class

    Public Class XRControl
        Inherits Component
        Public Property Name As String
        Public Property Text As String = ""
        Public Property LocationF As PointF
        Public Property SizeF As SizeF = New SizeF(100, 23)
        Public Property Font As Font = New Font("Arial", 9.75F)
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Single = 1
        Public Property Borders As BorderSide = BorderSide.None
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property TextFormatString As String
        Public Property Visible As Boolean = True
        Public ReadOnly Property DataBindings As New XRBindingCollection()
        Public ReadOnly Property Controls As New XRControlCollection()

        Public Property WidthF As Single
            Get
                Return SizeF.Width
            End Get
            Set(value As Single)
                SizeF = New SizeF(value, SizeF.Height)
            End Set
        End Property
        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property
        Public Property BoundsF As RectangleF
            Get
                Return New RectangleF(LocationF, SizeF)
            End Get
            Set(value As RectangleF)
                LocationF = value.Location : SizeF = value.Size
            End Set
        End Property

        ''' <summary>The value bound to the property for the row, or Nothing when it is not bound.</summary>
        Friend Function Bound(prop As String, row As Object, report As XtraReport, ByRef value As Object) As Boolean
            Dim b = DataBindings.FirstOrDefault(Function(x) String.Equals(x.PropertyName, prop, StringComparison.OrdinalIgnoreCase))
            If b Is Nothing Then Return False
            value = report.FieldValue(row, b.DataMember)
            If b.FormatString IsNot Nothing AndAlso value IsNot Nothing Then value = String.Format(b.FormatString, value)
            Return True
        End Function

        Friend Function ShownText(row As Object, report As XtraReport) As String
            Dim v As Object = Nothing
            If Not Bound("Text", row, report, v) Then Return Text
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return If(TextFormatString IsNot Nothing, String.Format(TextFormatString, v), v.ToString())
        End Function

        ''' <summary>The height the control takes in points for the row.</summary>
        Friend Overridable Function GrownHeight(row As Object, report As XtraReport) As Single
            Return HeightF * 0.72F
        End Function

        ''' <summary>Adds the bricks of the control, placed at origin (points).</summary>
        Friend Overridable Sub Render(page As Page, origin As PointF, row As Object, report As XtraReport)
            Dim r = New RectangleF(origin.X + LocationF.X * 0.72F, origin.Y + LocationF.Y * 0.72F, WidthF * 0.72F, HeightF * 0.72F)
            RenderText(page, r, row, report, Borders)
            For Each c In Controls
                If c.Visible Then c.Render(page, r.Location, row, report)
            Next
        End Sub

        Friend Sub RenderText(page As Page, r As RectangleF, row As Object, report As XtraReport, sides As BorderSide)
            Dim a = CInt(TextAlignment)
            page.Bricks.Add(New TextBrick With {.Rect = r, .Text = ShownText(row, report), .Font = Font, .ForeColor = ForeColor, .BackColor = BackColor,
                .BorderColor = BorderColor, .BorderWidth = BorderWidth * 0.72F, .Sides = sides,
                .HorzAlignment = {DevExpress.Utils.HorzAlignment.Near, DevExpress.Utils.HorzAlignment.Center, DevExpress.Utils.HorzAlignment.Far}(a Mod 3),
                .VertAlignment = {DevExpress.Utils.VertAlignment.Top, DevExpress.Utils.VertAlignment.Center, DevExpress.Utils.VertAlignment.Bottom}(a \ 3)})
        End Sub
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class XRPictureBox
        Inherits XRControl
        Public Property Image As Image
        Public Property Sizing As ImageSizeMode = ImageSizeMode.Normal

        Friend Overrides Sub Render(page As Page, origin As PointF, row As Object, report As XtraReport)
            Dim img = Image, v As Object = Nothing
            If Bound("Image", row, report, v) Then
                img = TryCast(v, Image)
                If TypeOf v Is Byte() Then img = System.Drawing.Image.FromStream(New IO.MemoryStream(DirectCast(v, Byte())))
            End If
            page.Bricks.Add(New PageImageBrick With {.Image = img, .SizeMode = Sizing, .Sides = Borders, .BorderColor = BorderColor, .BackColor = BackColor,
                .Rect = New RectangleF(origin.X + LocationF.X * 0.72F, origin.Y + LocationF.Y * 0.72F, WidthF * 0.72F, HeightF * 0.72F)})
        End Sub
    End Class

    Public Class XRTableCell
        Inherits XRLabel
        Public Sub New()
            SizeF = SizeF.Empty
        End Sub
    End Class

    Public Class XRTableRow
        Inherits XRControl
        Public Sub New()
            SizeF = SizeF.Empty
        End Sub
        Public ReadOnly Property Cells As New Collection(Of XRTableCell)
    End Class

    ''' <summary>Rows share the table height unless they have their own, and grow to the lines their
    ''' cells' text wraps to; cells without a width share what the others leave.</summary>
    Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As New Collection(Of XRTableRow)

        ''' <summary>The widths of the row's cells in points.</summary>
        Private Function CellWidths(tr As XRTableRow) As List(Of Single)
            Dim fixedW = tr.Cells.Where(Function(c) c.WidthF > 0).Sum(Function(c) c.WidthF)
            Dim free = tr.Cells.Where(Function(c) c.WidthF <= 0).Count()
            Return tr.Cells.Select(Function(c) If(c.WidthF > 0, c.WidthF, Math.Max(0, WidthF - fixedW) / Math.Max(1, free)) * 0.72F).ToList()
        End Function

        Private Function RowHeight(tr As XRTableRow, row As Object, report As XtraReport) As Single
            Dim h = If(tr.HeightF > 0, tr.HeightF, HeightF / Math.Max(1, Rows.Count)) * 0.72F
            Dim ws = CellWidths(tr)
            For i = 0 To tr.Cells.Count - 1
                h = Math.Max(h, PageRenderer.TextHeight(tr.Cells(i).ShownText(row, report), tr.Cells(i).Font, ws(i)))
            Next
            Return h
        End Function

        Friend Overrides Function GrownHeight(row As Object, report As XtraReport) As Single
            Return Rows.Sum(Function(tr) RowHeight(tr, row, report))
        End Function

        Friend Overrides Sub Render(page As Page, origin As PointF, row As Object, report As XtraReport)
            Dim y = origin.Y + LocationF.Y * 0.72F
            For Each tr In Rows
                Dim h = RowHeight(tr, row, report), ws = CellWidths(tr)
                Dim x = origin.X + LocationF.X * 0.72F
                For i = 0 To tr.Cells.Count - 1
                    tr.Cells(i).RenderText(page, New RectangleF(x, y, ws(i), h), row, report, tr.Cells(i).Borders Or Borders)
                    x += ws(i)
                Next
                y += h
            Next
        End Sub
    End Class

    Public MustInherit Class Band
        Inherits Component
        Public Property Name As String
        Public Property HeightF As Single = 100
        Public Property Visible As Boolean = True
        Public ReadOnly Property Controls As New XRControlCollection()
        Public Property Height As Integer
            Get
                Return CInt(HeightF)
            End Get
            Set(value As Integer)
                HeightF = value
            End Set
        End Property
    End Class

    Public Class DetailBand
        Inherits Band
    End Class
    Public Class PageHeaderBand
        Inherits Band
    End Class
    Public Class PageFooterBand
        Inherits Band
    End Class
    Public Class ReportHeaderBand
        Inherits Band
    End Class
    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class BandCollection
        Inherits Collection(Of Band)
        Public Sub AddRange(items As IEnumerable(Of Band))
            For Each i In items
                Add(i)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As Band
            Get
                Return Me.FirstOrDefault(Function(b) b.Name = name)
            End Get
        End Property
    End Class

    Public Class XtraReport
        Inherits Component

        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property Landscape As Boolean
        Public Property PaperKind As DevExpress.Drawing.Printing.DXPaperKind = DevExpress.Drawing.Printing.DXPaperKind.Letter
        ''' <summary>In hundredths of an inch.</summary>
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public ReadOnly Property Bands As New BandCollection()
        Public ReadOnly Property Parameters As New DevExpress.XtraReports.Parameters.ParameterCollection()
        ''' <summary>The pages built by CreateDocument, or added from other reports.</summary>
        Public ReadOnly Property Pages As New List(Of Page)

        Public Property PaperName As String
            Get
                Return PaperKind.ToString()
            End Get
            Set(value As String)
                Dim k As DevExpress.Drawing.Printing.DXPaperKind
                If [Enum].TryParse(value, True, k) Then PaperKind = k
            End Set
        End Property

        ''' <summary>The paper size in hundredths of an inch.</summary>
        Public ReadOnly Property PageSize As Size
            Get
                Dim s = PageRenderer.PaperSize(PaperKind, Landscape)
                Return New Size(CInt(Math.Round(s.Width / 0.72F)), CInt(Math.Round(s.Height / 0.72F)))
            End Get
        End Property

        Friend Function FieldValue(row As Object, member As String) As Object
            If String.IsNullOrEmpty(member) Then Return Nothing
            If member.StartsWith("Parameters.", StringComparison.OrdinalIgnoreCase) Then Return Parameters(member.Substring(11))?.Value
            Dim field = If(member.Contains("."), member.Substring(member.LastIndexOf("."c) + 1), member)
            If TypeOf row Is DataRowView Then row = DirectCast(row, DataRowView).Row
            If TypeOf row Is DataRow Then
                Dim dr = DirectCast(row, DataRow)
                If dr.Table.Columns.Contains(member) Then Return dr(member)
                Return If(dr.Table.Columns.Contains(field), dr(field), Nothing)
            End If
            Return row?.GetType().GetProperty(field)?.GetValue(row)
        End Function

        Private Function DataRows() As IList
            Dim src = DataSource
            If TypeOf src Is DataSet Then
                Dim ds = DirectCast(src, DataSet)
                src = If(Not String.IsNullOrEmpty(DataMember) AndAlso ds.Tables.Contains(DataMember), ds.Tables(DataMember), If(ds.Tables.Count > 0, ds.Tables(0), Nothing))
            End If
            If TypeOf src Is DataTable Then Return DirectCast(src, DataTable).Rows.Cast(Of DataRow)().ToList()
            If TypeOf src Is IEnumerable AndAlso Not TypeOf src Is String Then Return DirectCast(src, IEnumerable).Cast(Of Object)().ToList()
            Return New Object() {Nothing}
        End Function

        ''' <summary>Lays the bands out on pages: page header and footer on each page, report header
        ''' and footer once, the detail band once per data row.</summary>
        Public Sub CreateDocument()
            Pages.Clear()
            Dim size = PageRenderer.PaperSize(PaperKind, Landscape)
            Dim left = Margins.Left * 0.72F, top = Margins.Top * 0.72F
            Dim pageFooter = Bands.OfType(Of PageFooterBand)().Where(Function(b) b.Visible).ToList()
            Dim limit = size.Height - Margins.Bottom * 0.72F - pageFooter.Sum(Function(b) b.HeightF) * 0.72F
            Dim page As Page = Nothing, y As Single
            Dim place As Action(Of Band, Object) = Nothing
            Dim newPage = Sub()
                              If page IsNot Nothing Then
                                  Dim fy = limit
                                  For Each b In pageFooter
                                      For Each c In b.Controls
                                          If c.Visible Then c.Render(page, New PointF(left, fy), Nothing, Me)
                                      Next
                                      fy += b.HeightF * 0.72F
                                  Next
                              End If
                              page = New Page(size.Width, size.Height) : Pages.Add(page) : y = top
                          End Sub
            place = Sub(b As Band, row As Object)
                        If Not b.Visible Then Return
                        Dim h = b.Controls.Where(Function(c) c.Visible).Select(Function(c) c.LocationF.Y * 0.72F + c.GrownHeight(row, Me)).DefaultIfEmpty(0).Max()
                        h = Math.Max(h, b.HeightF * 0.72F)
                        If y + h > limit AndAlso y > top Then
                            newPage()
                            For Each ph In Bands.OfType(Of PageHeaderBand)()
                                place(ph, Nothing)
                            Next
                        End If
                        For Each c In b.Controls
                            If c.Visible Then c.Render(page, New PointF(left, y), row, Me)
                        Next
                        y += h
                    End Sub
            newPage()
            For Each b In Bands.OfType(Of PageHeaderBand)() : place(b, Nothing) : Next
            For Each b In Bands.OfType(Of ReportHeaderBand)() : place(b, Nothing) : Next
            For Each row In DataRows()
                For Each b In Bands.OfType(Of DetailBand)() : place(b, row) : Next
            Next
            For Each b In Bands.OfType(Of ReportFooterBand)() : place(b, Nothing) : Next
            newPage()
            Pages.RemoveAt(Pages.Count - 1)
        End Sub

        Private Sub EnsureDocument()
            If Pages.Count = 0 Then CreateDocument()
        End Sub

        Public Sub ExportToPdf(path As String, Optional options As PdfExportOptions = Nothing)
            EnsureDocument()
            PageRenderer.SavePdf(Pages, path, options)
        End Sub

        Public Sub Print(Optional printerName As String = Nothing)
            EnsureDocument()
            Dim pd = PageRenderer.MakePrintDocument(Pages)
            If Not String.IsNullOrEmpty(printerName) Then pd.PrinterSettings.PrinterName = printerName
            pd.Print()
        End Sub

        Public Sub ShowPreview()
            EnsureDocument()
            PageRenderer.PreviewForm(Pages).Show()
        End Sub

        Public Sub ShowPreviewDialog()
            EnsureDocument()
            Using f = PageRenderer.PreviewForm(Pages)
                f.ShowDialog()
            End Using
        End Sub
    End Class

    ''' <summary>Previews or prints a report.</summary>
    Public Class ReportPrintTool
        Implements IDisposable
        Public Sub New(report As XtraReport)
            Me.Report = report
        End Sub
        Public ReadOnly Property Report As XtraReport
        Public Sub ShowPreview()
            Report.ShowPreview()
        End Sub
        Public Sub ShowPreviewDialog()
            Report.ShowPreviewDialog()
        End Sub
        Public Sub Print(Optional printerName As String = Nothing)
            Report.Print(printerName)
        End Sub
        ''' <summary>Asks for a printer, then prints; False when the user cancels.</summary>
        Public Function PrintDialog() As Boolean?
            Using dlg As New System.Windows.Forms.PrintDialog With {.UseEXDialog = True}
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                Report.Print(dlg.PrinterSettings.PrinterName)
                Return True
            End Using
        End Function
        ''' <summary>
        ''' This Dispose has an empty body in this stub, so disposing the tool releases nothing,
        ''' unlike the DevExpress ReportPrintTool, whose Dispose releases the resources the tool
        ''' holds.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
