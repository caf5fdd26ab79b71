' Stand-in for the DevExpress export engine behind the grid's and the printing links' ExportTo*
' methods: writes a table of shown rows as a real PDF (PDFsharp), HTML, MHT, XLS and XLSX (NPOI),
' RTF, text or CSV file.
Imports System.IO
Imports System.Net
Imports System.Text
Imports PdfSharp.Drawing

Namespace DevExpress.XtraPrinting

    Public Module TableExport

        ''' <summary>Writes the rows under the headers to path in the format named
        ''' ("pdf", "html", "mht", "xls", "xlsx", "rtf", "txt" or "csv").</summary>
        Public Sub Export(format As String, path As String, title As String, headers As IList(Of String), rows As IList(Of String()))
            title = If(title, "")
            Select Case format.ToLowerInvariant().TrimStart("."c)
                Case "pdf"
                    ' The PDF is set in 8-point Arial on A4 with 25-point margins, without the
                    ' grid's appearance colours and fonts, which the DevExpress export carries
                    ' over.
                    PageRenderer.SavePdf(TablePages(title, headers, rows, Nothing, Nothing, 25, Nothing), path)
                Case "html", "htm"
                    ' The HTML and MHT output is a plain bordered table, with none of the cell
                    ' colours or fonts of the grid, which DevExpress exports.
                    File.WriteAllText(path, Html(title, headers, rows), New UTF8Encoding(False))
                Case "mht", "mhtml"
                    File.WriteAllText(path, "MIME-Version: 1.0" & vbCrLf &
                        "Content-Type: multipart/related; boundary=""----=_NextPart_000""; type=""text/html""" & vbCrLf & vbCrLf &
                        "------=_NextPart_000" & vbCrLf & "Content-Type: text/html; charset=""utf-8""" & vbCrLf &
                        "Content-Transfer-Encoding: 8bit" & vbCrLf & "Content-Location: file:///index.html" & vbCrLf & vbCrLf &
                        Html(title, headers, rows) & vbCrLf & "------=_NextPart_000--" & vbCrLf, New UTF8Encoding(False))
                Case "xls", "xlsx"
                    Dim wb As NPOI.SS.UserModel.IWorkbook = If(format.ToLowerInvariant().EndsWith("x"), CType(New NPOI.XSSF.UserModel.XSSFWorkbook(), NPOI.SS.UserModel.IWorkbook), New NPOI.HSSF.UserModel.HSSFWorkbook())
                    Dim sheetName = New String(title.Where(Function(ch) "[]:*?/\".IndexOf(ch) < 0).Take(31).ToArray())
                    Dim sh = wb.CreateSheet(If(sheetName.Trim().Length = 0, "Sheet1", sheetName))
                    Dim bold = wb.CreateCellStyle()
                    Dim f = wb.CreateFont() : f.IsBold = True : bold.SetFont(f)
                    Dim r = sh.CreateRow(0)
                    For i = 0 To headers.Count - 1
                        Dim c = r.CreateCell(i) : c.SetCellValue(headers(i)) : c.CellStyle = bold
                    Next
                    For y = 0 To rows.Count - 1
                        r = sh.CreateRow(y + 1)
                        For i = 0 To rows(y).Length - 1
                            ' Every value goes into the sheet as a text string, so numbers and
                            ' dates are not typed cells here, as they are in DevExpress's
                            ' data-aware export.
                            r.CreateCell(i).SetCellValue(If(rows(y)(i), ""))
                        Next
                    Next
                    Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
                        wb.Write(fs)
                    End Using
                Case "rtf"
                    Dim sb As New StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs18" & vbCrLf)
                    If title.Length > 0 Then sb.Append("{\b\fs24 ").Append(RtfText(title)).Append("}\par" & vbCrLf)
                    Dim all = {headers.ToArray()}.Concat(rows).ToList()
                    For n = 0 To all.Count - 1
                        Dim row = all(n)
                        sb.Append("\trowd\trgaph60")
                        For i = 1 To headers.Count
                            ' All columns are given one equal width, whatever their content,
                            ' unlike the DevExpress RTF export, which follows the grid's column
                            ' widths.
                            sb.Append("\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs\cellx").Append(i * Math.Max(600, 14000 \ Math.Max(1, headers.Count)))
                        Next
                        For i = 0 To headers.Count - 1
                            Dim v = If(i < row.Length, RtfText(row(i)), "")
                            sb.Append("\pard\intbl ").Append(If(n = 0, "{\b " & v & "}", v)).Append("\cell ")
                        Next
                        sb.Append("\row" & vbCrLf)
                    Next
                    sb.Append("\pard\par}")
                    File.WriteAllText(path, sb.ToString(), Encoding.ASCII)
                Case "txt", "text", "csv"
                    Dim csv = format.ToLowerInvariant() = "csv"
                    Dim sb As New StringBuilder()
                    For Each row In {headers.ToArray()}.Concat(rows)
                        sb.AppendLine(String.Join(If(csv, ",", vbTab), row.Select(Function(v) If(csv, CsvField(v), If(v, "").Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")))))
                    Next
                    File.WriteAllText(path, sb.ToString(), New UTF8Encoding(True))
                Case Else
                    Throw New NotSupportedException("Export format not supported: " & format)
            End Select
        End Sub

        Private Function CsvField(v As String) As String
            v = If(v, "")
            If v.IndexOfAny({","c, """"c, ChrW(13), ChrW(10)}) >= 0 Then Return """" & v.Replace("""", """""") & """"
            Return v
        End Function

        Friend Function RtfText(s As String) As String
            Dim sb As New StringBuilder()
            For Each ch In If(s, "")
                Select Case ch
                    Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                    Case ChrW(10) : sb.Append("\line ")
                    Case ChrW(13)
                    Case Else
                        If AscW(ch) > 127 Then sb.Append("\u").Append(CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0))).Append("?") Else sb.Append(ch)
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Function Html(title As String, headers As IList(Of String), rows As IList(Of String())) As String
            Dim sb As New StringBuilder("<!DOCTYPE html>" & vbCrLf & "<html><head><meta charset=""utf-8""><title>")
            sb.Append(WebUtility.HtmlEncode(title)).Append("</title></head><body>" & vbCrLf)
            If title.Length > 0 Then sb.Append("<h3>").Append(WebUtility.HtmlEncode(title)).Append("</h3>" & vbCrLf)
            sb.Append("<table border=""1"" cellspacing=""0"" cellpadding=""3"" style=""border-collapse:collapse;font-family:Arial;font-size:9pt"">" & vbCrLf & "<tr>")
            For Each h In headers
                sb.Append("<th>").Append(WebUtility.HtmlEncode(h)).Append("</th>")
            Next
            sb.Append("</tr>" & vbCrLf)
            For Each row In rows
                sb.Append("<tr>")
                For Each v In row
                    sb.Append("<td>").Append(WebUtility.HtmlEncode(If(v, ""))).Append("</td>")
                Next
                sb.Append("</tr>" & vbCrLf)
            Next
            Return sb.Append("</table>" & vbCrLf & "</body></html>").ToString()
        End Function

        ''' <summary>A canvas that only measures, for laying pages out before they are drawn.</summary>
        Friend Function MeasureCanvas() As Canvas
            PdfFonts.Init()
            Return New PdfCanvas(XGraphics.CreateMeasureContext(New XSize(3000, 3000), XGraphicsUnit.Point, XPageDirection.Downwards), Nothing)
        End Function

        ''' <summary>Lays the table out on pages: the title and the header area on the first page, the
        ''' column headings on each. margin is in points; landscape Nothing picks it by width.</summary>
        Friend Function TablePages(title As String, headers As IList(Of String), rows As IList(Of String()), paper As DevExpress.Drawing.Printing.DXPaperKind?,
                                   landscape As Boolean?, margin As Single, headerArea As BrickGraphics, Optional margins As Printing.Margins = Nothing) As List(Of Page)
            Dim c = MeasureCanvas()
            Dim font As New FontSpec With {.Name = "Arial", .Size = 8}, hfont = font
            hfont.Bold = True
            Dim lh = c.LineHeight(font)
            Dim widths = headers.Select(Function(h, i) Math.Min(220, Math.Max(c.Width(h, hfont), rows.Select(Function(r) If(i < r.Length, c.Width(If(r(i), ""), font), 0)).DefaultIfEmpty(0).Max()) + 8)).ToList()
            Dim natural = widths.Sum()
            Dim ml = margin, mr = margin, mt = margin, mb = margin
            If margins IsNot Nothing Then ml = margins.Left * 0.72F : mr = margins.Right * 0.72F : mt = margins.Top * 0.72F : mb = margins.Bottom * 0.72F
            Dim size = PageRenderer.PaperSize(If(paper, DevExpress.Drawing.Printing.DXPaperKind.A4), False)
            If If(landscape, natural > size.Width - ml - mr) Then size = New SizeF(size.Height, size.Width)
            Dim avail = size.Width - ml - mr
            If natural > avail Then widths = widths.Select(Function(w) w * avail / natural).ToList()
            Dim pages As New List(Of Page), page As Page = Nothing, y As Single = 0
            Dim addRow = Sub(cells As IList(Of String), isHeader As Boolean)
                             Dim f = If(isHeader, hfont, font)
                             Dim h = Enumerable.Range(0, widths.Count).Select(Function(i) PageRenderer.Wrap(If(i < cells.Count, cells(i), ""), f, widths(i) - 4, c).Count).DefaultIfEmpty(1).Max() * lh + 4
                             Dim x = ml
                             For i = 0 To widths.Count - 1
                                 page.Bricks.Add(New TextBrick With {.Text = If(i < cells.Count, If(cells(i), ""), ""), .Spec = f, .Rect = New RectangleF(x, y, widths(i), h),
                                                 .Sides = BorderSide.All, .BorderColor = Color.Gray, .BorderWidth = 0.5F, .BackColor = If(isHeader, Color.Gainsboro, Color.Transparent)})
                                 x += widths(i)
                             Next
                             y += h
                         End Sub
            Dim newPage = Sub()
                              page = New Page(size.Width, size.Height) : pages.Add(page) : y = mt
                              If pages.Count = 1 Then
                                  If headerArea IsNot Nothing Then
                                      For Each b In headerArea.Bricks
                                          b.Rect = New RectangleF(b.Rect.X + ml, b.Rect.Y + mt, b.Rect.Width, b.Rect.Height)
                                          page.Bricks.Add(b)
                                      Next
                                      y += headerArea.Bottom + 6
                                  End If
                                  If title.Length > 0 Then
                                      page.Bricks.Add(New TextBrick With {.Text = title, .Spec = New FontSpec With {.Name = "Arial", .Size = 12, .Bold = True}, .Rect = New RectangleF(ml, y, avail, 20)})
                                      y += 24
                                  End If
                              End If
                              addRow(headers, True)
                          End Sub
            newPage()
            For Each r In rows
                Dim h = Enumerable.Range(0, widths.Count).Select(Function(i) PageRenderer.Wrap(If(i < r.Length, r(i), ""), font, widths(i) - 4, c).Count).DefaultIfEmpty(1).Max() * lh + 4
                If y + h > size.Height - mb Then newPage()
                addRow(r, False)
            Next
            Return pages
        End Function

        ''' <summary>The visible columns and rows of a grid: the DataGridView the component is or holds.</summary>
        Friend Function GridTable(component As Object, ByRef headers As IList(Of String), ByRef rows As IList(Of String())) As Boolean
            Dim grid = TryCast(component, DataGridView)
            Dim ctl = TryCast(component, Control)
            If grid Is Nothing AndAlso ctl IsNot Nothing Then grid = FindGrid(ctl)
            If grid Is Nothing Then Return False
            Dim cols = grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(col) col.Visible).OrderBy(Function(col) col.DisplayIndex).ToList()
            headers = cols.Select(Function(col) col.HeaderText).ToList()
            ' A group row of a grid control is written with its group text, without the drawn expander.
            Dim gv = TryCast(TryCast(grid.Parent, DevExpress.XtraGrid.GridControl)?.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            ' Cells are read as their formatted display text, and a group row becomes a single
            ' cell with its group text.
            rows = grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso r.Visible).
                Select(Function(r) If(gv IsNot Nothing AndAlso TypeOf r.Tag Is Integer AndAlso gv.IsGroupRow(CInt(r.Tag)), {gv.GetGroupRowText(CInt(r.Tag), False)},
                                      cols.Select(Function(col) Convert.ToString(r.Cells(col.Index).FormattedValue)).ToArray())).ToList()
            Return True
        End Function

        Private Function FindGrid(c As Control) As DataGridView
            For Each child As Control In c.Controls
                Dim g = If(TryCast(child, DataGridView), FindGrid(child))
                If g IsNot Nothing Then Return g
            Next
            Return Nothing
        End Function
    End Module

End Namespace
