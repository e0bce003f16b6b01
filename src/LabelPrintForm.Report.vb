' Lays out printed labels on a spreadsheet report in one of two formats chosen by the radGennPinn
' and radYomitori radio buttons. The full tag carries a barcode, code, names, quantity, captions
' and a 検印 box, while the compact tag carries only a barcode, code, name and counts.
' SetRepPageBegin opens the template sheet for the chosen format on XlsxReport1. SetRepMeisaiRow
' then writes one label per call at an offset worked out from its running position intXlsCol.
' SetRepChangingPage moves to a fresh page and sets that position and the output count back to
' zero through its ByRef arguments. All three methods read the same radio buttons on each call, so
' offsets, sheet and design rows stay matched only while the selection stays the same for a whole
' print run.
Partial Public Class LabelPrintForm
    Inherits BaseForm

    '----------------------------------------------------------------------
    '    各種定数宣言
    '----------------------------------------------------------------------
    'エクセルのシート名

    '----------------------------------------------------------------------
    '    定数宣言
    '----------------------------------------------------------------------
    ''' <summary>画面固有の画面モード</summary>
    Private Enum MyMode
        ''' <summary>初期表示時のエラー発生</summary>
        InitErr = 0
        ''' <summary>初期表示処理</summary>
        Init = 1
        ''' <summary>表示処理（検索、絞り込み、クリア後再表示）</summary>
        Display = 2
    End Enum

    ''' <summary>カラム名称プロパティ</summary>
    Private Enum enmCol
        ''' <summary>品番</summary>
        ProductCode = 0
        ''' <summary>品名</summary>
        ProductName
        ''' <summary>規格</summary>
        Spec
        ''' <summary>倉庫略称</summary>
        SoukoRm
        ''' <summary>仕入先略称</summary>
        SirskRm
        ''' <summary>納期</summary>
        NewYmd
        ''' <summary>列の終端</summary>
        ListEnd
    End Enum

    ''' <summary>
    ''' Writes one label from drDisp(intMeisaiCnt). intXlsCol is the label's running position on the
    ''' current page and is turned into row and column offsets for the template markers; ii is the
    ''' zero-based copy number. When radGennPinn is not checked, the compact layout is written even
    ''' if radYomitori is also unchecked, and in that case both offsets stay at their default of
    ''' zero.
    ''' </summary>
    Private Sub SetRepMeisaiRow(ByVal drDisp() As DataRow, ByVal intMeisaiCnt As Integer, ByVal intXlsCol As Integer, ByVal intDenCnt As Integer, ByVal ii As Integer)

        ' Local handle to XlsxReport1, taken after the offsets are known; every cell of the label
        ' is written through it.
        Dim CR As AdvanceSoftware.VBReport8.CellReport
        Dim shxlsRow As Integer
        Dim shxlsCol As Integer
        ' One BarCode object per call. It is set up as JAN or QR from the row's JAN_CD, and its
        ' PNG image is placed in the matching cell.
        Dim barCode As New AdvanceSoftware.VBReport8.BarCode.BarCode()
        Dim wkKeisenBorder As AdvanceSoftware.VBReport8.BorderStyle
        Dim wkKeisenColor As AdvanceSoftware.VBReport8.xlColor
        ' Thin black is the only line style used; every ruled line below passes these two values.
        wkKeisenBorder = AdvanceSoftware.VBReport8.BorderStyle.Thin
        wkKeisenColor = AdvanceSoftware.VBReport8.xlColor.Black

        ' Any exception from a cell write or a DataRow conversion is rethrown unchanged, so a
        ' failing label stops part way with its earlier cells already written.
        Try

            ' Position zero is the first slot on a page and sits on the template markers with no
            ' offset. SetRepChangingPage resets intXlsCol to this value.
            If 0 = intXlsCol Then
                shxlsCol = 0
                shxlsRow = 0
            ElseIf Me.radGennPinn.Checked = True Then
                ' Column offset: one block of CINT_DATA_COL columns per full group of 2 *
                ' CINT_DATA_ROW positions. CInt rounds to nearest, but whenever this test fails
                ' the floor is 0, so both branches give Floor(intXlsCol / (2 * CINT_DATA_ROW)) *
                ' CINT_DATA_COL.
                If CInt(intXlsCol / CINT_DATA_ROW / 2) >= 1 Then
                    shxlsCol = (Math.Floor(intXlsCol / CINT_DATA_ROW / 2)) * CINT_DATA_COL
                Else
                    shxlsCol = 0
                End If
                ' Row offset is intXlsCol modulo 2 * CINT_DATA_ROW. With R standing for
                ' CINT_DATA_ROW, intXlsCol = 5R gives 5R - 2 * 2R = R for the row, and 2 *
                ' CINT_DATA_COL from the step above for the column.
                If intXlsCol / CINT_DATA_ROW >= 2 Then
                    shxlsRow = (intXlsCol) - CInt(Math.Floor(intXlsCol / (CINT_DATA_ROW * 2)) * (CINT_DATA_ROW * 2))
                Else
                    ' Below 2 * CINT_DATA_ROW this reduces to intXlsCol itself, because ((x + R) /
                    ' R - 1) * R = x. That is the same result the modulo gives.
                    shxlsRow = (((intXlsCol + CINT_DATA_ROW) / CINT_DATA_ROW) - 1) * CINT_DATA_ROW
                End If
            ElseIf radYomitori.Checked = True Then
                ' The compact layout repeats the same arithmetic with CINT_DATA_ROW_2 and
                ' CINT_DATA_COL_2, but a column block holds three groups of rows instead of two.
                ' As above, both branches give Floor(intXlsCol / (3 * CINT_DATA_ROW_2)) *
                ' CINT_DATA_COL_2.
                If CInt(intXlsCol / CINT_DATA_ROW_2 / 3) >= 1 Then
                    shxlsCol = (Math.Floor(intXlsCol / CINT_DATA_ROW_2 / 3)) * CINT_DATA_COL_2
                Else
                    shxlsCol = 0
                End If
                ' Row offset is intXlsCol modulo 3 * CINT_DATA_ROW_2. With R2 standing for
                ' CINT_DATA_ROW_2, intXlsCol = 7R2 gives 7R2 - 2 * 3R2 = R2 for the row, and 2 *
                ' CINT_DATA_COL_2 for the column.
                If intXlsCol / CINT_DATA_ROW_2 >= 3 Then
                    shxlsRow = (intXlsCol) - CInt(Math.Floor(intXlsCol / (CINT_DATA_ROW_2 * 3)) * (CINT_DATA_ROW_2 * 3))
                Else
                    ' Below 3 * CINT_DATA_ROW_2 this again reduces to intXlsCol, which matches the
                    ' modulo.
                    shxlsRow = (((intXlsCol + CINT_DATA_ROW_2) / CINT_DATA_ROW_2) - 1) * CINT_DATA_ROW_2
                End If
            End If

            ' Each Cell call below names a template marker and shifts it by shxlsRow and shxlsCol,
            ' so one set of markers serves every label slot on the page.
            CR = Me.XlsxReport1

            ' Full tag: first the barcode, code, quantity, names, counts and fixed captions, then
            ' the optional outer frame, and last the inner field boxes, which are drawn whether or
            ' not the frame option is on.
            If radGennPinn.Checked = True Then
                ' The JAN barcode is used only when the trimmed value is non-blank and exactly 13
                ' characters long; that trimmed value is what gets encoded. Anything else falls
                ' back to a QR code of the product code.
                If Not CStr(drDisp(intMeisaiCnt)("JAN_CD")).Trim = "" And CStr(drDisp(intMeisaiCnt)("JAN_CD")).Trim.Length = CINT_DATA_COL Then
                    'JANコードのデータが示すバーコード（13）
                    barCode.Type = AdvanceSoftware.VBReport8.BarCode.BarCodeType.JAN13
                    barCode.Value = CStr(drDisp(intMeisaiCnt)("JAN_CD")).Trim()
                    barCode.QRModel = AdvanceSoftware.VBReport8.BarCode.QRModel.Model2

                    ' Size is given in millimetres here, while the QR branch sets it in dots. Both
                    ' read the scaled size back in millimetres to place the image.
                    barCode.Unit = AdvanceSoftware.VBReport8.BarCode.Unit.Mm
                    barCode.BarHeight = 20    'ﾊﾞｰｺｰﾄﾞ高さmmセット 
                    barCode.BarWidth = 60     'ﾊﾞｰｺｰﾄﾞ幅mmセット
                    barCode.DpiX = 600
                    barCode.DpiY = 400
                    barCode.Element = 30
                    ' The width and height passed to AddImage are read after every size and DPI
                    ' setting above, so those settings must stay ahead of these two lines to take
                    ' effect in the placed image.
                    Dim hei3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Height 'ﾊﾞｰｺｰﾄﾞ高さItem単位セット
                    Dim wid3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Width  'ﾊﾞｰｺｰﾄﾞ幅Item単位セット


                    ' The JAN image goes into the JAN cell, and the QR cell is set to an empty
                    ' value so nothing is left in it for this label.
                    CR.Cell("**JANコード", shxlsRow, shxlsCol).Drawing.AddImage(barCode.GetBarCodeImage(System.Drawing.Imaging.ImageFormat.Png), wid3, hei3)
                    CR.Cell("**QRコード", shxlsRow, shxlsCol).Value = ""
                    ' The printed code is the trimmed HIN_CD, the same value the QR branch
                    ' encodes.
                    CR.Cell("**商品コード", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_CD")).Trim

                    ' A quantity of zero or less blanks the caption and leaves the quantity cell
                    ' unwritten. A DBNull in this column, or in any column read with CStr, throws
                    ' InvalidCastException, which the Catch rethrows.
                    If CInt(drDisp(intMeisaiCnt)("HIRI_SUR")) > 0 Then
                        CR.Cell("**入数タイトル", shxlsRow, shxlsCol).Value = G_IRISUU
                        CR.Cell("**入数", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIRI_SUR"))
                    Else
                        CR.Cell("**入数タイトル", shxlsRow, shxlsCol).Value = ""
                    End If

                    CR.Cell("**品名２", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_NM2"))
                    CR.Cell("**商品名", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_NM"))
                    ' The total is the text box contents as typed, and the sheet number is
                    ' 1-based: ii = 2 of a total of 5 prints 3 and 5.
                    CR.Cell("**総枚数", shxlsRow, shxlsCol).Value = Me.txtMaisuu.Text
                    CR.Cell("**枚数", shxlsRow, shxlsCol).Value = ii + 1
                    ' The company name, spec caption and other captions come from AppGlobals and
                    ' the G_ values, so each label repeats them whatever the template holds.
                    CR.Cell("**会社名", shxlsRow, shxlsCol).Value = AppGlobals.gstrKaiMei
                    CR.Cell("**規格タイトル", shxlsRow, shxlsCol).Value = AppGlobals.gstrKIKAKU_TITLE
                    CR.Cell("**現品票タイトル", shxlsRow, shxlsCol).Value = G_GENNPINN
                    CR.Cell("**商品コードタイトル", shxlsRow, shxlsCol).Value = G_HINCD
                    CR.Cell("**品名タイトル", shxlsRow, shxlsCol).Value = G_HINNM
                    CR.Cell("**検印タイトル1", shxlsRow, shxlsCol).Value = G_KENNINN_1
                    CR.Cell("**検印タイトル2", shxlsRow, shxlsCol).Value = G_KENNINN_2

                Else
                    'QRコード(2)
                    barCode.Type = AdvanceSoftware.VBReport8.BarCode.BarCodeType.QR
                    ' Fallback for a blank or wrong-length JAN_CD: a QR image of 120 by 120 dots
                    ' at 700 dpi, placed at the millimetre size GetScaleSize reports.
                    barCode.QRModel = AdvanceSoftware.VBReport8.BarCode.QRModel.Model2
                    barCode.Unit = AdvanceSoftware.VBReport8.BarCode.Unit.Dot
                    barCode.BarHeight = 120    'ﾊﾞｰｺｰﾄﾞ高さﾄﾞｯﾄセット 
                    barCode.BarWidth = 120     'ﾊﾞｰｺｰﾄﾞ幅ﾄﾞｯﾄセット
                    barCode.DpiX = 700
                    barCode.DpiY = 700
                    barCode.Element = 30
                    ' Encodes the same trimmed HIN_CD that is printed as text below.
                    barCode.Value = CStr(drDisp(intMeisaiCnt)("HIN_CD")).Trim
                    Dim hei3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Height 'ﾊﾞｰｺｰﾄﾞ高さItem単位セット
                    Dim wid3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Width  'ﾊﾞｰｺｰﾄﾞ幅Item単位セット

                    ' Mirror of the JAN branch: the JAN cell is blanked and the image goes into
                    ' the QR cell. All other cells are written the same way as in the JAN branch.
                    CR.Cell("**JANコード", shxlsRow, shxlsCol).Value = ""
                    CR.Cell("**QRコード", shxlsRow, shxlsCol).Drawing.AddImage(barCode.GetBarCodeImage(System.Drawing.Imaging.ImageFormat.Png), wid3, hei3)
                    CR.Cell("**商品コード", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_CD")).Trim
                    If CInt(drDisp(intMeisaiCnt)("HIRI_SUR")) > 0 Then
                        CR.Cell("**入数タイトル", shxlsRow, shxlsCol).Value = G_IRISUU
                        CR.Cell("**入数", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIRI_SUR"))
                    Else
                        CR.Cell("**入数タイトル", shxlsRow, shxlsCol).Value = ""
                    End If

                    CR.Cell("**品名２", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_NM2"))
                    CR.Cell("**商品名", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_NM"))
                    CR.Cell("**総枚数", shxlsRow, shxlsCol).Value = Me.txtMaisuu.Text
                    CR.Cell("**枚数", shxlsRow, shxlsCol).Value = ii + 1

                    CR.Cell("**会社名", shxlsRow, shxlsCol).Value = AppGlobals.gstrKaiMei
                    CR.Cell("**規格タイトル", shxlsRow, shxlsCol).Value = AppGlobals.gstrKIKAKU_TITLE
                    CR.Cell("**現品票タイトル", shxlsRow, shxlsCol).Value = G_GENNPINN
                    CR.Cell("**商品コードタイトル", shxlsRow, shxlsCol).Value = G_HINCD
                    CR.Cell("**品名タイトル", shxlsRow, shxlsCol).Value = G_HINNM
                    CR.Cell("**検印タイトル1", shxlsRow, shxlsCol).Value = G_KENNINN_1
                    CR.Cell("**検印タイトル2", shxlsRow, shxlsCol).Value = G_KENNINN_2

                End If

                ' Outer frame, drawn only when radKeisenn_Ari is checked: left edges on markers L1
                ' to L13, right edges on C20 and R2 to R13, then the top and bottom edges below.
                If radKeisenn_Ari.Checked = True Then
                    CR.Cell("**L1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L2", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L3", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L4", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L5", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L6", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L7", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L8", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L9", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L10", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L11", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L12", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L13", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**C20", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R2", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R3", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R4", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R5", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R6", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R7", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R8", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R9", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R10", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R11", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R12", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R13", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                    '横線
                    CR.Cell("**L1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)

                    ' Top edges across the header run along the title, T1 and company name cells,
                    ' plus C20 at the right end.
                    CR.Cell("**現品票タイトル", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**会社名", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)

                    CR.Cell("**C20", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    ' The bottom edge of the frame runs along L13, U2 and R13.
                    CR.Cell("**L13", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R13", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                End If

                ' From here on, borders are drawn for every full tag regardless of radKeisenn_Ari.
                ' Each field is boxed by top and bottom lines on its cells, with a left line on
                ' the first cell and a right line on the last.
                CR.Cell("**商品コードタイトル1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル3", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル3", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル4", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル4", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コードタイトル4", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                ' Code value box: 商品コード opens it on the left and 商品コード5 closes it on the right.
                CR.Cell("**商品コード", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード3", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード3", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード4", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード4", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード5", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード5", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品コード5", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                ' The quantity caption and value boxes are drawn even when HIRI_SUR is zero or
                ' less and the caption was blanked.
                CR.Cell("**入数タイトル1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数タイトル2", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                CR.Cell("**入数", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数3", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数3", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**入数3", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                ' Spec caption box, running 規格タイトル1 to 規格タイトル4. Its text comes from
                ' AppGlobals.gstrKIKAKU_TITLE, written above.
                CR.Cell("**規格タイトル1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル3", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル3", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル4", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル4", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**規格タイトル4", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                ' Second name box, 品名２ to 品名3, followed by the name caption box and the main name
                ' box in the same pattern.
                CR.Cell("**品名２", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名２", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名２", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名3", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名3", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名3", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                CR.Cell("**品名タイトル1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**品名タイトル2", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                CR.Cell("**商品名", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**商品名2", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                ' Caption column of the 検印 block: 11 carries the top line and 12 the bottom, and
                ' all four cells get left and right lines, which closes one tall box.
                CR.Cell("**検印タイトル11", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル11", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル11", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル1", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル2", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル2", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル12", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル12", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印タイトル12", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                ' Blank area of the 検印 block: only its perimeter is drawn. Left lines go on the 1x
                ' cells, right lines on the 4x cells, the top on the x1 cells and the bottom on
                ' the x4 cells.
                CR.Cell("**検印空白11", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白11", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白12", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白13", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白14", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白14", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)

                CR.Cell("**検印空白21", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白24", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)

                CR.Cell("**検印空白31", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白34", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)

                CR.Cell("**検印空白41", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白41", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白42", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白43", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白44", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                CR.Cell("**検印空白44", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)


            Else
                ' The same JAN rule as the full tag: non-blank and exactly 13 characters after
                ' trimming.
                If Not CStr(drDisp(intMeisaiCnt)("JAN_CD")).Trim = "" And CStr(drDisp(intMeisaiCnt)("JAN_CD")).Trim.Length = CINT_DATA_COL Then
                    ' Compact tag: a shorter, wider JAN image (15 by 65 mm at 200 by 100 dpi) and
                    ' only the code, name and counts. This layout writes no captions and draws no
                    ' inner boxes.
                    barCode.Type = AdvanceSoftware.VBReport8.BarCode.BarCodeType.JAN13
                    barCode.Value = CStr(drDisp(intMeisaiCnt)("JAN_CD")).Trim()
                    barCode.QRModel = AdvanceSoftware.VBReport8.BarCode.QRModel.Model2

                    barCode.Unit = AdvanceSoftware.VBReport8.BarCode.Unit.Mm
                    barCode.BarHeight = 15    'ﾊﾞｰｺｰﾄﾞ高さmmセット 
                    barCode.BarWidth = 65     'ﾊﾞｰｺｰﾄﾞ幅mmセット
                    barCode.DpiX = 200
                    barCode.DpiY = 100
                    barCode.Element = 30
                    Dim hei3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Height 'ﾊﾞｰｺｰﾄﾞ高さItem単位セット
                    Dim wid3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Width  'ﾊﾞｰｺｰﾄﾞ幅Item単位セット


                    ' As on the full tag, the barcode cell not used for this row is blanked.
                    CR.Cell("**JANコード", shxlsRow, shxlsCol).Drawing.AddImage(barCode.GetBarCodeImage(System.Drawing.Imaging.ImageFormat.Png), wid3, hei3)
                    CR.Cell("**QRコード", shxlsRow, shxlsCol).Value = ""
                    CR.Cell("**商品コード", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_CD")).Trim
                    CR.Cell("**商品名", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_NM"))
                    CR.Cell("**総枚数", shxlsRow, shxlsCol).Value = Me.txtMaisuu.Text
                    CR.Cell("**枚数", shxlsRow, shxlsCol).Value = ii + 1
                Else
                    'QRコード(2)
                    barCode.Type = AdvanceSoftware.VBReport8.BarCode.BarCodeType.QR
                    ' The QR fallback is smaller than on the full tag: 90 by 90 dots at 900 dpi.
                    barCode.QRModel = AdvanceSoftware.VBReport8.BarCode.QRModel.Model2
                    barCode.Unit = AdvanceSoftware.VBReport8.BarCode.Unit.Dot
                    barCode.BarHeight = 90    'ﾊﾞｰｺｰﾄﾞ高さﾄﾞｯﾄセット 
                    barCode.BarWidth = 90     'ﾊﾞｰｺｰﾄﾞ幅ﾄﾞｯﾄセット
                    barCode.DpiX = 900
                    barCode.DpiY = 900
                    barCode.Element = 30
                    ' As on the full tag, the QR code encodes the trimmed code printed below.
                    barCode.Value = CStr(drDisp(intMeisaiCnt)("HIN_CD")).Trim

                    Dim hei3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Height 'ﾊﾞｰｺｰﾄﾞ高さItem単位セット
                    Dim wid3 As Double = barCode.GetScaleSize(AdvanceSoftware.VBReport8.BarCode.Unit.Mm).Width  'ﾊﾞｰｺｰﾄﾞ幅Item単位セット

                    ' The JAN cell is blanked and the QR image takes the QR cell; the code, name
                    ' and counts match the JAN branch.
                    CR.Cell("**JANコード", shxlsRow, shxlsCol).Value = ""
                    CR.Cell("**QRコード", shxlsRow, shxlsCol).Drawing.AddImage(barCode.GetBarCodeImage(System.Drawing.Imaging.ImageFormat.Png), wid3, hei3)
                    CR.Cell("**商品コード", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_CD")).Trim
                    CR.Cell("**商品名", shxlsRow, shxlsCol).Value = CStr(drDisp(intMeisaiCnt)("HIN_NM"))
                    CR.Cell("**総枚数", shxlsRow, shxlsCol).Value = Me.txtMaisuu.Text
                    CR.Cell("**枚数", shxlsRow, shxlsCol).Value = ii + 1

                End If


                ' Outer frame of the compact tag, again drawn only with radKeisenn_Ari: left edges
                ' on L1 to L9 and right edges on R1 to R9.
                If radKeisenn_Ari.Checked = True Then
                    CR.Cell("**L1", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L2", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L3", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L4", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L5", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L6", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L7", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L8", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**L9", shxlsRow, shxlsCol).Attr.LineLeft(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R1", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R2", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R3", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R4", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R5", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R6", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R7", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R8", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R9", shxlsRow, shxlsCol).Attr.LineRight(wkKeisenBorder, wkKeisenColor)

                    '横線
                    CR.Cell("**L1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    ' The top edge runs T1 to T14 and R1; the bottom edge below runs along L9, U1
                    ' to U14 and R9.
                    CR.Cell("**T1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T2", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T3", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T4", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T5", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T6", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T7", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T8", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T9", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T10", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T11", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T12", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T13", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**T14", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R1", shxlsRow, shxlsCol).Attr.LineTop(wkKeisenBorder, wkKeisenColor)

                    CR.Cell("**L9", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U1", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U2", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U3", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U4", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U5", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U6", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U7", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U8", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U9", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U10", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U11", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U12", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U13", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**U14", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)
                    CR.Cell("**R9", shxlsRow, shxlsCol).Attr.LineBottom(wkKeisenBorder, wkKeisenColor)


                End If
            End If

            ' Only the local reference is cleared. XlsxReport1 and everything written to it stay
            ' in place for the next label.
            CR = Nothing

        Catch ex As Exception
            ' Passed on to PrintData, whose Catch stops the print and reports ex.Message.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Opens the template sheet of the selected format for writing. When neither radio button is
    ''' checked, no sheet is started.
    ''' </summary>
    Private Sub SetRepPageBegin()

        ' The sheet picked here has to match the layout SetRepMeisaiRow writes; both are chosen by
        ' the same radio buttons.
        If radGennPinn.Checked = True Then
            '現品票左上で書き込み開始
            XlsxReport1.Page.Start(C_XLS_SHEET_NM_KENPIN, "1")
        ElseIf radYomitori.Checked = True Then
            '読取りコードのみ左上で書き込み開始
            XlsxReport1.Page.Start(C_XLS_SHEET_NM_YOMITORI, "1")
        End If
    End Sub

    ''' <summary>
    ''' Ends the current page and starts the next, then sets intXlsCol and intOutCnt back to zero
    ''' through ByRef, so the next SetRepMeisaiRow call writes the first slot with no offset.
    ''' intPageNo is not changed here.
    ''' </summary>
    Private Sub SetRepChangingPage(ByRef intOutCnt As Integer, ByRef intPageNo As Integer, ByRef intXlsCol As Integer, ByVal intLabtuNoCnt As Integer)

        Dim strErrMsg As String = ""

        Try
            ' Moves on to a new page before the design rows are repeated for it.
            XlsxReport1.Page.Next(True)

            If Me.radGennPinn.Checked = True Then
                ' Design rows are repeated with the start-row and page-row constants of the full
                ' tag or of the compact tag, matching the sheet SetRepPageBegin opened.
                XlsxReport1.Page.Repeat(C_DSN_START_ROW_1, C_DSN_PAGEROW_1)
            ElseIf radYomitori.Checked = True Then
                XlsxReport1.Page.Repeat(C_DSN_START_ROW_2, C_DSN_PAGEROW_2)
            End If

            ' The counters are reset only after both report calls return; an exception from either
            ' call jumps past these two lines.
            intXlsCol = 0
            intOutCnt = 0

        Catch ex As Exception
            ' The error is shown and swallowed, so a failed page change leaves the counters as
            ' they were.
            MessageBox.Show(strErrMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

End Class
