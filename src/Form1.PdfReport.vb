' Builds a four-page PDF report of the analysis with PDFsharp and holds several of the form's
' event handlers. The print handler asks for a file name and writes a header block of sample
' values. It then renders each chart through ChartToImg, which borrows the live chart control,
' draws it into a 150-dpi bitmap with print-sized axis titles and returns it to its group box.
' PngWithResolution writes that resolution into the PNG so PDFsharp places the image at its
' physical size. Because ChartToImg empties the axis titles after drawing, the handler sets them
' again with the on-screen font at the end, whether or not the dialog was confirmed.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Error Bars"

#End Region

#Region "Charts"
    ''' <summary>
    ''' Renders a chart at a fixed pixel size by moving it into a temporary off-screen panel, then
    ''' puts it back into its original parent. The parent must be a GroupBox, or the cast on the way
    ''' back throws. The chart keeps DockStyle.Fill after it returns. The picture goes to PDFsharp as
    ''' a PNG that carries the bitmap's resolution.
    ''' </summary>
    Private Function ChartToImg(ByVal ConvChart As DataVisualization.Charting.Chart, ByVal width As Integer, ByVal height As Integer) As XImage
        ' The panel's size sets the layout area: once docked with Fill inside it, the chart is
        ' laid out at exactly width by height pixels instead of its on-screen size.
        Dim PanTemp As New Panel 'to chart panel
        PanTemp.Width = width
        PanTemp.Height = height

        Dim bmpTemp As New Bitmap(PanTemp.Width, PanTemp.Height)
        ' 150 dpi is the value PngWithResolution writes into the PNG, so a 1200-pixel-wide bitmap
        ' comes out 8 inches (576 points) wide on the PDF page.
        bmpTemp.SetResolution(150, 150)

        ' The parent is captured before the move, because adding the chart to the panel takes it
        ' out of its current parent's Controls.
        Dim ParentGroupBox As Object = ConvChart.Parent
        ConvChart.Dock = DockStyle.Fill
        PanTemp.Controls.Add(ConvChart)

        Dim rect As New Rectangle(0, 0, PanTemp.Width, PanTemp.Height)

        ' Titles are filled in only for the drawing and emptied right after it, so the caller has
        ' to set them again for on-screen display.
        ConvChart.ChartAreas(0).AxisX.Title = GetChartDesc(ConvChart.Name, ChartDescProperty.AxisXTitle)
        ConvChart.ChartAreas(0).AxisY.Title = GetChartDesc(ConvChart.Name, ChartDescProperty.AxisYTitle)

        ' Only Chart21 and Chart24 get secondary-axis titles; Chart24 gets both the Y2 and the X2
        ' title.
        If ConvChart.Name = "Chart21" Then
            ConvChart.ChartAreas(0).AxisY2.Title = GetChartDesc(ConvChart.Name, ChartDescProperty.AxisY2Title)                                 'chart1 problem left Y
        End If

        If ConvChart.Name = "Chart24" Then
            ConvChart.ChartAreas(0).AxisY2.Title = GetChartDesc(ConvChart.Name, ChartDescProperty.AxisY2Title)                                 'chart1 problem left Y
            ConvChart.ChartAreas(0).AxisX2.Title = GetChartDesc(ConvChart.Name, ChartDescProperty.AxisX2Title)                                    'chart1 problem left Y
        End If

        ' A 16-point title font in the family of the X axis label font is used for the bitmap; the
        ' print handler later puts the 9.75-point screen font back.
        Dim PrintFontAxisTitle As New Font(ConvChart.ChartAreas(0).AxisX.LabelStyle.Font.FontFamily, 16)
        ConvChart.ChartAreas(0).AxisX.TitleFont = PrintFontAxisTitle
        ConvChart.ChartAreas(0).AxisY.TitleFont = PrintFontAxisTitle
        ConvChart.ChartAreas(0).AxisY2.TitleFont = PrintFontAxisTitle

        ' The rect covers the whole bitmap, so the chart fills it edge to edge.
        ConvChart.DrawToBitmap(bmpTemp, rect)

        ConvChart.ChartAreas(0).AxisX.Title = ""
        ConvChart.ChartAreas(0).AxisY.Title = ""
        ConvChart.ChartAreas(0).AxisY2.Title = ""

        ' The chart has to leave the panel before the panel is disposed, since disposing a control
        ' also disposes the child controls it still holds.
        PanTemp.Controls.Remove(ConvChart)
        CType(ParentGroupBox, GroupBox).Controls.Add(ConvChart)
        PanTemp.Dispose()

        ' The PNG copy is made before the bitmap is disposed; the returned XImage is built from
        ' that in-memory PNG.
        Dim Png As System.IO.MemoryStream = PngWithResolution(bmpTemp)
        bmpTemp.Dispose()
        Return XImage.FromStream(Png)
    End Function

    ''' <summary>
    ''' The bitmap as PNG with a pHYs chunk holding its resolution, put right after the IHDR chunk.
    ''' libgdiplus writes PNGs without one, and PDFsharp then sizes the image at 96 dpi.
    ''' </summary>
    Private Shared Function PngWithResolution(ByVal bmp As Bitmap) As System.IO.MemoryStream
        Dim png As New System.IO.MemoryStream
        bmp.Save(png, ImageFormat.Png)
        Dim bytes As Byte() = png.ToArray()
        ' PNG stores every multi-byte integer big-endian; this lambda splits a 32-bit value into
        ' four bytes, most significant first, e.g. 9 becomes 00 00 00 09.
        Dim BigEndian = Function(v As UInteger) New Byte() {CByte(v >> 24), CByte((v >> 16) And 255UI), CByte((v >> 8) And 255UI), CByte(v And 255UI)}
        ' Pixels per metre in both directions, unit 1 (metre).
        Dim ppm As UInteger = CUInt(bmp.HorizontalResolution / 0.0254)
        ' At 150 dpi, ppm is 150 / 0.0254 ≈ 5905.5, which CUInt rounds to 5906; the horizontal
        ' value is written for both axes. The list starts with the type bytes because the CRC
        ' covers type and data but not the length.
        Dim chunk As New List(Of Byte)(System.Text.Encoding.ASCII.GetBytes("pHYs"))
        chunk.AddRange(BigEndian(ppm))
        chunk.AddRange(BigEndian(ppm))
        ' The data field is 9 bytes: two 4-byte pixels-per-unit values and this unit byte.
        chunk.Add(1)
        ' PNG's CRC-32, computed bit by bit: reflected polynomial EDB88320, start value all ones,
        ' final inversion when the CRC is appended.
        Dim crc As UInteger = &HFFFFFFFFUI
        For Each b As Byte In chunk
            crc = crc Xor b
            For k As Integer = 1 To 8
                crc = If((crc And 1UI) = 1UI, (crc >> 1) Xor &HEDB88320UI, crc >> 1)
            Next
        Next
        ' The length goes in front only after the CRC is computed, since the CRC excludes it; 9
        ' counts the data alone, so the whole chunk is 4 + 4 + 9 + 4 = 21 bytes.
        chunk.InsertRange(0, BigEndian(9))
        chunk.AddRange(BigEndian(crc Xor &HFFFFFFFFUI))
        ' 8 bytes of signature and 25 of IHDR come first.
        Dim result As New List(Of Byte)(bytes.Take(33))
        ' PNG requires IHDR to be the first chunk and pHYs to come before the image data, so
        ' splicing at offset 33 meets both rules.
        result.AddRange(chunk)
        result.AddRange(bytes.Skip(33))
        Return New System.IO.MemoryStream(result.ToArray())
    End Function

    ''' <summary>
    ''' Page one holds the sample header and Chart31/Chart32, page two Chart33/Chart34, page three
    ''' Chart21/Chart22, and page four Chart23 and Chart24 side by side above Chart25. All positions
    ''' are absolute points; with 150-dpi images a 1200x600 chart takes 576x288 points and a
    ''' 1200x800 chart 576x384.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click

        ' The suggested name is the user file name plus a suffix in the form _yyyy-MM-dd_HHmmss,
        ' so repeated exports get distinct default names.
        Dim tmp As String = "_" + DateTime.Now.ToString("yyyy-MM-dd_HHmmss")
        SFD_PDF.FileName = B_ana.UserFileName + tmp
        If SFD_PDF.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim file As String = SFD_PDF.FileName
            ' The logo is loaded once and drawn on every page; a missing file throws here, before
            ' any page exists.
            Dim logo As XImage = XImage.FromFile(Settings.MainPath & "\logomicro.png")
            Dim logo_rect As New XRect
            Dim doc As New PdfDocument

            ' Metadata goes into the PDF's document information, not onto the pages.
            doc.Info.Title = "Created with PDFsharp"
            doc.Info.Author = "Alex Morgan"
            doc.Info.Subject = "subject ..."


            Dim fontTitle As New XFont("Verdana", 18, XFontStyle.BoldItalic)
            Dim fontAxisTitle As New XFont("Microsoft Sans Serif", 10, XFontStyle.Regular)
            Dim fontLabel As New XFont("Microsoft Sans Serif", 10, XFontStyle.Regular)
            Dim fontValue As New XFont("Microsoft Sans Serif", 10, XFontStyle.Regular)

            ' Both variables are reused: each new page gets a fresh XGraphics, and all drawing
            ' goes to the most recent one.
            Dim page As PdfPage = Nothing
            Dim gfx As XGraphics = Nothing

            page = doc.AddPage()
            page.TrimMargins = New TrimMargins With {.All = XUnit.FromCentimeter(1.5)}

            ' The logo is drawn at two thirds of its natural point size, inset from the right edge
            ' and starting 25 points above the top origin. The rect is computed once and reused on
            ' every page, which relies on all pages sharing the first page's width.
            logo_rect = New PdfSharp.Drawing.XRect(page.Width.Value - XUnit.FromPoint(logo.PointWidth).Value / 1.5 - XUnit.FromCentimeter(1).Value, -25, XUnit.FromPoint(logo.PointWidth).Value / 1.5, XUnit.FromPoint(logo.PointHeight).Value / 1.5)
            gfx = XGraphics.FromPdfPage(page)
            ' The formatter is bound to the first page's graphics and is used only for the header
            ' rows.
            Dim tf As New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
            tf.Alignment = PdfSharp.Drawing.Layout.XParagraphAlignment.Left

            gfx.DrawString("SAIEUS NLDFT ANALYSIS", fontTitle, XBrushes.Black, New PdfSharp.Drawing.XRect(0, 0, page.Width, 30), PdfSharp.Drawing.XStringFormats.Center)
            gfx.DrawImage(logo, logo_rect)

            ' Labels sit in a 130-wide column at x 40 and values in a 400-wide column at x 180;
            ' each row moves both down by vSpace, giving rows at y 70, 95, 120 and 145.
            Dim vSpace As Double = 25
            Dim iRectHead As New PdfSharp.Drawing.XRect(40, 70, 130, 30)
            Dim iRectBody As New PdfSharp.Drawing.XRect(180, 70, 400, 30)
            ' r is a full-width, 30-high title band that is reused by changing its Y; RectLeft and
            ' RectRight are title boxes for the left and right halves of the last page.
            Dim r As New PdfSharp.Drawing.XRect(0, 0, page.Width, 30)
            Dim RectLeft As XRect = New PdfSharp.Drawing.XRect(0, 10, 200, 30)
            Dim RectRight As XRect = New PdfSharp.Drawing.XRect(page.Width.Value * 0.5, 10, 200, 30)

            tf.DrawString("Sample (ID):", fontLabel, XBrushes.Black, iRectHead)
            tf.DrawString(B_ana.UserFileName, fontValue, XBrushes.Black, iRectBody)
            iRectHead.Y = iRectHead.Y + vSpace
            iRectBody.Y = iRectBody.Y + vSpace
            tf.DrawString("Selected Model1:", fontLabel, XBrushes.Black, iRectHead)
            tf.DrawString(Models.GetModel(B_ana.Model).Name, fontValue, XBrushes.Black, iRectBody)
            iRectHead.Y = iRectHead.Y + vSpace
            iRectBody.Y = iRectBody.Y + vSpace

            tf.DrawString("Reg. Par. Lambda:", fontLabel, XBrushes.Black, iRectHead)
            tf.DrawString(B_ana.Lambda.ToString, fontValue, XBrushes.Black, iRectBody)

            iRectHead.Y = iRectHead.Y + vSpace
            iRectBody.Y = iRectBody.Y + vSpace

            tf.DrawString("St Dev of Fit:", fontLabel, XBrushes.Black, iRectHead)
            ' Four decimals, e.g. 0.012345 prints as 0.0123.
            tf.DrawString(String.Format("{0:0.0000}", B_ana.StDev), fontValue, XBrushes.Black, iRectBody)

            ' Trace: title band at 200, first chart from 230 to 518 (288 points tall), second
            ' title at 520, second chart from 550.
            r.Y = 200

            gfx.DrawString(GetChartDesc("Chart31", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart31, 1200, 600), New XPoint(0, 230))

            r.Y = r.Y + 320

            gfx.DrawString(GetChartDesc("Chart32", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart32, 1200, 600), New XPoint(0, 550))


            ' For two full-width 1200x800 charts: first chart from 30 to 414, second title at 420,
            ' second chart from 450 to 834; page three repeats this layout.
            page = doc.AddPage
            page.TrimMargins = New TrimMargins With {.All = XUnit.FromCentimeter(1.5)}
            gfx = XGraphics.FromPdfPage(page)
            gfx.DrawImage(logo, logo_rect)

            r.Y = 0

            gfx.DrawString(GetChartDesc("Chart33", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart33, 1200, 800), New XPoint(0, 30))

            r.Y = r.Y + 420

            gfx.DrawString(GetChartDesc("Chart34", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart34, 1200, 800), New XPoint(0, 450))

            page = doc.AddPage
            page.TrimMargins = New TrimMargins With {.All = XUnit.FromCentimeter(1.5)}
            gfx = XGraphics.FromPdfPage(page)
            gfx.DrawImage(logo, logo_rect)

            r.Y = 0

            gfx.DrawString(GetChartDesc("Chart21", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart21, 1200, 800), New XPoint(0, 30))

            r.Y = r.Y + 420

            gfx.DrawString(GetChartDesc("Chart22", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart22, 1200, 800), New XPoint(0, 450))

            page = doc.AddPage
            page.TrimMargins = New TrimMargins With {.All = XUnit.FromCentimeter(1.5)}
            gfx = XGraphics.FromPdfPage(page)
            gfx.DrawImage(logo, logo_rect)

            gfx.DrawString(GetChartDesc("Chart23", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, RectLeft, PdfSharp.Drawing.XStringFormats.Center)

            ' Half-width 600x800 charts come out 288x384 points, so the right one starts at half
            ' the page width and both end at 424, just above Chart25's title at 430.
            gfx.DrawImage(ChartToImg(Chart23, 600, 800), New XPoint(0, 40))

            gfx.DrawString(GetChartDesc("Chart24", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, RectRight, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart24, 600, 800), New XPoint(page.Width.Value / 2, 40))

            r.Y = 430

            gfx.DrawString(GetChartDesc("Chart25", ChartDescProperty.PrintTitle), fontAxisTitle, XBrushes.Black, r, PdfSharp.Drawing.XStringFormats.Center)

            gfx.DrawImage(ChartToImg(Chart25, 1200, 800), New XPoint(0, 460))

            ' Saving and opening the file in its default viewer share one Try, so a failure in
            ' either shows the message; the logo is disposed in both cases.
            Try
                doc.Save(file)
                Process.Start(file)
            Catch ex As Exception
                MessageBox.Show("Problem save a file." + ex.Message)
            End Try
            logo.Dispose()

        End If




        ' This runs even when the dialog is cancelled. ChartToImg empties the X, Y and Y2 titles
        ' and sets a 16-point title font, so each printed chart gets its titles and the 9.75-point
        ' screen font back here; Chart21 and Chart24 also get their secondary-axis titles, as in
        ' ChartToImg.
        Chart21.ChartAreas(0).AxisX.Title = GetChartDesc(Chart21.Name, ChartDescProperty.AxisXTitle)
        Chart21.ChartAreas(0).AxisY.Title = GetChartDesc(Chart21.Name, ChartDescProperty.AxisYTitle)
        Chart21.ChartAreas(0).AxisY2.Title = GetChartDesc(Chart21.Name, ChartDescProperty.AxisY2Title)                                 'chart1 problem left Y
        Chart21.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart21.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart21.ChartAreas(0).AxisY2.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart22.ChartAreas(0).AxisX.Title = GetChartDesc(Chart22.Name, ChartDescProperty.AxisXTitle)
        Chart22.ChartAreas(0).AxisY.Title = GetChartDesc(Chart22.Name, ChartDescProperty.AxisYTitle)
        Chart22.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart22.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart25.ChartAreas(0).AxisX.Title = GetChartDesc(Chart25.Name, ChartDescProperty.AxisXTitle)
        Chart25.ChartAreas(0).AxisY.Title = GetChartDesc(Chart25.Name, ChartDescProperty.AxisYTitle)
        Chart25.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart25.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart23.ChartAreas(0).AxisX.Title = GetChartDesc(Chart23.Name, ChartDescProperty.AxisXTitle)
        Chart23.ChartAreas(0).AxisY.Title = GetChartDesc(Chart23.Name, ChartDescProperty.AxisYTitle)
        Chart23.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart23.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart24.ChartAreas(0).AxisX.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisXTitle)
        Chart24.ChartAreas(0).AxisY.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisYTitle)
        Chart24.ChartAreas(0).AxisY2.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisY2Title)                                 'chart1 problem left Y
        Chart24.ChartAreas(0).AxisX2.Title = GetChartDesc(Chart24.Name, ChartDescProperty.AxisX2Title)                                    'chart1 problem left Y
        Chart24.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart24.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart24.ChartAreas(0).AxisX2.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart24.ChartAreas(0).AxisY2.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart31.ChartAreas(0).AxisX.Title = GetChartDesc(Chart31.Name, ChartDescProperty.AxisXTitle)
        Chart31.ChartAreas(0).AxisY.Title = GetChartDesc(Chart31.Name, ChartDescProperty.AxisYTitle)
        Chart31.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart31.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart32.ChartAreas(0).AxisX.Title = GetChartDesc(Chart32.Name, ChartDescProperty.AxisXTitle)
        Chart32.ChartAreas(0).AxisY.Title = GetChartDesc(Chart32.Name, ChartDescProperty.AxisYTitle)
        Chart32.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart32.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart33.ChartAreas(0).AxisX.Title = GetChartDesc(Chart33.Name, ChartDescProperty.AxisXTitle)
        Chart33.ChartAreas(0).AxisY.Title = GetChartDesc(Chart33.Name, ChartDescProperty.AxisYTitle)
        Chart33.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart33.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        Chart34.ChartAreas(0).AxisX.Title = GetChartDesc(Chart34.Name, ChartDescProperty.AxisXTitle)
        Chart34.ChartAreas(0).AxisY.Title = GetChartDesc(Chart34.Name, ChartDescProperty.AxisYTitle)
        Chart34.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Chart34.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Microsoft Sans Serif", 9.75, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub
#End Region


    ''' <summary>
    ''' Empty body: clicking the top-level menu only opens its drop-down.
    ''' </summary>
    Private Sub MFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MFile.Click

    End Sub

