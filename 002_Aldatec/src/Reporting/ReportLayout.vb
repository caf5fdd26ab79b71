Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Namespace Reporting

    ''' <summary>
    ''' Builds the bands of the program's reports: a page header with the title and the column
    ''' captions, a detail row bound to each data row, and fixed rows for the short lists printed
    ''' under a record. Columns are given as "Field|Caption" or "Field|Caption|Format".
    ''' </summary>
    Friend Module ReportLayout
        Private ReadOnly TitleFont As New Font("Arial", 14, FontStyle.Bold)
        Friend ReadOnly HeaderFont As New Font("Arial", 8.25F, FontStyle.Bold)
        Friend ReadOnly CellFont As New Font("Arial", 8.25F)

        ''' <summary>The printable width in hundredths of an inch.</summary>
        Function PageWidth(r As XtraReport) As Single
            Return r.PageSize.Width - r.Margins.Left - r.Margins.Right
        End Function

        ''' <summary>One row of cells, fixed texts or, with fields, bound to the data row.</summary>
        Function TableRow(texts As IList(Of String), fields As IList(Of String), font As Font, y As Single, width As Single, Optional height As Single = 20) As XRTable
            Dim t As New XRTable With {.BoundsF = New RectangleF(0, y, width, height), .Borders = BorderSide.All}
            Dim row As New XRTableRow
            For i = 0 To texts.Count - 1
                Dim c As New XRTableCell With {.Text = texts(i), .Font = font}
                If fields IsNot Nothing Then
                    Dim part = fields(i).Split("|"c)
                    c.DataBindings.Add("Text", Nothing, part(0), If(part.Length > 2, "{0:" & part(2) & "}", Nothing))
                End If
                row.Cells.Add(c)
            Next
            t.Rows.Add(row)
            Return t
        End Function

        Function Captions(columns As IList(Of String)) As List(Of String)
            Return columns.Select(Function(c) c.Split("|"c)(1)).ToList()
        End Function

        ''' <summary>The title, the date printed and the column captions at the top of each page.</summary>
        Sub AddPageHeader(r As XtraReport, title As String, subtitle As String, columns As IList(Of String))
            Dim w = PageWidth(r)
            Dim band As New PageHeaderBand With {.HeightF = If(columns Is Nothing, 60, 82)}
            band.Controls.Add(New XRLabel With {.Text = title, .Font = TitleFont, .BoundsF = New RectangleF(0, 0, w, 30)})
            band.Controls.Add(New XRLabel With {.Text = subtitle, .Font = CellFont, .BoundsF = New RectangleF(0, 34, w * 0.6F, 20)})
            band.Controls.Add(New XRLabel With {.Text = "Printed " & Now.ToString("g"), .Font = CellFont, .TextAlignment = TextAlignment.TopRight, .BoundsF = New RectangleF(w * 0.6F, 34, w * 0.4F, 20)})
            If columns IsNot Nothing Then band.Controls.Add(TableRow(Captions(columns), Nothing, HeaderFont, 60, w, 22))
            r.Bands.Add(band)
        End Sub

        ''' <summary>A listing: one detail row per row of data under the page header.</summary>
        Sub BuildListing(r As XtraReport, title As String, subtitle As String, data As Object, columns As IList(Of String))
            r.Bands.Clear()
            AddPageHeader(r, title, subtitle, columns)
            Dim detail As New DetailBand With {.HeightF = 20}
            detail.Controls.Add(TableRow(Captions(columns), columns, CellFont, 0, PageWidth(r)))
            r.Bands.Add(detail)
            r.DataSource = data
        End Sub

        ''' <summary>A short list printed once after the detail rows: its heading, its captions, then
        ''' one band per row so that the list can go on over the next page.</summary>
        Sub AddFixedList(r As XtraReport, heading As String, data As DataTable, columns As IList(Of String))
            If data Is Nothing OrElse data.Rows.Count = 0 Then Return
            Dim w = PageWidth(r)
            Dim head As New ReportFooterBand With {.HeightF = 52}
            head.Controls.Add(New XRLabel With {.Text = heading, .Font = HeaderFont, .BoundsF = New RectangleF(0, 10, w, 20)})
            head.Controls.Add(TableRow(Captions(columns), Nothing, HeaderFont, 30, w, 22))
            r.Bands.Add(head)
            For Each row As DataRow In data.Rows
                Dim texts = columns.Select(Function(c)
                                               Dim part = c.Split("|"c)
                                               If Not data.Columns.Contains(part(0)) OrElse IsDBNull(row(part(0))) Then Return ""
                                               Return If(part.Length > 2, String.Format("{0:" & part(2) & "}", row(part(0))), row(part(0)).ToString())
                                           End Function).ToList()
                Dim band As New ReportFooterBand With {.HeightF = 20}
                band.Controls.Add(TableRow(texts, Nothing, CellFont, 0, w))
                r.Bands.Add(band)
            Next
        End Sub
    End Module

End Namespace
