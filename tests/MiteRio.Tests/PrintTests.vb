Imports ClosedXML.Excel

''' <summary>
''' F10 発行 through the preview and straight to the PDF queue, read back from the saved workbook.
''' </summary>
Public Class PrintTests
    Inherits ProgramTest

    ''' <summary>Prints the first <paramref name="rows"/> grid rows and opens the saved workbook.</summary>
    Private Function Print(ByVal frm As LabelPrintForm, ByVal rows As Integer) As XLWorkbook
        ' Each call starts from a fresh search from 2000/01/01, clears every selection, then
        ' selects grid rows 0 to rows-1 across five columns, so only those products are printed.
        Search(frm)
        frm.btnAllCancel.PerformClick()
        frm.spdBody_Sheet1.AddSelection(0, 0, rows, 5)
        ' With preview on, F10 must open exactly one modal preview and no message box; the timer
        ' in CloseDialogs closes it so the click returns and the saved workbook can be opened.
        Assert.Equal({"preview"}, CloseDialogs(Sub() frm.btnF10.PerformClick()))
        Return New XLWorkbook(Path.Combine(gstrMyTmpDirNm, "現品票.xlsx"))
    End Function

    ''' <summary>The cell of marker <paramref name="name"/> on the template sheet, moved x right and y down, on page <paramref name="page"/>.</summary>
    Private Function At(ByVal doc As XLWorkbook, ByVal sheet As String, ByVal name As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal page As Integer = 1) As IXLCell
        ' The template is reopened on every call and the first used cell whose text equals the
        ' marker fixes the base cell; for example, a marker at row r, column c with x=20, y=13
        ' gives row r+13, column c+20 on the sheet named after the page number.
        Using tpl As New XLWorkbook(Path.Combine(gstrXlsDirNm, "FkHb_ListFmtML71_現品票.xlsx"))
            Dim marker As IXLCell = tpl.Worksheet(sheet).CellsUsed().First(Function(c) c.GetString() = name)
            Return doc.Worksheet(page.ToString()).Cell(marker.Address.RowNumber + y, marker.Address.ColumnNumber + x)
        End Using
    End Function

    ''' <summary>
    ''' Only a picture whose top-left anchor is exactly this cell counts, so an image that merely
    ''' covers the cell from elsewhere returns False.
    ''' </summary>
    Private Function HasPicture(ByVal cell As IXLCell) As Boolean
        Return cell.Worksheet.Pictures.Any(Function(p) p.TopLeftCell.Address.RowNumber = cell.Address.RowNumber AndAlso
                                                        p.TopLeftCell.Address.ColumnNumber = cell.Address.ColumnNumber)
    End Function

    <Fact>
    Public Sub PrintWithPreview_PlacesEachCopyAtItsSlot_WithJanOrQr_AndLinesOnlyWhenAsked()
        Using frm As LabelPrintForm = OpenForm()
            frm.txtMaisuu.Text = "2"
            frm.cboRow.Text = "2"
            ' Two copies each of P001 and P002 give four tags; each later slot is the base cell
            ' shifted by 20 columns or 13 rows.
            Dim doc As XLWorkbook = Print(frm, 2)
            ' 列2 行1 start: P001 in slots 2 and 3, P002 in slots 4 and 5, filling left to right.
            Dim slots = {({20, 0, "P001", "1"}), ({0, 13, "P001", "2"}), ({20, 13, "P002", "1"}), ({0, 26, "P002", "2"})}
            For Each s In slots
                Assert.Equal(s(2), At(doc, "現品票", "**商品コード", s(0), s(1)).GetString())
                ' The copy number is read through Value and CStr because the cell may hold a
                ' number rather than text.
                Assert.Equal(s(3), CStr(At(doc, "現品票", "**枚数", s(0), s(1)).Value))
                Assert.Equal("2", At(doc, "現品票", "**総枚数", s(0), s(1)).GetString())
                ' P001 has a JAN code in the test rows, so it gets the JAN picture; P002's JAN is
                ' empty, so it gets a QR picture instead.
                Assert.Equal(s(2) = "P001", HasPicture(At(doc, "現品票", "**JANコード", s(0), s(1))))
                Assert.Equal(s(2) = "P002", HasPicture(At(doc, "現品票", "**QRコード", s(0), s(1))))
                Assert.NotEqual(XLBorderStyleValues.None, At(doc, "現品票", "**L1", s(0), s(1)).Style.Border.LeftBorder)
            Next
            Assert.Equal("Pen Black", At(doc, "現品票", "**商品名", 20, 0).GetString())
            ' Slot 1 stays blank because printing starts at the second slot.
            Assert.Equal("", At(doc, "現品票", "**商品コード", 0, 0).GetString())
            ' Every "**" marker on page 1 must have been filled or cleared, including those in
            ' unused slots.
            Assert.DoesNotContain(doc.Worksheet("1").CellsUsed(), Function(c) c.GetString().StartsWith("**"))

            frm.radKeisenn_Nasi.Checked = True
            doc = Print(frm, 1)
            ' With lines off, the reprinted slot 2 has no left border at the L1 marker.
            Assert.Equal(XLBorderStyleValues.None, At(doc, "現品票", "**L1", 20, 0).Style.Border.LeftBorder)
        End Using
    End Sub

    <Fact>
    Public Sub Print_StartsANewPageAfterTenOrTwentySevenLabels()
        Using frm As LabelPrintForm = OpenForm()
            frm.txtMaisuu.Text = "4"
            ' Four copies of three products give twelve tags: P001 fills tags 1-4, P002 fills 5-8
            ' and P003 fills 9-12.
            Dim doc As XLWorkbook = Print(frm, 3)
            ' Twelve full tags: the eleventh, P003's third copy, opens page 2.
            Assert.Equal(2, doc.Worksheets.Count)
            Assert.Equal("P003", At(doc, "現品票", "**商品コード", 0, 0, 2).GetString())
            Assert.Equal("3", CStr(At(doc, "現品票", "**枚数", 0, 0, 2).Value))
            ' Tag 10 sits in the right column of the fifth label row, offset (20, 4×13=52), and is
            ' P003's second copy.
            Assert.Equal("P003", At(doc, "現品票", "**商品コード", 20, 52).GetString())

            frm.radYomitori.Checked = True
            frm.txtMaisuu.Text = "10"
            ' Ten copies of three products give thirty code-only tags; P003 fills tags 21-30, so
            ' page 1 ends on its seventh copy.
            doc = Print(frm, 3)
            ' Thirty code-only tags: the 28th, P003's eighth copy, opens page 2.
            Assert.Equal(2, doc.Worksheets.Count)
            Assert.Equal("P003", At(doc, "読取コードのみ", "**商品コード", 32, 72).GetString())
            Assert.Equal("8", CStr(At(doc, "読取コードのみ", "**枚数", 0, 0, 2).Value))
            ' Page 1's first tag is P001, which has a JAN code, so its picture is anchored at the
            ' JAN marker of the code-only layout.
            Assert.True(HasPicture(At(doc, "読取コードのみ", "**JANコード", 0, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub Print_CodeOnlyQrHoldsTheTrimmedCode_AndAFailedLabelStopsThePrintWithItsError()
        FK01_Finalize()
        ' P002's code gets trailing spaces, and P003's name column is made nullable and set to
        ' NULL to make its label fail.
        TestEnv.Start(Rows & "UPDATE M52_HIN SET HIN_CD = 'P002  ' WHERE HIN_CD = 'P002';
ALTER TABLE M52_HIN MODIFY HIN_NM VARCHAR(100) NULL; UPDATE M52_HIN SET HIN_NM = NULL WHERE HIN_CD = 'P003';")
        Using frm As LabelPrintForm = OpenForm()
            frm.radYomitori.Checked = True
            Dim doc As XLWorkbook = Print(frm, 2)
            Dim reader As New ZXing.BarcodeReader()
            reader.Options.PossibleFormats = {ZXing.BarcodeFormat.QR_CODE}
            ' Every picture on page 1 is decoded as a QR code; pictures that do not decode, such
            ' as P001's JAN barcode, are dropped.
            Dim codes = doc.Worksheet("1").Pictures.Select(Function(p) reader.Decode(New Bitmap(p.ImageStream))).Where(Function(r) r IsNot Nothing)
            Assert.Equal({"P002"}, codes.Select(Function(r) r.Text).ToArray())

            frm.btnAllCancel.PerformClick()
            frm.spdBody_Sheet1.AddSelection(2, 0, 1, 5)
            Dim msgs = CloseDialogs(Sub() frm.btnF10.PerformClick())
            ' Printing P003 (grid row 2) alone must show exactly one message, ending with
            ' PrintData.
            Assert.EndsWith("PrintData", Assert.Single(msgs))
        End Using
    End Sub

    <Fact>
    Public Sub PrintWithoutPreview_LandsAsPdf()
        Dim pdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' The start time is taken one second early so a file stamped within the same second is
        ' still counted.
        Dim started As Date = Date.UtcNow.AddSeconds(-1)
        Using frm As LabelPrintForm = OpenForm()
            frm.chkPreview.Checked = False
            Search(frm)
            Assert.Empty(CloseDialogs(Sub() frm.btnF10.PerformClick()))
        End Using
        Dim landed = Function() Directory.Exists(pdfDir) AndAlso Directory.GetFiles(pdfDir, "*.pdf").Any(
                         Function(f) File.GetLastWriteTimeUtc(f) >= started AndAlso New FileInfo(f).Length > 0)
        ' Polls up to 121 times at 500 ms, roughly a minute, for the PDF to appear.
        For waited As Integer = 0 To 120
            If landed() Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.True(landed())
        Dim log As String = File.ReadAllText(Path.Combine(gstrLogDirNm, "ML71.log"))
        ' The log must record the issue with the caption and the first selected row's product
        ' code.
        Assert.Contains("発行" & vbTab & "現品票, 1行目の商品コード: P001", log)
    End Sub

End Class
