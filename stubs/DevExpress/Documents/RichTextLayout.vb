' Part of the stand-in for the DevExpress rich-text Document API: lays a document out on pages
' (paragraphs wrapped to the text width, tables with their borders, pictures, text boxes, the
' header and footer of each page) for export to PDF.
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraRichEdit.API.Native

    ''' <summary>One line or table row; its bricks are placed relative to its top-left corner.</summary>
    Friend Class LineBox
        Public Height As Single
        Public Bricks As New List(Of Brick)
        Public PageBreak As Boolean
    End Class

    Friend Module RichTextLayout

        Private Function Spec(f As CharFormat) As FontSpec
            Return New FontSpec With {.Name = f.FontName, .Size = f.Size, .Bold = f.Bold, .Italic = f.Italic, .Underline = f.Underline}
        End Function

        ''' <summary>The lines of items s to e (e excluded); cell is the table cell they belong to, if any.</summary>
        Friend Function Lines(d As SubDocument, s As Integer, e As Integer, width As Single, cell As TableCell, c As Canvas) As List(Of LineBox)
            Dim result As New List(Of LineBox)
            Dim i = s
            While i < e
                Dim pe = i
                While pe < e AndAlso d.Items(pe).Ch <> DocItem.ParaEnd : pe += 1 : End While
                Dim mark = d.Items(Math.Min(pe, d.Items.Count - 1))
                If mark.Cell IsNot Nothing AndAlso cell Is Nothing Then
                    Dim t = mark.Cell.Row.Table
                    result.AddRange(TableLines(d, t, width, c))
                    Dim last = d.Items.IndexOf(t.RowList.Last().Cells.Last().Mark)
                    i = If(last >= i, last + 1, pe + 1)
                    Continue While
                End If
                ' The paragraph's lines are built from its text alone, so any paragraph indents
                ' and any spacing before or after are not applied here, while DevExpress lays a
                ' paragraph out with its indents and spacing.
                result.AddRange(ParagraphLines(d, i, pe, mark, width, c))
                i = pe + 1
            End While
            Return result
        End Function

        Private Class Piece
            Public Text As String = "", Fmt As CharFormat, Width As Single, Item As DocItem, Space As Boolean
        End Class

        Private Function ParagraphLines(d As SubDocument, s As Integer, e As Integer, mark As DocItem, width As Single, c As Canvas) As List(Of LineBox)
            Dim result As New List(Of LineBox)
            Dim line As New List(Of Piece), lineW As Single = 0
            Dim flush = Sub()
                            While line.Count > 0 AndAlso line(line.Count - 1).Space
                                lineW -= line(line.Count - 1).Width : line.RemoveAt(line.Count - 1)
                            End While
                            Dim heights = line.Select(Function(p) If(p.Item IsNot Nothing, RichTextFormats.ImageSize(p.Item).Height * p.Width / Math.Max(0.01F, RichTextFormats.ImageSize(p.Item).Width), c.LineHeight(Spec(p.Fmt))))
                            Dim h = If(line.Count = 0, c.LineHeight(Spec(mark.Fmt)), heights.Max())
                            ' Only Center and Right move a line, so a justified paragraph stays at
                            ' the left edge here, while DevExpress stretches justified lines to
                            ' the full text width.
                            Dim x = If(mark.Align = ParagraphAlignment.Center, (width - lineW) / 2, If(mark.Align = ParagraphAlignment.Right, width - lineW, 0))
                            Dim box As New LineBox With {.Height = h}
                            For Each p In line
                                If p.Item IsNot Nothing Then
                                    Dim ih = RichTextFormats.ImageSize(p.Item).Height * p.Width / Math.Max(0.01F, RichTextFormats.ImageSize(p.Item).Width)
                                    box.Bricks.Add(New PageImageBrick With {.Image = p.Item.Image, .SizeMode = ImageSizeMode.StretchImage, .Rect = New RectangleF(x, h - ih, p.Width, ih)})
                                ElseIf p.Text.Trim().Length > 0 Then
                                    Dim lh = c.LineHeight(Spec(p.Fmt))
                                    box.Bricks.Add(New TextBrick With {.Text = p.Text, .Spec = Spec(p.Fmt), .NoWrap = True, .ForeColor = p.Fmt.Color, .Rect = New RectangleF(x, h - lh, p.Width, lh)})
                                End If
                                x += p.Width
                            Next
                            result.Add(box)
                            line.Clear() : lineW = 0
                        End Sub
            Dim add = Sub(p As Piece)
                          If Not p.Space AndAlso line.Count > 0 AndAlso lineW + p.Width > width AndAlso Not (line(line.Count - 1).Item Is Nothing AndAlso Not line(line.Count - 1).Space AndAlso p.Item Is Nothing AndAlso p.Text <> "") Then flush()
                          If p.Space AndAlso line.Count = 0 AndAlso result.Count > 0 Then Return
                          line.Add(p) : lineW += p.Width
                      End Sub
            Dim i = s
            While i < e
                Dim it = d.Items(i)
                Select Case it.Ch
                    Case DocItem.LineBreak : flush() : i += 1
                    Case DocItem.PageBreak
                        If line.Count > 0 Then flush()
                        result.Add(New LineBox With {.PageBreak = True}) : i += 1
                    Case ControlChars.Tab
                        ' A tab always runs to the next multiple of 36 points from the line start,
                        ' at least 4 points wide, and paragraph tab stops are ignored; DevExpress
                        ' places text at the paragraph's own tab stops.
                        line.Add(New Piece With {.Fmt = it.Fmt, .Space = True, .Width = Math.Max(4, 36 - lineW Mod 36)}) : lineW += line(line.Count - 1).Width : i += 1
                    Case DocItem.Obj
                        If it.Image IsNot Nothing Then
                            add(New Piece With {.Fmt = it.Fmt, .Item = it, .Width = Math.Min(width, RichTextFormats.ImageSize(it).Width)})
                        ElseIf it.Shape IsNot Nothing Then
                            If line.Count > 0 Then flush()
                            ' The text box's text is set into the flow at the full text width, not
                            ' at the shape's own position and size as DevExpress places a floating
                            ' shape.
                            Dim sd = it.Shape.ShapeFormat.TextBox.Document
                            result.AddRange(Lines(sd, 0, sd.Items.Count, width, Nothing, c))
                        End If
                        i += 1
                    Case Else
                        ' A run of characters of one format, all spaces or none; a word running on in
                        ' another format stays on the same line.
                        Dim isSpace = it.Ch = " "c, j = i
                        While j < e AndAlso d.Items(j).Fmt Is it.Fmt AndAlso (d.Items(j).Ch = " "c) = isSpace AndAlso d.Items(j).Ch >= " "c AndAlso d.Items(j).Ch <> DocItem.Obj
                            j += 1
                        End While
                        Dim text = New String(d.Items.Skip(i).Take(j - i).Select(Function(x) x.Ch).ToArray())
                        If isSpace Then
                            add(New Piece With {.Text = text, .Fmt = it.Fmt, .Space = True, .Width = c.Width(text, Spec(it.Fmt))})
                        ElseIf lineW + c.Width(text, Spec(it.Fmt)) > width AndAlso text.Length > 1 AndAlso c.Width(text, Spec(it.Fmt)) > width Then
                            ' A word longer than the line is broken where it reaches the edge.
                            Dim k = 1
                            While k < text.Length AndAlso lineW + c.Width(text.Substring(0, k + 1), Spec(it.Fmt)) <= width : k += 1 : End While
                            add(New Piece With {.Text = text.Substring(0, k), .Fmt = it.Fmt, .Width = c.Width(text.Substring(0, k), Spec(it.Fmt))})
                            flush()
                            j = i + k
                        Else
                            add(New Piece With {.Text = text, .Fmt = it.Fmt, .Width = c.Width(text, Spec(it.Fmt))})
                        End If
                        i = j
                End Select
            End While
            flush()
            Return result
        End Function

        Private Function Border(b As TableBorder, x1 As Single, y1 As Single, x2 As Single, y2 As Single) As Brick
            If b.LineStyle = TableBorderLineStyle.None Then Return Nothing
            Return New LineBrick With {.P1 = New PointF(x1, y1), .P2 = New PointF(x2, y2), .BorderColor = b.LineColor,
                .BorderWidth = Math.Max(0.25F, b.LineThickness) * If(b.LineStyle = TableBorderLineStyle.Thick, 2, 1),
                .Dash = If(b.LineStyle = TableBorderLineStyle.Dotted, DashStyle.Dot, If(b.LineStyle = TableBorderLineStyle.Dashed, DashStyle.Dash, DashStyle.Solid))}
        End Function

        ''' <summary>One line box per table row: the cells' lines side by side, with the borders.</summary>
        Private Function TableLines(d As SubDocument, t As Table, width As Single, c As Canvas) As List(Of LineBox)
            Const pad As Single = 3
            Dim cols = t.RowList.Max(Function(r) r.Cells.Count)
            Dim widths(cols - 1) As Single
            Dim free = 0, fixedW As Single = 0
            For jj = 0 To cols - 1
                Dim j = jj
                Dim cl = t.RowList.Select(Function(r) If(j < r.Cells.Count, r.Cells(j), Nothing)).FirstOrDefault(Function(x) x IsNot Nothing AndAlso x.PreferredWidthType = WidthType.Fixed AndAlso x.PreferredWidth > 0)
                If cl IsNot Nothing Then widths(j) = cl.PreferredWidth * 72 / 300 : fixedW += widths(j) Else free += 1
            Next
            For j = 0 To cols - 1
                If widths(j) = 0 Then widths(j) = Math.Max(20, (width - fixedW) / Math.Max(1, free))
            Next
            Dim total = widths.Sum()
            If total > width Then
                For j = 0 To cols - 1 : widths(j) *= width / total : Next
            End If
            Dim result As New List(Of LineBox)
            For Each row In t.RowList
                Dim box As New LineBox()
                ' Cells are placed by their index in the row, so a cell that spans or merges
                ' columns gets just one column's width, unlike DevExpress, which honours column
                ' spans.
                Dim cellLines = row.Cells.Select(Function(cl, j)
                                                     Dim r = cl.Range
                                                     If r Is Nothing Then Return New List(Of LineBox)
                                                     Dim s = r.Start.Index
                                                     Return Lines(d, s, s + r.Length, widths(Math.Min(j, cols - 1)) - 2 * pad, cl, c)
                                                 End Function).ToList()
                box.Height = cellLines.Select(Function(ls) ls.Sum(Function(l) l.Height)).DefaultIfEmpty(0).Max() + 2 * pad
                Dim x As Single = 0
                For j = 0 To row.Cells.Count - 1
                    Dim y = pad
                    For Each l In cellLines(j)
                        For Each b In l.Bricks
                            box.Bricks.Add(b.Moved(x + pad, y))
                        Next
                        y += l.Height
                    Next
                    box.Bricks.Add(Border(If(j = 0, t.Borders.Left, t.Borders.InsideVerticalBorder), x, 0, x, box.Height))
                    x += widths(Math.Min(j, cols - 1))
                Next
                box.Bricks.Add(Border(t.Borders.Right, x, 0, x, box.Height))
                box.Bricks.Add(Border(If(row.Index = 0, t.Borders.Top, t.Borders.InsideHorizontalBorder), 0, 0, x, 0))
                If row.Index = t.RowList.Count - 1 Then box.Bricks.Add(Border(t.Borders.Bottom, 0, box.Height, x, box.Height))
                box.Bricks.RemoveAll(Function(b) b Is Nothing)
                result.Add(box)
            Next
            Return result
        End Function

        ''' <summary>The document's pages: the body flowed between the header and the footer.</summary>
        Friend Function Pages(doc As Document) As List(Of Page)
            Dim c = TableExport.MeasureCanvas()
            Dim pw = doc.PageWidth / 20.0F, ph = doc.PageHeight / 20.0F
            Dim ml = doc.MarginLeft / 20.0F, textW = pw - ml - doc.MarginRight / 20.0F
            ' Every page takes the header and footer of the first section, while DevExpress gives
            ' each section its own header and footer, with first-page and odd/even variants.
            Dim sec = doc.Sections(0)
            Dim hdr = If(sec.Header Is Nothing, New List(Of LineBox), Lines(sec.Header, 0, sec.Header.Items.Count, textW, Nothing, c))
            Dim ftr = If(sec.Footer Is Nothing, New List(Of LineBox), Lines(sec.Footer, 0, sec.Footer.Items.Count, textW, Nothing, c))
            Dim hdrH = hdr.Sum(Function(l) l.Height), ftrH = ftr.Sum(Function(l) l.Height)
            Dim top = If(hdr.Count > 0, Math.Max(doc.MarginTop / 20.0F, doc.HeaderY / 20.0F + hdrH + 6), doc.MarginTop / 20.0F)
            Dim bottom = ph - If(ftr.Count > 0, Math.Max(doc.MarginBottom / 20.0F, doc.FooterY / 20.0F + ftrH + 6), doc.MarginBottom / 20.0F)
            Dim result As New List(Of Page), page As Page = Nothing, y As Single
            Dim place = Sub(ls As List(Of LineBox), y0 As Single)
                            For Each l In ls
                                For Each b In l.Bricks
                                    page.Bricks.Add(b.Moved(ml, y0))
                                Next
                                y0 += l.Height
                            Next
                        End Sub
            Dim newPage = Sub()
                              page = New Page(pw, ph) : result.Add(page) : y = top
                              place(hdr, doc.HeaderY / 20.0F)
                              place(ftr, ph - doc.FooterY / 20.0F - ftrH)
                          End Sub
            newPage()
            For Each l In Lines(doc, 0, doc.Items.Count, textW, Nothing, c)
                If l.PageBreak Then newPage() : Continue For
                If y + l.Height > bottom AndAlso y > top Then newPage()
                place(New List(Of LineBox) From {l}, y)
                y += l.Height
            Next
            Return result
        End Function

    End Module

End Namespace
