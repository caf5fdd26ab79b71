' Part of the stand-in for the DevExpress rich-text Document API: reads and writes the document
' model as RTF (text, character and paragraph formats, tables, pictures, headers, footers and text
' boxes) and as HTML.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace DevExpress.XtraRichEdit.API.Native

    Friend Module RichTextFormats

        Private Class GroupState
            Public Fmt As CharFormat
            Public Align As ParagraphAlignment
            Public InTable As Boolean
            Public Dest As SubDocument
            Public Kind As String = ""
            Public Uc As Integer = 1
            Public Function Copy() As GroupState
                Return DirectCast(MemberwiseClone(), GroupState)
            End Function
        End Class

        Private Class TableBuild
            Public Table As Table, Row As TableRow
            Public Pending As New List(Of DocItem)
            Public CellX As New List(Of Integer)
            Public Bordered As Boolean
        End Class

        ''' <summary>
        ''' Destinations listed here are dropped whole: style sheets, list tables, field
        ''' instructions, first-page and left-page headers and footers, and footnotes. The
        ''' DevExpress RTF importer keeps styles, numbered lists, fields, footnotes and the
        ''' alternate headers and footers as document content.
        ''' </summary>
        Private ReadOnly SkipWords As New HashSet(Of String) From {"stylesheet", "info", "listtable", "listoverridetable", "revtbl", "rsidtbl", "generator",
            "nonshppict", "shprslt", "headerl", "headerf", "footerl", "footerf", "xmlnstbl", "ftnsep", "ftnsepc", "aftnsep", "aftnsepc", "footnote", "sp", "pgdsctbl", "fldinst"}

        Private Function CodePage(cp As Integer) As Encoding
            Try
                Return Encoding.GetEncoding(cp)
            Catch
                Return Encoding.GetEncoding(28591)
            End Try
        End Function

        ''' <summary>Replaces the document's content with the RTF text.</summary>
        Friend Sub ReadRtf(rtf As String, doc As Document)
            doc.Clear()
            Dim fonts As New Dictionary(Of Integer, String), colors As New List(Of Color)
            Dim tables As New Dictionary(Of SubDocument, TableBuild)
            Dim enc = CodePage(1252)
            Dim deff = 0
            Dim st As New GroupState With {.Fmt = doc.DefaultFormat.Clone(), .Dest = doc}
            Dim stack As New Stack(Of GroupState)
            Dim destText As New StringBuilder(), fontNum = 0
            Dim pict As New StringBuilder(), pictSize As SizeF, pictScale As New SizeF(100, 100)
            Dim red = 0, green = 0, blue = 0
            Dim skipChars = 0, i = 0
            Dim bytes As New List(Of Byte)
            Dim Flush As Action = Nothing, AddItem As Action(Of DocItem) = Nothing

            Dim tb = Function(d As SubDocument) As TableBuild
                         If Not tables.ContainsKey(d) Then tables(d) = New TableBuild()
                         Return tables(d)
                     End Function
            AddItem = Sub(it As DocItem)
                          If st.Dest Is Nothing Then Return
                          st.Dest.Items.Add(it)
                      End Sub
            Dim AddChar = Sub(ch As Char)
                              If skipChars > 0 Then skipChars -= 1 : Return
                              If st.Kind = "fonttbl" Then
                                  If ch = ";"c Then fonts(fontNum) = destText.ToString().Trim() : destText.Clear() Else destText.Append(ch)
                              ElseIf st.Kind = "colortbl" Then
                                  If ch = ";"c Then colors.Add(Color.FromArgb(red, green, blue)) : red = 0 : green = 0 : blue = 0
                              ElseIf st.Kind = "pict" Then
                                  If Uri.IsHexDigit(ch) Then pict.Append(ch)
                              ElseIf st.Kind = "" Then
                                  AddItem(New DocItem With {.Ch = ch, .Fmt = st.Fmt})
                              End If
                          End Sub
            Flush = Sub()
                        If bytes.Count > 0 Then
                            Dim s = enc.GetString(bytes.ToArray())
                            bytes.Clear()
                            For Each ch In s
                                AddChar(ch)
                            Next
                        End If
                    End Sub
            Dim AddMark = Sub(isCell As Boolean)
                              If st.Dest Is Nothing OrElse st.Kind <> "" Then Return
                              Dim m As New DocItem With {.Ch = DocItem.ParaEnd, .Fmt = st.Fmt, .Align = st.Align}
                              Dim t = tb(st.Dest)
                              If isCell Then
                                  If t.Table Is Nothing Then
                                      t.Table = New Table(st.Dest)
                                      t.Table.Borders.SetAll(If(t.Bordered, TableBorderLineStyle.Single, TableBorderLineStyle.None))
                                  End If
                                  If t.Row Is Nothing Then t.Row = t.Table.AddRow()
                                  Dim cell = t.Row.AddCell()
                                  m = cell.Mark : m.Fmt = st.Fmt : m.Align = st.Align
                                  For Each p In t.Pending
                                      p.Cell = cell
                                  Next
                                  t.Pending.Clear()
                              ElseIf st.InTable Then
                                  t.Pending.Add(m)
                              Else
                                  t.Table = Nothing : t.Row = Nothing
                              End If
                              AddItem(m)
                          End Sub

            While i < rtf.Length
                Dim c = rtf(i)
                If c <> "\"c OrElse i + 1 >= rtf.Length OrElse rtf(i + 1) <> "'"c Then Flush()
                Select Case c
                    Case "{"c
                        stack.Push(st) : st = st.Copy() : i += 1
                    Case "}"c
                        If st.Kind = "pict" AndAlso (stack.Count = 0 OrElse stack.Peek().Kind <> "pict") Then
                            Try
                                Dim data = Enumerable.Range(0, pict.Length \ 2).Select(Function(k) Convert.ToByte(pict.ToString(k * 2, 2), 16)).ToArray()
                                Dim img = Image.FromStream(New MemoryStream(data))
                                Dim sz = If(pictSize.Width > 0, pictSize, DevExpress.XtraPrinting.PageRenderer.PointSize(img))
                                Dim parent = stack.Peek()
                                If parent.Dest IsNot Nothing AndAlso parent.Kind = "" Then parent.Dest.Items.Add(New DocItem With {.Ch = DocItem.Obj, .Fmt = parent.Fmt, .Image = img,
                                    .ImageSize = New SizeF(sz.Width * pictScale.Width / 100, sz.Height * pictScale.Height / 100)})
                            Catch
                            End Try
                            pict.Clear() : pictSize = SizeF.Empty : pictScale = New SizeF(100, 100)
                        End If
                        If st.Kind = "fonttbl" AndAlso destText.Length > 0 Then fonts(fontNum) = destText.ToString().Trim().TrimEnd(";"c) : destText.Clear()
                        Dim was = st.Kind
                        st = If(stack.Count > 0, stack.Pop(), st) : i += 1
                        If was = "fonttbl" AndAlso st.Kind = "" AndAlso fonts.ContainsKey(deff) Then st.Fmt = st.Fmt.Clone() : st.Fmt.FontName = fonts(deff)
                        skipChars = 0
                    Case "\"c
                        i += 1
                        If i >= rtf.Length Then Exit While
                        Dim n = rtf(i)
                        If Char.IsLetter(n) Then
                            Dim s = i
                            While i < rtf.Length AndAlso Char.IsLetter(rtf(i)) : i += 1 : End While
                            Dim word = rtf.Substring(s, i - s)
                            Dim ps = i
                            If i < rtf.Length AndAlso rtf(i) = "-"c Then i += 1
                            While i < rtf.Length AndAlso Char.IsDigit(rtf(i)) : i += 1 : End While
                            Dim hasArg = i > ps AndAlso (i - ps > 1 OrElse rtf(ps) <> "-"c)
                            Dim arg = If(hasArg, CInt(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, CLng(rtf.Substring(ps, i - ps))))), 1)
                            If i < rtf.Length AndAlso rtf(i) = " "c Then i += 1
                            If skipChars > 0 AndAlso word <> "u" Then skipChars -= 1 : Continue While
                            Dim fmt = Sub(change As Action(Of CharFormat))
                                          st.Fmt = st.Fmt.Clone() : change(st.Fmt)
                                      End Sub
                            ' Only the control words below have an effect here. Paragraph indents
                            ' and spacing, line spacing, strikeout, highlighting and the like fall
                            ' through and are ignored, so paragraphs keep only their alignment.
                            ' DevExpress reads these into paragraph and character properties.
                            Select Case word
                                Case "fonttbl" : st.Kind = "fonttbl"
                                Case "colortbl" : st.Kind = "colortbl"
                                Case "pict" : st.Kind = "pict"
                                Case "ansicpg" : enc = CodePage(arg)
                                Case "deff" : deff = arg
                                Case "f"
                                    If st.Kind = "fonttbl" Then
                                        fontNum = arg
                                    ElseIf fonts.ContainsKey(arg) Then
                                        fmt(Sub(f) f.FontName = fonts(arg))
                                    End If
                                Case "red" : red = arg
                                Case "green" : green = arg
                                Case "blue" : blue = arg
                                ' Every header or footer goes into Sections(0), and section breaks
                                ' are never read, so later sections overwrite the first one's
                                ' header and footer. DevExpress creates one section per section
                                ' break, each with its own headers and footers.
                                Case "header", "headerr" : st.Dest = doc.Sections(0).BeginUpdateHeader() : st.Dest.Items.Clear() : st.Kind = ""
                                Case "footer", "footerr" : st.Dest = doc.Sections(0).BeginUpdateFooter() : st.Dest.Items.Clear() : st.Kind = ""
                                Case "shptxt"
                                    Dim shp As New Shape()
                                    Dim outer = stack.Reverse().LastOrDefault(Function(g) g.Dest IsNot Nothing AndAlso g.Kind = "")
                                    If outer IsNot Nothing Then outer.Dest.Items.Add(New DocItem With {.Ch = DocItem.Obj, .Fmt = outer.Fmt, .Shape = shp})
                                    st.Dest = shp.ShapeFormat.TextBox.Document : st.Dest.Items.Clear() : st.Kind = "" : st.InTable = False
                                Case "shpinst" : st.Kind = ""
                                Case "pngblip", "jpegblip", "emfblip", "wmetafile", "dibitmap", "wbitmap"
                                Case "picwgoal" : pictSize.Width = arg / 20.0F
                                Case "pichgoal" : pictSize.Height = arg / 20.0F
                                Case "picscalex" : pictScale.Width = arg
                                Case "picscaley" : pictScale.Height = arg
                                Case "bin" : i += arg
                                Case "par" : AddMark(False)
                                Case "cell" : AddMark(True)
                                Case "row"
                                    Dim t = tb(st.Dest)
                                    If t.Row IsNot Nothing Then
                                        Dim prev = 0
                                        For k = 0 To Math.Min(t.CellX.Count, t.Row.Cells.Count) - 1
                                            t.Row.Cells(k).PreferredWidthType = WidthType.Fixed
                                            t.Row.Cells(k).PreferredWidth = (t.CellX(k) - prev) * 300.0F / 1440
                                            prev = t.CellX(k)
                                        Next
                                    End If
                                    t.Row = Nothing
                                Case "trowd" : tb(st.Dest).CellX.Clear()
                                Case "cellx" : tb(st.Dest).CellX.Add(arg)
                                ' Any border keyword anywhere in the row definitions turns on
                                ' single borders for the whole table. DevExpress keeps the style,
                                ' width and colour of each cell's own borders.
                                Case "brdrs", "brdrth", "brdrdb", "brdrdot", "brdrdash", "brdrsh" : tb(st.Dest).Bordered = True
                                Case "intbl" : st.InTable = True
                                Case "pard" : st.Align = ParagraphAlignment.Left : st.InTable = False
                                Case "plain"
                                    st.Fmt = doc.DefaultFormat.Clone()
                                    If fonts.ContainsKey(deff) Then st.Fmt.FontName = fonts(deff)
                                Case "b" : fmt(Sub(f) f.Bold = arg <> 0)
                                Case "i" : fmt(Sub(f) f.Italic = arg <> 0)
                                Case "ul" : fmt(Sub(f) f.Underline = arg <> 0)
                                Case "ulnone" : fmt(Sub(f) f.Underline = False)
                                Case "fs" : fmt(Sub(f) f.Size = arg / 2.0F)
                                Case "cf" : fmt(Sub(f) f.Color = If(arg > 0 AndAlso arg < colors.Count, colors(arg), Color.Black))
                                Case "ql" : st.Align = ParagraphAlignment.Left
                                Case "qc" : st.Align = ParagraphAlignment.Center
                                Case "qr" : st.Align = ParagraphAlignment.Right
                                Case "qj" : st.Align = ParagraphAlignment.Justify
                                Case "tab" : AddChar(ControlChars.Tab)
                                Case "line" : AddChar(DocItem.LineBreak)
                                Case "page" : AddChar(DocItem.PageBreak)
                                Case "emdash" : AddChar(ChrW(&H2014))
                                Case "endash" : AddChar(ChrW(&H2013))
                                Case "bullet" : AddChar(ChrW(&H2022))
                                Case "lquote" : AddChar(ChrW(&H2018))
                                Case "rquote" : AddChar(ChrW(&H2019))
                                Case "ldblquote" : AddChar(ChrW(&H201C))
                                Case "rdblquote" : AddChar(ChrW(&H201D))
                                Case "uc" : st.Uc = arg
                                Case "u"
                                    skipChars = 0
                                    AddChar(ChrW(If(arg < 0, arg + 65536, arg)))
                                    skipChars = st.Uc
                                Case "paperw" : doc.PageWidth = arg
                                Case "paperh" : doc.PageHeight = arg
                                Case "margl" : doc.MarginLeft = arg
                                Case "margr" : doc.MarginRight = arg
                                Case "margt" : doc.MarginTop = arg
                                Case "margb" : doc.MarginBottom = arg
                                Case "headery" : doc.HeaderY = arg
                                Case "footery" : doc.FooterY = arg
                                Case Else
                                    If SkipWords.Contains(word) Then st.Dest = Nothing : st.Kind = "skip"
                            End Select
                        Else
                            i += 1
                            Select Case n
                                Case "'"c
                                    If skipChars > 0 Then
                                        skipChars -= 1
                                    Else
                                        bytes.Add(Convert.ToByte(rtf.Substring(i, 2), 16))
                                    End If
                                    i += 2
                                Case "*"c
                                    Dim m = Regex.Match(rtf.Substring(i, Math.Min(20, rtf.Length - i)), "^\\([a-z]+)")
                                    If Not m.Success OrElse (m.Groups(1).Value <> "shpinst" AndAlso m.Groups(1).Value <> "shppict") Then st.Dest = Nothing : st.Kind = "skip"
                                Case "~"c : AddChar(ChrW(160))
                                Case "_"c : AddChar("-"c)
                                Case "-"c
                                Case ControlChars.Cr, ControlChars.Lf : AddMark(False)
                                Case Else : AddChar(n)
                            End Select
                        End If
                    Case ControlChars.Cr, ControlChars.Lf
                        i += 1
                    Case Else
                        If st.Kind = "" AndAlso skipChars = 0 AndAlso AscW(c) < 256 AndAlso AscW(c) > 127 Then bytes.Add(CByte(AscW(c))) Else AddChar(c)
                        i += 1
                End Select
            End While
            Flush()
            For Each d In New SubDocument() {doc, doc.Sections(0).Header, doc.Sections(0).Footer}.Concat(doc.Items.Where(Function(x) x.Shape IsNot Nothing).Select(Function(x) x.Shape.ShapeFormat.TextBox.Document))
                If d IsNot Nothing AndAlso (d.Items.Count = 0 OrElse d.Items(d.Items.Count - 1).Ch <> DocItem.ParaEnd OrElse d.Items(d.Items.Count - 1).Cell IsNot Nothing) Then
                    d.Items.Add(New DocItem With {.Ch = DocItem.ParaEnd, .Fmt = If(d.Items.Count > 0, d.Items(d.Items.Count - 1).Fmt, d.DefaultFormat)})
                End If
            Next
        End Sub

        Private Function Hex(c As Color) As String
            Return $"#{c.R:X2}{c.G:X2}{c.B:X2}"
        End Function

        Private Function Png(img As Image) As Byte()
            Using ms As New MemoryStream()
                img.Save(ms, Imaging.ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Function

        Friend Function ImageSize(it As DocItem) As SizeF
            If it.ImageSize.Width > 0 Then Return it.ImageSize
            Return DevExpress.XtraPrinting.PageRenderer.PointSize(it.Image)
        End Function

        ''' <summary>Writes the document as RTF.</summary>
        Friend Function WriteRtf(doc As Document) As String
            Dim fonts As New List(Of String), colors As New List(Of Color) From {Color.Black}
            Dim body As New StringBuilder()
            Dim writeSub As Action(Of SubDocument) =
                Sub(d As SubDocument)
                    Dim paraStart = True, cur As CharFormat = Nothing, lastRow As TableRow = Nothing
                    For Each it In d.Items
                        If paraStart Then
                            Dim m = d.MarkOf(d.Items.IndexOf(it))
                            If cur IsNot Nothing Then body.Append("}") : cur = Nothing
                            If m.Cell IsNot Nothing AndAlso m.Cell.Row IsNot lastRow Then
                                lastRow = m.Cell.Row
                                body.Append("\trowd\trgaph108")
                                Dim x = 0
                                For Each c In lastRow.Cells
                                    x += CInt(If(c.PreferredWidth > 0, c.PreferredWidth * 1440 / 300, 8640 / lastRow.Cells.Count))
                                    If lastRow.Table.Borders.Top.LineStyle <> TableBorderLineStyle.None Then body.Append("\clbrdrt\brdrs\clbrdrl\brdrs\clbrdrb\brdrs\clbrdrr\brdrs")
                                    body.Append("\cellx").Append(x)
                                Next
                            End If
                            body.Append("\pard").Append({"\ql", "\qr", "\qc", "\qj"}(CInt(m.Align))).Append(If(m.Cell IsNot Nothing, "\intbl ", " "))
                            paraStart = False
                        End If
                        If it.Ch = DocItem.ParaEnd Then
                            If cur IsNot Nothing Then body.Append("}") : cur = Nothing
                            If it.Cell IsNot Nothing AndAlso it Is it.Cell.Mark Then
                                body.Append("\cell ")
                                If it.Cell.Index = it.Cell.Row.Cells.Count - 1 Then body.Append("\row ")
                            Else
                                body.Append("\par" & vbCrLf)
                            End If
                            paraStart = True
                            Continue For
                        End If
                        If Not it.Fmt.Same(cur) Then
                            If cur IsNot Nothing Then body.Append("}")
                            cur = it.Fmt
                            If Not fonts.Contains(cur.FontName) Then fonts.Add(cur.FontName)
                            If Not colors.Contains(cur.Color) Then colors.Add(cur.Color)
                            body.Append("{\f").Append(fonts.IndexOf(cur.FontName)).Append("\fs").Append(CInt(cur.Size * 2)).Append(If(cur.Bold, "\b", "")).Append(If(cur.Italic, "\i", "")).
                                Append(If(cur.Underline, "\ul", "")).Append("\cf").Append(colors.IndexOf(cur.Color)).Append(" ")
                        End If
                        Select Case it.Ch
                            Case DocItem.LineBreak : body.Append("\line ")
                            Case DocItem.PageBreak : body.Append("\page ")
                            Case ControlChars.Tab : body.Append("\tab ")
                            Case DocItem.Obj
                                If it.Image IsNot Nothing Then
                                    Dim sz = ImageSize(it)
                                    body.Append("{\pict\pngblip\picw").Append(it.Image.Width).Append("\pich").Append(it.Image.Height).Append("\picwgoal").Append(CInt(sz.Width * 20)).Append("\pichgoal").Append(CInt(sz.Height * 20)).Append(" ")
                                    body.Append(BitConverter.ToString(Png(it.Image)).Replace("-", "")).Append("}")
                                End If
                            Case Else : body.Append(DevExpress.XtraPrinting.TableExport.RtfText(it.Ch))
                        End Select
                    Next
                    If cur IsNot Nothing Then body.Append("}")
                End Sub
            Dim sec = doc.Sections(0)
            If sec.Header IsNot Nothing Then body.Append("{\header ") : writeSub(sec.Header) : body.Append("}" & vbCrLf)
            If sec.Footer IsNot Nothing Then body.Append("{\footer ") : writeSub(sec.Footer) : body.Append("}" & vbCrLf)
            writeSub(doc)
            ' The writer always emits one section, code page 1252 and font 0 as default, and never
            ' writes header and footer offsets even though ReadRtf reads them. DevExpress also
            ' exports section, style and list information.
            Dim sb As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl")
            For k = 0 To fonts.Count - 1
                sb.Append("{\f").Append(k).Append(" ").Append(fonts(k)).Append(";}")
            Next
            sb.Append("}{\colortbl")
            For Each c In colors
                sb.Append("\red").Append(c.R).Append("\green").Append(c.G).Append("\blue").Append(c.B).Append(";")
            Next
            sb.Append("}" & vbCrLf).Append($"\paperw{doc.PageWidth}\paperh{doc.PageHeight}\margl{doc.MarginLeft}\margr{doc.MarginRight}\margt{doc.MarginTop}\margb{doc.MarginBottom}" & vbCrLf)
            Return sb.Append(body).Append("}").ToString()
        End Function

        ''' <summary>Writes the document body as HTML.</summary>
        Friend Function WriteHtml(doc As SubDocument) As String
            Dim sb As New StringBuilder("<html><body>" & vbCrLf)
            Dim paraStart = True, lastRow As TableRow = Nothing, inTable = False, span As CharFormat = Nothing
            Dim closeSpan = Sub()
                                If span IsNot Nothing Then sb.Append("</span>") : span = Nothing
                            End Sub
            For idx = 0 To doc.Items.Count - 1
                Dim it = doc.Items(idx)
                If paraStart Then
                    Dim m = doc.MarkOf(idx)
                    If m.Cell Is Nothing AndAlso inTable Then sb.Append("</td></tr></table>" & vbCrLf) : inTable = False : lastRow = Nothing
                    If m.Cell IsNot Nothing AndAlso Not inTable Then sb.Append("<table border=""1"" style=""border-collapse:collapse"">") : inTable = True
                    If m.Cell IsNot Nothing AndAlso m.Cell.Row IsNot lastRow Then
                        If lastRow IsNot Nothing Then sb.Append("</td></tr>")
                        sb.Append("<tr><td>") : lastRow = m.Cell.Row
                    End If
                    sb.Append("<p style=""margin:0;text-align:").Append(m.Align.ToString().ToLowerInvariant()).Append(""">")
                    paraStart = False
                End If
                If it.Ch = DocItem.ParaEnd OrElse it.Ch = DocItem.LineBreak OrElse it.Ch = DocItem.Obj OrElse Not it.Fmt.Same(span) Then closeSpan()
                Select Case it.Ch
                    Case DocItem.ParaEnd
                        sb.Append("</p>" & vbCrLf)
                        If it.Cell IsNot Nothing AndAlso it Is it.Cell.Mark AndAlso it.Cell.Index < it.Cell.Row.Cells.Count - 1 Then sb.Append("</td><td>")
                        paraStart = True
                    Case DocItem.LineBreak : sb.Append("<br>")
                    Case DocItem.Obj
                        If it.Image IsNot Nothing Then
                            Dim sz = ImageSize(it)
                            sb.Append($"<img width=""{CInt(sz.Width * 4 / 3)}"" height=""{CInt(sz.Height * 4 / 3)}"" src=""data:image/png;base64,{Convert.ToBase64String(Png(it.Image))}"">")
                        End If
                    Case Else
                        If span Is Nothing Then
                            span = it.Fmt
                            sb.Append($"<span style=""font-family:'{span.FontName}';font-size:{span.Size.ToString(Globalization.CultureInfo.InvariantCulture)}pt;color:{Hex(span.Color)}")
                            sb.Append(If(span.Bold, ";font-weight:bold", "")).Append(If(span.Italic, ";font-style:italic", "")).Append(If(span.Underline, ";text-decoration:underline", "")).Append(""">")
                        End If
                        sb.Append(If(it.Ch = ControlChars.Tab, "&emsp;", WebUtility.HtmlEncode(it.Ch.ToString())))
                End Select
            Next
            If inTable Then sb.Append("</td></tr></table>")
            Return sb.Append("</body></html>").ToString()
        End Function

        ''' <summary>Turns HTML into document characters: text with its bold, italic, underline, size,
        ''' font and colour; block elements end paragraphs, cells are separated by tabs.</summary>
        Friend Function HtmlItems(html As String, baseFmt As CharFormat) As List(Of DocItem)
            Dim list As New List(Of DocItem)
            Dim fmts As New Stack(Of Tuple(Of String, CharFormat))
            Dim fmt = baseFmt, align = ParagraphAlignment.Left, skip = ""
            Dim endPara = Sub()
                              If list.Count > 0 AndAlso list(list.Count - 1).Ch <> DocItem.ParaEnd Then list.Add(New DocItem With {.Ch = DocItem.ParaEnd, .Fmt = fmt, .Align = align})
                              align = ParagraphAlignment.Left
                          End Sub
            For Each m As Match In Regex.Matches(If(html, ""), "<!--.*?-->|<[^>]*>|[^<]+", RegexOptions.Singleline)
                Dim tok = m.Value
                If tok.StartsWith("<!--") Then Continue For
                If Not tok.StartsWith("<") Then
                    If skip <> "" Then Continue For
                    Dim text = Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(tok, "\s+", " ")), "\s+", " ")
                    If list.Count = 0 OrElse list(list.Count - 1).Ch = DocItem.ParaEnd OrElse list(list.Count - 1).Ch = " "c Then text = text.TrimStart()
                    For Each ch In text
                        list.Add(New DocItem With {.Ch = If(ch = ChrW(160), " "c, ch), .Fmt = fmt})
                    Next
                    Continue For
                End If
                Dim tm = Regex.Match(tok, "^<\s*(/?)\s*([a-zA-Z0-9]+)")
                If Not tm.Success Then Continue For
                Dim closing = tm.Groups(1).Value = "/", name = tm.Groups(2).Value.ToLowerInvariant()
                If skip <> "" Then
                    If closing AndAlso name = skip Then skip = ""
                    Continue For
                End If
                Select Case name
                    Case "head", "style", "script", "title"
                        If Not closing AndAlso Not tok.EndsWith("/>") Then skip = name
                        Continue For
                    Case "br" : list.Add(New DocItem With {.Ch = DocItem.LineBreak, .Fmt = fmt}) : Continue For
                    Case "p", "div", "li", "tr", "table", "h1", "h2", "h3", "h4", "h5", "h6", "ul", "ol" : endPara()
                    Case "td", "th"
                        If Not closing AndAlso list.Count > 0 AndAlso list(list.Count - 1).Ch <> DocItem.ParaEnd Then list.Add(New DocItem With {.Ch = ControlChars.Tab, .Fmt = fmt})
                    Case "img"
                        Dim src = Regex.Match(tok, "src\s*=\s*[""']data:image/[a-z+]+;base64,([^""']+)", RegexOptions.IgnoreCase)
                        If src.Success Then
                            Try
                                list.Add(New DocItem With {.Ch = DocItem.Obj, .Fmt = fmt, .Image = Image.FromStream(New MemoryStream(Convert.FromBase64String(src.Groups(1).Value)))})
                            Catch
                            End Try
                        End If
                        Continue For
                End Select
                If closing Then
                    If fmts.Any(Function(t) t.Item1 = name) Then
                        While fmts.Count > 0
                            Dim t = fmts.Pop()
                            fmt = t.Item2
                            If t.Item1 = name Then Exit While
                        End While
                    End If
                    Continue For
                End If
                If tok.EndsWith("/>") Then Continue For
                fmts.Push(Tuple.Create(name, fmt))
                fmt = fmt.Clone()
                Select Case name
                    Case "b", "strong", "th" : fmt.Bold = True
                    Case "i", "em" : fmt.Italic = True
                    Case "u" : fmt.Underline = True
                    Case "h1", "h2", "h3", "h4", "h5", "h6" : fmt.Bold = True : fmt.Size = {24, 18, 14, 12, 10, 8}(AscW(name(1)) - AscW("1"c))
                End Select
                Dim attr = Function(a As String) Regex.Match(tok, a & "\s*=\s*[""']?([^""'>]*)", RegexOptions.IgnoreCase).Groups(1).Value
                Dim face = attr("face")
                If face <> "" Then fmt.FontName = face.Split(","c)(0).Trim()
                Dim style = attr("style") & ";"
                Dim sv = Function(p As String) Regex.Match(style, "(?:^|;)\s*" & p & "\s*:\s*([^;]+)", RegexOptions.IgnoreCase).Groups(1).Value.Trim().ToLowerInvariant()
                If sv("font-weight") = "bold" OrElse Val(sv("font-weight")) >= 600 Then fmt.Bold = True
                If sv("font-weight") = "normal" Then fmt.Bold = False
                If sv("font-style") = "italic" Then fmt.Italic = True
                If sv("text-decoration").Contains("underline") Then fmt.Underline = True
                Dim size = sv("font-size")
                If size.EndsWith("pt") Then fmt.Size = CSng(Val(size))
                If size.EndsWith("px") Then fmt.Size = CSng(Val(size) * 0.75)
                If sv("font-family") <> "" Then fmt.FontName = sv("font-family").Split(","c)(0).Trim(""""c, "'"c, " "c)
                Dim col = If(sv("color") <> "", sv("color"), attr("color"))
                Try
                    If col <> "" Then fmt.Color = ColorTranslator.FromHtml(col)
                Catch
                End Try
                Dim al = If(sv("text-align") <> "", sv("text-align"), attr("align").ToLowerInvariant())
                Select Case al
                    Case "center" : align = ParagraphAlignment.Center
                    Case "right" : align = ParagraphAlignment.Right
                    Case "justify" : align = ParagraphAlignment.Justify
                End Select
            Next
            endPara()
            Return list
        End Function

        ''' <summary>Replaces the document's content with the HTML.</summary>
        Friend Sub ReadHtml(html As String, doc As Document)
            doc.Clear()
            doc.Items.AddRange(HtmlItems(html, doc.DefaultFormat))
            If doc.Items.Count = 0 Then doc.Items.Add(New DocItem With {.Ch = DocItem.ParaEnd, .Fmt = doc.DefaultFormat})
        End Sub

    End Module

End Namespace
