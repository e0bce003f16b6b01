' Stand-in for the commercial AdvanceSoftware.VBReport8 report document and viewer: the finished
' pages of a CellReport, saved through ClosedXML, drawn by a plain renderer on a Graphics (A4
' portrait), printed with System.Drawing.Printing and shown in a scrolling viewer.
Imports ClosedXML.Excel

''' <summary>An image placed on a page, its top left corner at Cell.</summary>
Public Class ReportImage
    Public Cell As IXLCell
    Public Image As Image
    Public WidthMm As Double
    Public HeightMm As Double
End Class

''' <summary>One page: rows FirstRow..LastRow and columns 1..LastColumn of its worksheet.</summary>
Public Class ReportPage
    Public ReadOnly Sheet As IXLWorksheet
    Public FirstRow As Integer = 1
    Public LastRow As Integer
    Public ReadOnly LastColumn As Integer
    Public ReadOnly Images As New List(Of ReportImage)

    Friend Sub New(sheet As IXLWorksheet)
        Me.Sheet = sheet
        LastRow = sheet.LastRowUsed(XLCellsUsedOptions.All).RowNumber()
        LastColumn = sheet.LastColumnUsed(XLCellsUsedOptions.All).ColumnNumber()
    End Sub
End Class

''' <summary>A finished report: its pages, one worksheet each.</summary>
Public Class ReportDocument
    ' A4 portrait and the margin kept free on it, in points.
    Private Const A4W As Single = 595.28F, A4H As Single = 841.89F, Margin As Single = 14.17F
    Private ReadOnly _book As XLWorkbook

    Public ReadOnly Property Pages As List(Of ReportPage)

    Friend Sub New(book As XLWorkbook, pages As List(Of ReportPage))
        _book = book
        Me.Pages = pages
    End Sub

    ''' <summary>Writes the pages to an .xlsx file, one worksheet per page; "\" is read as the folder separator.</summary>
    Public Sub SaveAs(path As String)
        _book.SaveAs(path.Replace("\"c, IO.Path.DirectorySeparatorChar))
    End Sub

    ''' <summary>
    ''' Draws page index on an A4 sheet that fills sheetRect (in g's units): cell texts, lines and images,
    ''' at true size when the page fits inside the margin, else shrunk to fit.
    ''' </summary>
    Public Sub DrawPage(g As Graphics, index As Integer, sheetRect As RectangleF)
        Dim p = Pages(index), ws = p.Sheet
        ' Left edge of each column and top edge of each row, in points; xs(c) is the right edge of column c.
        Dim xs(p.LastColumn) As Single, ys(p.LastRow - p.FirstRow + 1) As Single
        For c = 1 To p.LastColumn
            Dim w = ws.Column(c).Width
            xs(c) = xs(c - 1) + CSng(If(w < 1, w * 12, w * 7 + 5) * 0.75)
        Next
        For r = 1 To ys.Length - 1
            ys(r) = ys(r - 1) + CSng(ws.Row(p.FirstRow + r - 1).Height)
        Next
        Dim unit = sheetRect.Width / A4W
        Dim fit = Math.Min(1, Math.Min((A4W - 2 * Margin) / xs(p.LastColumn), (A4H - 2 * Margin) / ys(ys.Length - 1)))
        Dim area = Function(c1 As Integer, r1 As Integer, c2 As Integer, r2 As Integer) _
            RectangleF.FromLTRB(xs(c1 - 1), ys(r1 - p.FirstRow), xs(c2), ys(r2 - p.FirstRow + 1))

        Dim state = g.Save()
        g.TranslateTransform(sheetRect.X + Margin * unit, sheetRect.Y + Margin * unit)
        g.ScaleTransform(unit * fit, unit * fit)
        Using pen As New Pen(Color.Black, 0.75F), sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip Or StringFormatFlags.MeasureTrailingSpaces)
            For Each c In ws.Range(p.FirstRow, 1, p.LastRow, p.LastColumn).CellsUsed(XLCellsUsedOptions.All)
                Dim rc = area(c.Address.ColumnNumber, c.Address.RowNumber, c.Address.ColumnNumber, c.Address.RowNumber)
                Dim b = c.Style.Border
                If b.LeftBorder <> XLBorderStyleValues.None Then g.DrawLine(pen, rc.Left, rc.Top, rc.Left, rc.Bottom)
                If b.RightBorder <> XLBorderStyleValues.None Then g.DrawLine(pen, rc.Right, rc.Top, rc.Right, rc.Bottom)
                If b.TopBorder <> XLBorderStyleValues.None Then g.DrawLine(pen, rc.Left, rc.Top, rc.Right, rc.Top)
                If b.BottomBorder <> XLBorderStyleValues.None Then g.DrawLine(pen, rc.Left, rc.Bottom, rc.Right, rc.Bottom)

                ' ClosedXML leaves custom number formats out of GetFormattedString, so they are applied here.
                Dim text = c.GetFormattedString(), fmt = c.Style.NumberFormat.Format
                If c.DataType = XLDataType.Number AndAlso fmt <> "" Then text = New ExcelNumberFormat.NumberFormat(fmt).Format(c.GetDouble(), Globalization.CultureInfo.CurrentCulture)
                If text = "" Then Continue For
                If c.IsMerged() Then
                    Dim m = c.MergedRange().RangeAddress
                    rc = area(m.FirstAddress.ColumnNumber, m.FirstAddress.RowNumber, m.LastAddress.ColumnNumber, m.LastAddress.RowNumber)
                End If
                ' Like Excel, text is not clipped: it runs on over the empty cells beside it.
                Select Case c.Style.Alignment.Horizontal
                    Case XLAlignmentHorizontalValues.Center, XLAlignmentHorizontalValues.CenterContinuous : sf.Alignment = StringAlignment.Center
                    Case XLAlignmentHorizontalValues.Right : sf.Alignment = StringAlignment.Far
                    Case XLAlignmentHorizontalValues.General : sf.Alignment = If(c.DataType = XLDataType.Number, StringAlignment.Far, StringAlignment.Near)
                    Case Else : sf.Alignment = StringAlignment.Near
                End Select
                Select Case c.Style.Alignment.Vertical
                    Case XLAlignmentVerticalValues.Top : sf.LineAlignment = StringAlignment.Near
                    Case XLAlignmentVerticalValues.Center : sf.LineAlignment = StringAlignment.Center
                    Case Else : sf.LineAlignment = StringAlignment.Far
                End Select
                Using f = MakeFont(c.Style.Font)
                    g.DrawString(text, f, Brushes.Black, rc, sf)
                End Using
            Next
        End Using
        For Each im In p.Images
            Dim rc = area(im.Cell.Address.ColumnNumber, im.Cell.Address.RowNumber, im.Cell.Address.ColumnNumber, im.Cell.Address.RowNumber)
            g.DrawImage(im.Image, rc.X, rc.Y, CSng(im.WidthMm * 72 / 25.4), CSng(im.HeightMm * 72 / 25.4))
        Next
        g.Restore(state)
    End Sub

    ' The cell's font, sized in points of the page; a family not installed here falls back to the
    ' generic sans serif.
    Private Shared Function MakeFont(f As IXLFont) As Font
        Dim family As FontFamily
        Try
            family = New FontFamily(f.FontName)
        Catch ex As ArgumentException
            family = FontFamily.GenericSansSerif
        End Try
        Return New Font(family, CSng(f.FontSize), If(f.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.World)
    End Function

    ''' <summary>Prints every page on A4 to printerName (the default printer when it is "").</summary>
    Public Sub Print(printerName As String)
        Using pd As New PrintDocument()
            pd.PrintController = New StandardPrintController()
            If printerName <> "" Then pd.PrinterSettings.PrinterName = printerName
            For Each size As PaperSize In pd.PrinterSettings.PaperSizes
                If size.Kind = PaperKind.A4 Then pd.DefaultPageSettings.PaperSize = size
            Next
            Dim i = 0
            AddHandler pd.PrintPage,
                Sub(sender, e)
                    ' Mono places text wrongly in the default display unit.
                    e.Graphics.PageUnit = GraphicsUnit.Point
                    DrawPage(e.Graphics, i, New RectangleF(0, 0, e.PageBounds.Width * 0.72F, e.PageBounds.Height * 0.72F))
                    i += 1
                    e.HasMorePages = i < Pages.Count
                End Sub
            pd.Print()
        End Using
    End Sub
End Class

''' <summary>Shows a document's pages as A4 sheets one under the other, scrolling.</summary>
Public Class ReportViewer
    Inherits Panel

    ' A4 at 96 dpi, and the gap around the sheets, in pixels.
    Private Const PageW As Integer = 794, PageH As Integer = 1123, Gap As Integer = 16
    Private _doc As ReportDocument

    Public Sub New()
        AutoScroll = True
        DoubleBuffered = True
        BackColor = Color.DimGray
    End Sub

    Public WriteOnly Property Document As ReportDocument
        Set(value As ReportDocument)
            _doc = value
            AutoScrollMinSize = New Size(PageW + 2 * Gap, value.Pages.Count * (PageH + Gap) + Gap)
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _doc Is Nothing Then Return
        For i = 0 To _doc.Pages.Count - 1
            Dim r As New Rectangle(AutoScrollPosition.X + Math.Max(Gap, (ClientSize.Width - PageW) \ 2),
                                   AutoScrollPosition.Y + Gap + i * (PageH + Gap), PageW, PageH)
            If Not r.IntersectsWith(e.ClipRectangle) Then Continue For
            e.Graphics.FillRectangle(Brushes.White, r)
            _doc.DrawPage(e.Graphics, i, r)
        Next
    End Sub
End Class
