' Shows an image in a picture editor that the user can zoom with the mouse wheel, rotate a quarter
' turn and print stretched onto one Letter page. The form owns its own copy of the image: the
' setter stores a clone, rotating swaps in a rotated clone and disposes the old one, and closing
' disposes whatever is shown. Printing reads the current image, so earlier rotations carry over.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Public Class frmViewImage

    ''' <summary>
    ''' Zoom change per wheel unit; a standard notch Delta of 120 adds 120 × 0.15 = 18 percent, and
    ''' a notch the other way subtracts 18.
    ''' </summary>
    Private zoomSpeedFactor As Double = 0.15F


    Public WriteOnly Property DisplayImg() As Image
        Set(ByVal value As Image)
            ' Storing a clone leaves the caller free to dispose its own image, since this form
            ' disposes only its copy.
            PictureEdit1.Image = value.Clone
        End Set
    End Property

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub
    Private Sub PictureEdit1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureEdit1.MouseWheel
        Me.PictureEdit1.Properties.ZoomPercent += e.Delta * zoomSpeedFactor
        ' Marking the event handled keeps the editor's default wheel handling from also running.
        DXMouseEventArgs.GetMouseArgs(e).Handled = True
    End Sub

    Private Sub BaseButton1_Click(sender As Object, e As EventArgs) Handles BaseButton1.Click
        Dim report As XtraReport = Nothing
        Try
            report = New XtraReport()
            report.PaperName = "Letter"
            Dim picture As New XRPictureBox
            picture.Image = PictureEdit1.Image
            picture.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage

            'Create bands
            Dim detail As New DetailBand
            Dim header As New PageHeaderBand
            Dim footer As New ReportFooterBand

            'Adjust the collapse heights
            footer.Height = 0
            header.Height = 0
            ' Page size less 100 for the band and less 105 for the picture stretches the image
            ' over nearly the whole sheet, ignoring its aspect ratio.
            detail.Height = report.PageSize.Height - 100
            detail.Name = "detail"
            ' place band instances onto the report
            report.Bands.AddRange(New Band() {detail, header, footer})
            report.Bands("detail").Controls.Add(picture)

            picture.LocationF = New PointF(0, 0)
            picture.WidthF = report.PageSize.Width - 105
            picture.HeightF = report.PageSize.Height - 105
            report.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
            report.Print()
            Call System.Threading.Thread.Sleep(100)
            ' Setting report to Nothing afterwards makes the Finally block skip a second dispose;
            ' if printing throws, Finally disposes it instead.
            report.Dispose()
            report = Nothing
            System.GC.Collect()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If report IsNot Nothing Then
                report.Dispose()
            End If
        End Try
    End Sub

    Protected Overrides Sub OnShown(e As EventArgs)
        MyBase.OnShown(e)
        ' Raises the rotate button above controls that overlap it.
        cmdRotate.BringToFront()
    End Sub

    Private Sub cmdRotate_Click(sender As Object, e As EventArgs) Handles cmdRotate.Click
        Try
            ' Rotates a clone, then disposes the old image, so only the displayed copy stays
            ' alive.
            Dim img As Image = PictureEdit1.Image.Clone
            img.RotateFlip(RotateFlipType.Rotate90FlipNone)
            PictureEdit1.Image.Dispose()
            PictureEdit1.Image = img
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmViewImage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Frees the form-owned copy when the form closes.
        If PictureEdit1.Image IsNot Nothing Then
            PictureEdit1.Image.Dispose()
            PictureEdit1.Image = Nothing
        End If
    End Sub
End Class
