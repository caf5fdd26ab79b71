' Stand-in for the DevExpress rich-text Document API (DevExpress.XtraRichEdit.API.Native): a
' document is a list of characters, each with its character format; paragraph marks carry the
' alignment and, inside a table, the cell they end. Positions hold on to the character they stand
' before, so they stay right while text is inserted elsewhere.
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraRichEdit.API.Native

    <Flags>
    Public Enum SearchOptions
        None = 0
        CaseSensitive = 1
        WholeWord = 2
    End Enum

    Public Enum ParagraphAlignment
        Left
        Right
        Center
        Justify
    End Enum

    Public Enum TableBorderLineStyle
        None
        [Single]
        Thick
        [Double]
        Dotted
        Dashed
    End Enum

    Public Enum HeaderFooterType
        First
        Odd
        Even
        Primary
    End Enum

    Public Enum TableLayoutType
        Autofit
        Fixed
    End Enum

    Public Enum AutoFitBehaviorType
        AutoFitToContents
        AutoFitToWindow
        FixedColumnWidth
    End Enum

    Public Enum WidthType
        None
        Auto
        Fixed
    End Enum

    Friend Class CharFormat
        Public FontName As String = "Times New Roman"
        Public Size As Single = 12
        Public Bold, Italic, Underline As Boolean
        Public Color As Color = Color.Black
        Public Function Clone() As CharFormat
            Return DirectCast(MemberwiseClone(), CharFormat)
        End Function
        Public Function Same(o As CharFormat) As Boolean
            Return o IsNot Nothing AndAlso FontName = o.FontName AndAlso Size = o.Size AndAlso Bold = o.Bold AndAlso Italic = o.Italic AndAlso Underline = o.Underline AndAlso Color = o.Color
        End Function
    End Class

    ''' <summary>One character of a document: text, a paragraph mark, a break, an image or a shape.</summary>
    Friend Class DocItem
        Public Const ParaEnd As Char = ChrW(13), LineBreak As Char = ChrW(11), PageBreak As Char = ChrW(12), Obj As Char = ChrW(&HFFFC)
        Public Ch As Char
        Public Fmt As CharFormat
        Public Align As ParagraphAlignment
        Public Cell As TableCell
        Public Image As Image
        Public ImageSize As SizeF
        Public Shape As Shape
        Public Function CopyMark(fmt As CharFormat) As DocItem
            Return New DocItem With {.Ch = ParaEnd, .Fmt = fmt, .Align = Align, .Cell = Cell}
        End Function
    End Class

    Public Class DocumentPosition
        Friend ReadOnly Doc As SubDocument, Anchor As DocItem
        Friend Sub New(doc As SubDocument, anchor As DocItem)
            Me.Doc = doc : Me.Anchor = anchor
        End Sub
        Friend ReadOnly Property Index As Integer
            Get
                If Anchor Is Nothing Then Return Doc.Items.Count
                Dim i = Doc.Items.IndexOf(Anchor)
                If i < 0 Then Throw New InvalidOperationException("The position is no longer in the document.")
                Return i
            End Get
        End Property
        Public Function ToInt() As Integer
            Return Index
        End Function
        Public Overrides Function ToString() As String
            Return Index.ToString()
        End Function
    End Class

    Public Class DocumentRange
        Friend Sub New(start As DocumentPosition, [end] As DocumentPosition)
            Me.Start = start : Me.End = [end]
        End Sub
        Public ReadOnly Property Start As DocumentPosition
        Public ReadOnly Property [End] As DocumentPosition
        Public ReadOnly Property Length As Integer
            Get
                Return [End].Index - Start.Index
            End Get
        End Property
    End Class

    Public Class CharacterProperties
        Friend Range As DocumentRange
        Public Property Bold As Boolean?
        Public Property Italic As Boolean?
        Public Property FontSize As Single?
    End Class

    Public Class ParagraphProperties
        Friend Range As DocumentRange
        Public Property Alignment As ParagraphAlignment?
    End Class

    ''' <summary>A body, header, footer or text box: text with the operations the template code uses.</summary>
    Public Class SubDocument
        Friend ReadOnly Items As New List(Of DocItem)
        Friend DefaultFormat As New CharFormat()

        Friend Sub New()
            Items.Add(New DocItem With {.Ch = DocItem.ParaEnd, .Fmt = DefaultFormat})
        End Sub

        Friend Function Pos(index As Integer) As DocumentPosition
            Return New DocumentPosition(Me, If(index < Items.Count, Items(index), Nothing))
        End Function

        Friend Function Rng(start As Integer, length As Integer) As DocumentRange
            Return New DocumentRange(Pos(start), Pos(start + length))
        End Function

        Friend Function PlainText() As String
            Return New String(Items.Select(Function(i) i.Ch).ToArray())
        End Function

        Public ReadOnly Property Range As DocumentRange
            Get
                Return Rng(0, Items.Count)
            End Get
        End Property

        ''' <summary>The paragraph mark that ends the paragraph holding the index.</summary>
        Friend Function MarkOf(index As Integer) As DocItem
            For i = Math.Max(0, index) To Items.Count - 1
                If Items(i).Ch = DocItem.ParaEnd Then Return Items(i)
            Next
            Return Items(Items.Count - 1)
        End Function

        ''' <summary>The character format new text at the index takes: the one before it in the paragraph, else the one after.</summary>
        Friend Function FormatAt(index As Integer) As CharFormat
            If index > 0 AndAlso index <= Items.Count AndAlso Items(index - 1).Ch <> DocItem.ParaEnd Then Return Items(index - 1).Fmt
            If index < Items.Count Then Return Items(index).Fmt
            Return DefaultFormat
        End Function

        Public Function FindAll(text As String, options As SearchOptions) As DocumentRange()
            Dim found As New List(Of DocumentRange)
            If String.IsNullOrEmpty(text) Then Return found.ToArray()
            Dim s = PlainText()
            Dim cmp = If(options.HasFlag(SearchOptions.CaseSensitive), StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim wordChar = Function(ch As Char) Char.IsLetterOrDigit(ch) OrElse ch = "_"c
            Dim at = 0
            Do
                Dim i = s.IndexOf(text, at, cmp)
                If i < 0 Then Exit Do
                Dim e = i + text.Length
                Dim whole = Not options.HasFlag(SearchOptions.WholeWord) OrElse
                    ((Not wordChar(text(0)) OrElse i = 0 OrElse Not wordChar(s(i - 1))) AndAlso (Not wordChar(text(text.Length - 1)) OrElse e = s.Length OrElse Not wordChar(s(e))))
                If whole Then found.Add(Rng(i, text.Length)) : at = e Else at = i + 1
            Loop
            Return found.ToArray()
        End Function

        Public Function ReplaceAll(text As String, replaceWith As String, options As SearchOptions) As Integer
            Dim found = FindAll(text, options)
            For Each r In found
                Dim i = r.Start.Index, fmt = Items(i).Fmt
                Items.RemoveRange(i, r.Length)
                InsertItems(i, TextItems(replaceWith, fmt))
            Next
            Return found.Length
        End Function

        Friend Function TextItems(text As String, fmt As CharFormat) As List(Of DocItem)
            Dim list As New List(Of DocItem)
            For Each ch In If(text, "").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
                list.Add(New DocItem With {.Ch = ch, .Fmt = fmt})
            Next
            Return list
        End Function

        ''' <summary>Inserts items at the index; paragraph marks among them take the alignment and
        ''' cell of the paragraph they split. Returns their range.</summary>
        Friend Function InsertItems(index As Integer, list As List(Of DocItem)) As DocumentRange
            Dim mark = MarkOf(index)
            For Each it In list
                If it.Ch = DocItem.ParaEnd Then it.Cell = mark.Cell : If it.Align = ParagraphAlignment.Left Then it.Align = mark.Align
            Next
            Items.InsertRange(index, list)
            Return Rng(index, list.Count)
        End Function

        Public Function InsertText(pos As DocumentPosition, text As String) As DocumentRange
            Dim i = pos.Index
            Return InsertItems(i, TextItems(text, FormatAt(i)))
        End Function

        Public Function InsertSingleLineText(pos As DocumentPosition, text As String) As DocumentRange
            Return InsertText(pos, If(text, "").Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " "))
        End Function

        Public Function InsertHtmlText(pos As DocumentPosition, htmlText As String) As DocumentRange
            Dim i = pos.Index
            Dim list = RichTextFormats.HtmlItems(htmlText, FormatAt(i))
            If list.Count > 0 AndAlso list(list.Count - 1).Ch = DocItem.ParaEnd Then list.RemoveAt(list.Count - 1)
            Return InsertItems(i, list)
        End Function

        Public ReadOnly Property Images As New DocumentImageCollection(Me)
        Public ReadOnly Property Tables As New TableCollection(Me)

        Public ReadOnly Property Shapes As IEnumerable(Of Shape)
            Get
                Return Items.Where(Function(i) i.Shape IsNot Nothing).Select(Function(i) i.Shape).ToList()
            End Get
        End Property

        Public Function BeginUpdateCharacters(range As DocumentRange) As CharacterProperties
            ' Every property of the returned object starts as Nothing, not as the range's current
            ' value as in DevExpress (which gives Nothing there only when the range is mixed);
            ' EndUpdateCharacters applies only the ones set afterwards.
            Return New CharacterProperties With {.Range = range}
        End Function

        Public Sub EndUpdateCharacters(cp As CharacterProperties)
            Dim s = cp.Range.Start.Index
            Dim made As New Dictionary(Of CharFormat, CharFormat)
            For i = s To s + cp.Range.Length - 1
                Dim old = Items(i).Fmt
                If Not made.ContainsKey(old) Then
                    Dim f = old.Clone()
                    If cp.Bold.HasValue Then f.Bold = cp.Bold.Value
                    If cp.Italic.HasValue Then f.Italic = cp.Italic.Value
                    If cp.FontSize.HasValue Then f.Size = cp.FontSize.Value
                    made(old) = f
                End If
                Items(i).Fmt = made(old)
            Next
        End Sub

        Public Function BeginUpdateParagraphs(range As DocumentRange) As ParagraphProperties
            ' Alignment starts as Nothing, not as the range's current alignment as DevExpress
            ' reports it, so reading it before setting it tells nothing about the paragraphs.
            Return New ParagraphProperties With {.Range = range}
        End Function

        Public Sub EndUpdateParagraphs(pp As ParagraphProperties)
            If Not pp.Alignment.HasValue Then Return
            Dim s = pp.Range.Start.Index, e = s + Math.Max(0, pp.Range.Length - 1)
            For i = s To Items.Count - 1
                If Items(i).Ch = DocItem.ParaEnd Then
                    Items(i).Align = pp.Alignment.Value
                    If i >= e Then Exit For
                End If
            Next
        End Sub
    End Class

    Public Class DocumentImageCollection
        Private ReadOnly m_doc As SubDocument
        Friend Sub New(doc As SubDocument)
            m_doc = doc
        End Sub
        Public Function Insert(pos As DocumentPosition, image As Image) As DocumentRange
            Dim i = pos.Index
            Return m_doc.InsertItems(i, New List(Of DocItem) From {New DocItem With {.Ch = DocItem.Obj, .Fmt = m_doc.FormatAt(i), .Image = image}})
        End Function
    End Class

    Public Class TableCollection
        Private ReadOnly m_doc As SubDocument
        Friend Sub New(doc As SubDocument)
            m_doc = doc
        End Sub
        ''' <summary>Inserts an empty table before the paragraph at pos, splitting it there first
        ''' when pos is inside it.</summary>
        Public Function Create(pos As DocumentPosition, rowCount As Integer, columnCount As Integer, Optional autoFitBehavior As AutoFitBehaviorType = AutoFitBehaviorType.AutoFitToWindow) As Table
            ' autoFitBehavior is ignored here, so every table is built the same way; DevExpress
            ' uses it to fit the new table to its contents, to the page width or to fixed column
            ' widths.
            Dim i = pos.Index
            Dim fmt = m_doc.FormatAt(i)
            If i > 0 AndAlso m_doc.Items(i - 1).Ch <> DocItem.ParaEnd Then
                m_doc.InsertItems(i, New List(Of DocItem) From {m_doc.MarkOf(i).CopyMark(fmt)})
                i += 1
            End If
            Dim t As New Table(m_doc)
            Dim marks As New List(Of DocItem)
            For r = 0 To rowCount - 1
                Dim row = t.AddRow()
                For c = 0 To columnCount - 1
                    marks.Add(row.AddCell().Mark)
                Next
            Next
            For Each m In marks
                m.Fmt = fmt
            Next
            m_doc.Items.InsertRange(i, marks)
            Return t
        End Function
    End Class

    Public Class TableBorder
        Public Property LineStyle As TableBorderLineStyle = TableBorderLineStyle.Single
        Public Property LineThickness As Single = 0.75F
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class TableBorders
        Public ReadOnly Property Top As New TableBorder()
        Public ReadOnly Property Bottom As New TableBorder()
        Public ReadOnly Property Left As New TableBorder()
        Public ReadOnly Property Right As New TableBorder()
        Public ReadOnly Property InsideHorizontalBorder As New TableBorder()
        Public ReadOnly Property InsideVerticalBorder As New TableBorder()
        Friend Sub SetAll(style As TableBorderLineStyle)
            For Each b In {Top, Bottom, Left, Right, InsideHorizontalBorder, InsideVerticalBorder}
                b.LineStyle = style
            Next
        End Sub
    End Class

    Public Class Table
        Friend ReadOnly Doc As SubDocument
        Friend ReadOnly RowList As New List(Of TableRow)
        Friend Sub New(doc As SubDocument)
            Me.Doc = doc
        End Sub
        Friend Function AddRow() As TableRow
            Dim r As New TableRow(Me, RowList.Count)
            RowList.Add(r)
            Return r
        End Function
        Public ReadOnly Property Rows As New TableRowCollection(Me)
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As TableCell
            Get
                Return RowList(row).Cells(column)
            End Get
        End Property
        Public ReadOnly Property Borders As New TableBorders()
        Public Property TableLayout As TableLayoutType = TableLayoutType.Autofit
        ''' <summary>
        ''' Empty in this stub, so each change to the table takes effect at once; in DevExpress
        ''' BeginUpdate holds back visual updates of the table until EndUpdate is called.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub
        Public Sub EndUpdate()
        End Sub
    End Class

    Public Class TableRowCollection
        Implements IEnumerable(Of TableRow)
        Private ReadOnly m_table As Table
        Friend Sub New(t As Table)
            m_table = t
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As TableRow
            Get
                Return m_table.RowList(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return m_table.RowList.Count
            End Get
        End Property
        Public ReadOnly Property First As TableRow
            Get
                Return m_table.RowList(0)
            End Get
        End Property
        Public ReadOnly Property Last As TableRow
            Get
                Return m_table.RowList(m_table.RowList.Count - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of TableRow) Implements IEnumerable(Of TableRow).GetEnumerator
            Return m_table.RowList.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class TableRow
        Friend Sub New(table As Table, index As Integer)
            Me.Table = table : Me.Index = index
        End Sub
        Public ReadOnly Property Table As Table
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Cells As New Collection(Of TableCell)
        Friend Function AddCell() As TableCell
            Dim c As New TableCell(Me, Cells.Count)
            Cells.Add(c)
            Return c
        End Function
    End Class

    Public Class TableCell
        ''' <summary>The paragraph mark that ends the cell.</summary>
        Friend ReadOnly Mark As DocItem
        Friend Sub New(row As TableRow, index As Integer)
            Me.Row = row : Me.Index = index
            Mark = New DocItem With {.Ch = DocItem.ParaEnd, .Cell = Me}
        End Sub
        Public ReadOnly Property Row As TableRow
        Public ReadOnly Property Index As Integer
        Public Property PreferredWidthType As WidthType = WidthType.Auto
        ''' <summary>In document units of 1/300 inch.</summary>
        Public Property PreferredWidth As Single

        ''' <summary>The cell's content, up to its closing mark; Nothing once the cell is gone.</summary>
        Public ReadOnly Property Range As DocumentRange
            Get
                Dim items = Row.Table.Doc.Items
                Dim e = items.IndexOf(Mark)
                If e < 0 Then Return Nothing
                Dim s = e
                While s > 0 AndAlso Not (items(s - 1).Ch = DocItem.ParaEnd AndAlso items(s - 1).Cell IsNot Me)
                    s -= 1
                End While
                Return Row.Table.Doc.Rng(s, e - s)
            End Get
        End Property
    End Class

    Public Class TextBox
        Public ReadOnly Property Document As New SubDocument()
    End Class

    Public Class ShapeFormat
        Public ReadOnly Property TextBox As New TextBox()
    End Class

    ''' <summary>A floating shape; the stand-in keeps only text boxes, shown where they are anchored.</summary>
    Public Class Shape
        Public ReadOnly Property ShapeFormat As New ShapeFormat()
    End Class

    Public Class Section
        Friend Header, Footer As SubDocument

        ''' <summary>
        ''' Only the Primary type is ever reported as present; DevExpress keeps separate First, Odd
        ''' and Even headers and reports whichever exist.
        ''' </summary>
        Public Function HasHeader(type As HeaderFooterType) As Boolean
            Return type = HeaderFooterType.Primary AndAlso Header IsNot Nothing
        End Function
        ''' <summary>
        ''' As with headers, every type but Primary gives False here, unlike DevExpress, where each
        ''' footer type is tracked on its own.
        ''' </summary>
        Public Function HasFooter(type As HeaderFooterType) As Boolean
            Return type = HeaderFooterType.Primary AndAlso Footer IsNot Nothing
        End Function
        ''' <summary>
        ''' The type argument is ignored, so every type returns the same single header, unlike
        ''' DevExpress, which gives each type its own header.
        ''' </summary>
        Public Function BeginUpdateHeader(Optional type As HeaderFooterType = HeaderFooterType.Primary) As SubDocument
            If Header Is Nothing Then Header = New SubDocument()
            Return Header
        End Function
        ''' <summary>
        ''' Empty here, since edits to the returned SubDocument already land in the section;
        ''' DevExpress uses this call to finish the header edit that BeginUpdateHeader began.
        ''' </summary>
        Public Sub EndUpdateHeader(document As SubDocument)
        End Sub
        ''' <summary>
        ''' The type argument is ignored, so First, Odd and Even all return the one Primary footer,
        ''' unlike DevExpress.
        ''' </summary>
        Public Function BeginUpdateFooter(Optional type As HeaderFooterType = HeaderFooterType.Primary) As SubDocument
            If Footer Is Nothing Then Footer = New SubDocument()
            Return Footer
        End Function
        ''' <summary>
        ''' Empty here, as edits already land in the section; DevExpress uses this call to finish
        ''' the footer edit begun by BeginUpdateFooter.
        ''' </summary>
        Public Sub EndUpdateFooter(document As SubDocument)
        End Sub
    End Class

    ''' <summary>The main body with its section; page size and margins are in twips.</summary>
    Public Class Document
        Inherits SubDocument
        Friend PageWidth As Integer = 12240, PageHeight As Integer = 15840
        Friend MarginLeft As Integer = 1800, MarginRight As Integer = 1800, MarginTop As Integer = 1440, MarginBottom As Integer = 1440
        Friend HeaderY As Integer = 720, FooterY As Integer = 720

        Public ReadOnly Property Sections As New List(Of Section) From {New Section()}

        Friend Sub Clear()
            Items.Clear()
            Sections.Clear()
            Sections.Add(New Section())
        End Sub
    End Class

End Namespace