#Region "load file"

#End Region


#Region "input data"
    ''' <summary>
    ''' UserDeletedRow is raised once for each deleted row; InputDataChange runs only when fewer
    ''' than two rows remain selected, which limits how often it runs during a multi-row delete.
    ''' </summary>
    Private Sub dgvUserData2_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvUserData2.UserDeletedRow
        If dgvUserData2.SelectedRows.Count < 2 Then
            InputDataChange()

        End If
    End Sub

#End Region

    ''' <summary>
    ''' The chart click handlers have empty bodies, so clicking these charts changes nothing.
    ''' </summary>
    Private Sub Chart22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart22.Click

    End Sub

    Private Sub Chart25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart25.Click

    End Sub


    Private Sub GroupBox13_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox13.Enter

    End Sub
    Private Sub GroupBox14_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox14.Enter

    End Sub

    ''' <summary>
    ''' The row count check keeps SelectAll from running on an empty grid.
    ''' </summary>
    Private Sub DataCMSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCMSelectAll.Click
        If dgvUserData2.RowCount > 0 Then
            dgvUserData2.SelectAll()
        End If
    End Sub
    Private Sub GroupBox15_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox15.Enter

    End Sub

    ''' <summary>
    ''' init_flag is set before Calculate so the calculation sees the new value; the EC11 and EC2
    ''' handlers follow the same two steps.
    ''' </summary>
    Private Sub EC1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EC1.ValueChanged
        init_flag = 1
        Calculate()

    End Sub

    Private Sub EC11_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EC11.ValueChanged
        init_flag = 1
        Calculate()

    End Sub

    Private Sub EC2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EC2.ValueChanged
        init_flag = 1
        Calculate()
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub


    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub lblValStDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblValStDev.Click

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Panel12_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub GroupBox19_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox19.Enter

    End Sub


    ''' <summary>
    ''' There is no Handles clause, so nothing here attaches this method to a grid event.
    ''' </summary>
    Private Sub gvResultTab1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub Chart1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.Click

    End Sub

    Private Sub Chart24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart24.Click

    End Sub

    Private Sub Chart32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart32.Click

    End Sub

    ''' <summary>
    ''' There is no Handles clause here either, and the body is empty.
    ''' </summary>
    Private Sub ListBox1_Selected(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Chart21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart21.Click

    End Sub
End Class
