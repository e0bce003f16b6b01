' Validates the label-print search conditions, loads matching products into the spreadsheet and
' prints the selected products as labels from an Excel template, either through a preview or
' directly. FncErrCheck checks the inputs that PrintData later parses with CInt. ReadData copies
' the controls into m_Joken and refills _dataSet through GetData_M52. ShowData copies m_dtHin into
' spdBody_Sheet1 and switches to Display mode, which enables F10. SubF10Syori copies the selected
' rows into m_dtPrintOn, picks a printer with CheckZenkaiPritner and builds the report with
' PrintData, sharing the progress form m_frmSyori with it. ReadIni seeds m_Joken from the form's
' INI section.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class LabelPrintForm
    Inherits BaseForm

    ''' <summary>
    ''' Returns 0 when every search and print input passes, else -255 after showing one message and
    ''' moving focus to the offending control; PrintData relies on these checks to rule out an empty
    ''' count and a zero start position.
    ''' </summary>
    Private Function FncErrCheck() As Integer
        Dim wstrErrMsg As String = ""
        Dim ret As Integer = -255

        Try
            ' The start date is required; the two date checks show their message directly and
            ' leave through Exit Try, so they skip the FncExit block.
            If Trim(txtChgYmdFr.Text) = "" Then
                ActiveControl = txtChgYmdFr
                MessageBox.Show("登録日の開始範囲を入力してください。", C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Try
            End If

            If Trim(txtChgYmdFr.Text) <> "" And Trim(txtChgYmdTo.Text) <> "" Then
                ' The comparison is on text, not on numbers or dates, so both ends must be written
                ' in the same fixed-width form to compare correctly.
                If txtChgYmdFr.Text > txtChgYmdTo.Text Then
                    ActiveControl = txtChgYmdTo
                    MessageBox.Show("登録日の範囲指定が不正です", C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
            End If

            '商品コードの範囲チェック
            If Trim(txtHinCdFr.Text) <> "" And Trim(txtHinCdTo.Text) <> "" Then
                ' Text comparison again: "20" sorts after "100", so the range "20" to "100" is
                ' rejected; focus goes to the from-field here, unlike the date check, which
                ' focuses the to-field.
                If txtHinCdFr.Text > txtHinCdTo.Text Then
                    ActiveControl = txtHinCdFr
                    wstrErrMsg = "商品の範囲指定が不正です"
                    GoTo FncExit
                End If
            End If

            '商品枚数チェック
            Select Case txtMaisuu.Text
                ' Only these exact texts count as missing; any other text passes here and reaches
                ' CInt in PrintData.
                Case "0"
                    wstrErrMsg = "枚数を入力してください。"
                    GoTo FncExit
                Case "00"
                    wstrErrMsg = "枚数を入力してください。"
                    GoTo FncExit
                Case "000"
                    wstrErrMsg = "枚数を入力してください。"
                    GoTo FncExit
                Case ""
                    wstrErrMsg = "枚数を入力してください。"
                    GoTo FncExit
            End Select

            '印刷開始位置（縦）のチェック
            If cboRow.Text.Trim() = "" Or cboRow.Text.Trim() = "0" Then
                wstrErrMsg = "印刷開始位置（縦）を指定してください"
                cboRow.Focus()
                GoTo FncExit
            End If

            '印刷開始位置（横）のチェック
            If cboCol.Text.Trim() = "" Or cboCol.Text.Trim() = "0" Then
                wstrErrMsg = "印刷開始位置（横）を指定してください"
                cboCol.Focus()
                GoTo FncExit
            End If

            ' The success path leaves through Exit Try, so the FncExit block below runs only after
            ' a GoTo.
            ret = 0
            Exit Try

FncExit:
            ' Re-enables the form and resets the cursor, then shows the message and clears it so
            ' that the Finally block does not show it a second time.
            Enabled = True
            Cursor = Cursors.Default

            If wstrErrMsg <> "" Then
                MessageBox.Show(wstrErrMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                wstrErrMsg = ""
            End If

        Catch ex As Exception
            ' The error text combines the exception message with the current method's type and
            ' name, and Finally shows it; the other methods in this class build it the same way.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            wstrErrMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name
        Finally
            If wstrErrMsg <> "" Then
                MessageBox.Show(wstrErrMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Copies the on-screen conditions into m_Joken and reloads _dataSet through GetData_M52;
    ''' returns 0 on success, or -255 on a load failure, a cancel or an exception, with any message
    ''' shown here.
    ''' </summary>
    Private Function ReadData() As Integer
        Dim wstrErrMsg As String = ""
        Dim ret As Integer = -255

        Try
            With m_Joken
                ' Codes and dates are trimmed; the classification fields are passed exactly as
                ' typed.
                .HinCdFr = txtHinCdFr.Text.Trim
                .HinCdTo = txtHinCdTo.Text.Trim
                .HinBnrCd1 = txtHinBnrCd1.Text
                .HinBnrCd2 = txtHinBnrCd2.Text
                .HinBnrCd3 = txtHinBnrCd3.Text
                .HinBnrCd4 = txtHinBnrCd4.Text
                .HinBnrCd5 = txtHinBnrCd5.Text
                .HinBnrCd6 = txtHinBnrCd6.Text
                .HinKbn1 = txtHinKbn1.Text
                .HinKbn2 = txtHinKbn2.Text
                .HinKbn3 = txtHinKbn3.Text
                .HinKbn4 = txtHinKbn4.Text
                .HinKbn5 = txtHinKbn5.Text
            End With

            m_Joken.ChgYmdFr = txtChgYmdFr.Text.Trim
            m_Joken.ChgYmdTo = txtChgYmdTo.Text.Trim


            '共通検索
            m_Joken.SoukoCd = txtSoukoCd.Text
            m_Joken.HinNm_Like = txtHinmei.Text
            m_Joken.SirskCd = txtSirskCd.Text


            '現品票・読み取りコード
            If radGennPinn.Checked = True Then
                m_Joken.Reiout = ReioutSyurui.Gennpinn
            ElseIf radYomitori.Checked = True Then
                m_Joken.Reiout = ReioutSyurui.YomitoriCd
            End If

            '経線有無
            If radKeisenn_Ari.Checked = True Then
                m_Joken.Keisenn = Kei_Senn.Ari
            ElseIf radKeisenn_Nasi.Checked = True Then
                m_Joken.Keisenn = Kei_Senn.Nasi
            End If

            ' The progress form, when one exists, gets 1 as its first value, matching the single
            ' CountUp(0) after the load.
            If Not m_frmSyori Is Nothing Then
                m_frmSyori.SetBarValue(1, 0, 0)
            End If

            'ＤＢ読込み
            If Not _dataSet Is Nothing Then
                _dataSet.Dispose()
                _dataSet = Nothing
            End If
            _dataSet = New DataSet

            If GetData_M52(_dataSet, wstrErrMsg) < 0 Then
                Exit Try
            End If

            If m_frmSyori Is Nothing = False Then
                m_frmSyori.CountUp(0)
                ' DoEvents lets the progress form process a click on its cancel button before
                ' CancelClicked is read.
                Application.DoEvents()
                If m_frmSyori.CancelClicked = True Then
                    wstrErrMsg = "処理を中止しました。"
                    Exit Try
                End If
            End If

            ret = 0

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            wstrErrMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name
        Finally
            If wstrErrMsg <> "" Then
                MessageBox.Show(wstrErrMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Fills spdBody_Sheet1 with one row per m_dtHin row, then switches to Display mode and sets
    ''' the column headers; returns 0, or -255 if the user cancels partway or an error occurs.
    ''' </summary>
    Private Function ShowData() As Integer
        Dim wstr As String = ""
        Dim ret As Integer = -255

        Try
            '表示
            'スプレッドシート設定

            With spdBody_Sheet1
                ' The row count follows m_dtHin exactly, so rows left from a previous search are
                ' removed; the text style is applied to the whole grid before filling.
                .RowCount = m_dtHin.Rows.Count
                .Cells(0, 0, .RowCount - 1, .ColumnCount - 1).StyleName = C_STYLENAME_TEXT

                For i As Integer = 0 To m_dtHin.Rows.Count - 1
                    Dim dr As DataRow = m_dtHin.Rows(i)
                    ' Six columns are copied as text; ToString turns a DBNull field into an empty
                    ' cell.
                    .Cells(i, enmCol.ProductCode).Text = dr.Item("HIN_CD").ToString()
                    .Cells(i, enmCol.ProductName).Text = dr.Item("HIN_NM").ToString()
                    .Cells(i, enmCol.Spec).Text = dr.Item("HIN_NM2").ToString()
                    .Cells(i, enmCol.SoukoRm).Text = dr.Item("SOUKO_RM").ToString()
                    .Cells(i, enmCol.SirskRm).Text = dr.Item("SIRSK_RM").ToString()
                    .Cells(i, enmCol.NewYmd).Text = dr.Item("TRK_YMD").ToString()

                    If m_frmSyori Is Nothing = False Then
                        m_frmSyori.CountUp(1)
                        Application.DoEvents()
                        ' A cancel jumps to FncExit with ret still -255, keeping the rows filled
                        ' so far and skipping the mode change and the headers.
                        If m_frmSyori.CancelClicked = True Then
                            wstr = "処理を中止しました。"
                            GoTo FncExit
                        End If
                    End If
                Next

            End With


            ' Display mode enables F10, so the rows can then be selected and printed.
            SubChangeMode(MyMode.Display)

            spdBody.ActiveSheet.ColumnHeader.Cells(0, enmCol.ProductCode).Text = "商品コード"
            spdBody.ActiveSheet.ColumnHeader.Cells(0, enmCol.ProductName).Text = "商品名"
            ' The spec column header comes from gstrKIKAKU_TITLE rather than from a fixed text.
            spdBody.ActiveSheet.ColumnHeader.Cells(0, enmCol.Spec).Text = gstrKIKAKU_TITLE
            spdBody.ActiveSheet.ColumnHeader.Cells(0, enmCol.SoukoRm).Text = "主倉庫略名"
            spdBody.ActiveSheet.ColumnHeader.Cells(0, enmCol.SirskRm).Text = "主仕入先略名"
            spdBody.ActiveSheet.ColumnHeader.Cells(0, enmCol.NewYmd).Text = "新規登録日"

            ret = 0

FncExit:

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            wstr = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name
        Finally
            If wstr <> "" Then
                MessageBox.Show(wstr, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Sets panel visibility and function-key states for the given mode and records the mode in
    ''' m_mode.
    ''' </summary>
    Private Sub SubChangeMode(ByVal PI_Mode As MyMode)
        Dim strMsg As String = ""

        Try
            Select Case PI_Mode
                Case MyMode.InitErr
                    ' InitErr hides the condition panel and leaves every key from F5 to F11 out of
                    ' use.
                    pnl1.Visible = False
                    SyoriBtnChg(SyoriBtnIdxCom.F5, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F6, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F7, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F8, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F9, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F10, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F11, SyoriBtnState.OutOfUse)

                Case MyMode.Init
                    pnl1.Visible = True
                    SyoriBtnChg(SyoriBtnIdxCom.F5, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F6, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F7, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F8, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F9, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F10, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F11, SyoriBtnState.OutOfUse)
                    ' Init hides the result panel until a search shows data.
                    Panel2.Visible = False

                Case MyMode.Display
                    ' Display makes F10 the only usable key from F5 to F11, the print handled by
                    ' SubF10Syori, and focuses the grid so rows can be selected.
                    Panel2.Visible = True
                    SyoriBtnChg(SyoriBtnIdxCom.F5, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F6, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F7, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F8, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F9, SyoriBtnState.OutOfUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F10, SyoriBtnState.CanUse)
                    SyoriBtnChg(SyoriBtnIdxCom.F11, SyoriBtnState.OutOfUse)

                    spdBody.Visible = True

                    ActiveControl = spdBody

                Case Else
                    ' An unknown mode only produces a message; m_mode is still assigned below.
                    strMsg = "入力パラメータが不正です。" & vbCrLf & _
                        "PI_Mode = " & PI_Mode & "  SubChangeModeプロシージャ"

            End Select

            m_mode = PI_Mode

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            strMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name

        Finally
            If strMsg <> "" Then
                MessageBox.Show(strMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Left empty: SubChangeMode keeps F5, F6, F8, F9 and F11 out of use in each mode it handles.
    ''' </summary>
    Protected Overrides Sub SubF5Syori()

    End Sub

    Protected Overrides Sub SubF6Syori()

    End Sub

    Protected Overrides Sub SubF8Syori()

    End Sub

    Protected Overrides Sub SubF9Syori()

    End Sub

    ''' <summary>
    ''' Prints the rows selected in the grid: checks the selection, the template and the printer,
    ''' copies the selected rows to m_dtPrintOn, loads their detail rows, builds the report with
    ''' PrintData and then previews or prints it.
    ''' </summary>
    Protected Overrides Sub SubF10Syori()
        Dim wstrErrMsg As String = ""
        Dim printer As String = ""
        Dim w_previewForm As FRM_COM01_Preview = Nothing

        Try
            '選択されている範囲を取得する
            Dim selections() As CellRange
            selections = spdBody_Sheet1.GetSelections()
            ' Exit Sub inside Try still runs Finally, which shows wstrErrMsg, restores the default
            ' printer and re-enables the form.
            If selections.Length = 0 Then
                wstrErrMsg = "出力対象データが選択されていません　一覧から出力したいデータを選択してください"
                Exit Sub
            End If


            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            'デザインファイル(Excel)の存在チェック
            If Com05_CheckFileExist(gstrXlsDirNm & "\" & m_ExcelTemplateNm, False) <> 0 Then
                wstrErrMsg = "デザインファイルがありません" & vbCrLf & _
                            "(" & gstrXlsDirNm & "\" & m_ExcelTemplateNm & ")"
                Exit Sub
            End If

            ' When no printer is usable, CheckZenkaiPritner shows its own message and leaves
            ' wstrErrMsg empty, so nothing is shown twice.
            If CheckZenkaiPritner(printer, wstrErrMsg) < 0 Then
                Exit Sub
            End If

            '印刷対象の行を１レコードのテーブルに保持
            m_dtPrintOn = m_dtHin.Clone
            Dim i As Integer
            Dim count As Integer
            For i = 0 To selections.Length - 1
                ' Each selection covers RowCount rows starting at Row: a block with Row 3 and
                ' RowCount 2 imports rows 3 and 4, and a row inside two overlapping selections is
                ' imported twice.
                For count = 0 To selections(i).RowCount - 1
                    m_dtPrintOn.ImportRow(m_dtHin.Rows(selections(i).Row + count))
                Next count
            Next i

            'DB読込み
            If GetData_Meisai(_dataSet, wstrErrMsg) < 0 Then
                Exit Sub
            End If
            ' Sorted newest registration first, then by code; the first row's code is passed to
            ' PrintData, which sorts the same table by code first.
            Dim ds As DataRow() = m_dtHin_Meisai.Select("", "TRK_YMD DESC, HIN_CD ASC ")

            ' The chosen printer becomes the default printer for this print; Finally restores
            ' gstrDefaultPrinterNm on every path.
            FK01_SetDefaultPrinter(printer)


            ' Logs the label kind with the code of the table's first row in stored order; if the
            ' table is empty, Rows(0) throws and the Catch turns that into the message.
            Select Case True
                Case radGennPinn.Checked
                    FK01_WriteOpeLog("発行", "現品票, 1行目の商品コード: " & CStr(m_dtHin_Meisai.Rows(0).Item("HIN_CD")))
                Case radYomitori.Checked
                    FK01_WriteOpeLog("発行", "読み取りコードのみ, 1行目の商品コード: " & CStr(m_dtHin_Meisai.Rows(0).Item("HIN_CD")))
            End Select
            If PrintData(wstrErrMsg, ds(0).Item("HIN_CD")) < 0 Then
                Exit Sub
            End If

            ' The preview form receives the finished sheet from XlsxReport1, and chkPreview
            ' decides between showing it and printing directly to the chosen printer.
            w_previewForm = New FRM_COM01_Preview(C_XLS_SHEET_NM_KENPIN, gstrMyTmpDirNm & "\現品票", printer)
            w_previewForm.SetDocument(XlsxReport1.GetDocument(C_XLS_SHEET_NM_KENPIN))
            If chkPreview.Checked Then
                w_previewForm.ShowDialog(Me)
            Else
                w_previewForm.PrintDirect()
            End If
            ' Disposed and cleared here so that Finally disposes the form only when an exception
            ' came before this point.
            w_previewForm.Dispose()
            w_previewForm = Nothing


        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            wstrErrMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name
        Finally
            FK01_SetDefaultPrinter(gstrDefaultPrinterNm)
            If w_previewForm IsNot Nothing Then w_previewForm.Dispose()

            ' Closes the progress form if PrintData left it open after a cancel, an error or an
            ' empty result; the inner Try keeps a failure here from skipping the re-enable and the
            ' message below.
            Try
                If m_frmSyori Is Nothing = False Then
                    If m_sokuden = False Then FK01_FncToTopGamen(Me.Handle, "")
                    m_frmSyori.Close()
                    m_frmSyori = Nothing
                End If
            Catch ex As Exception
            End Try
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            If wstrErrMsg <> "" Then
                MessageBox.Show(wstrErrMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    Protected Overrides Sub SubF11Syori()

    End Sub

    ''' <summary>
    ''' Picks the printer for this print: the name saved under m_iniKeyPrinterNm in the form's INI
    ''' section if Com02_CheckWanPrinter accepts it, otherwise the default printer that the call
    ''' reports; returns 0 with the name in PO_PrinterNm, or -255.
    ''' </summary>
    Private Function CheckZenkaiPritner(ByRef PO_PrinterNm As String, ByRef PO_ErrMsg As String) As Integer
        Dim ret As Integer = -255

        Try
            PO_PrinterNm = ""

            Dim wstrDefalutPrinter As String = ""
            Dim wstrPrinter As String = ""
            Dim wblnFind As Boolean = False

            Com05_IniGet(gstrMyPgIniFullPath, Me.Name, m_iniKeyPrinterNm, wstrPrinter)

            Dim wstrPrinterUse As String = ""
            wstrPrinterUse = Com02_CheckWanPrinter(wstrPrinter, wstrDefalutPrinter, wblnFind)

            If wstrPrinterUse = "" Then
                wstrPrinterUse = wstrDefalutPrinter

                ' An empty printer name is accepted when chkPreview is checked; only direct
                ' printing stops here, with the message shown directly and PO_ErrMsg left
                ' unchanged.
                If chkPreview.Checked = False And wstrPrinterUse = "" Then
                    MessageBox.Show("使えるプリンタがありませんでした。印刷を中止します" & vbCrLf & _
                                    "プリンタを設定してください", C_MSGBOX_TITLE, MessageBoxButtons.OK)
                    Exit Try
                End If
            End If
            PO_PrinterNm = wstrPrinterUse

            ret = 0
        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            PO_ErrMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name

        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Builds the label report on sheet C_XLS_SHEET_NM_KENPIN from the rows of m_dtHin_Meisai,
    ''' printing txtMaisuu copies of each row and starting at the slot given by cboRow and cboCol;
    ''' returns 0 when the report is built or there are no rows, and -255 on a cancel or an error,
    ''' with the reason in PO_ErrMsg.
    ''' </summary>
    Protected Function PrintData(ByRef PO_ErrMsg As String, ByVal PI_HIN_CD As String) As Integer

        Dim ColItem As Integer
        Dim ret As Integer = -255
        Dim rowcou As Integer = 0
        Dim PrintRowCount As Integer = 0
        Dim intColCount As Integer = 0
        Dim intCount As Integer = 0
        Dim intRow As Integer = 0
        Dim intAddRow As Integer = 0
        Dim intPrintRowCount As Integer = 0

        Try
            PO_ErrMsg = ""

            ' A new progress form replaces m_frmSyori, scaled to the selected row count; it is
            ' closed here on success and by SubF10Syori otherwise.
            m_frmSyori = New ProgressForm(Me, True, New String() {"データ出力中"})
            m_frmSyori.SetBarValue(m_dtPrintOn.Rows.Count, 0, 0)

            With XlsxReport1

                .FileName = gstrXlsDirNm & "\" & m_ExcelTemplateNm

                ' Starts the report on the template sheet; Finally ends the report on every exit
                ' path.
                .Report.Start(C_XLS_SHEET_NM_KENPIN)
                .Report.File()
            End With

            '■ページ
            SetRepPageBegin()

            Dim ds As DataRow() = m_dtHin_Meisai.Select("", "HIN_CD ASC,TRK_YMD DESC")

            'データがない場合
            If ds Is Nothing OrElse ds.Length() = 0 Then
                ret = 0
                Exit Try
            End If

            Dim intIdx As Integer = 0
            Dim intRowIdx As Integer = 0

            ' Each label kind has its own design rows to repeat per page, slots per column
            ' (intPrintRowCount, as the skip formula below uses it), sheet rows per label
            ' (intAddRow) and slots per page (PrintRowCount).
            If radGennPinn.Checked = True Then
                XlsxReport1.Page.Repeat(C_DSN_START_ROW_1, C_DSN_PAGEROW_1)
                intPrintRowCount = 2
                intAddRow = CINT_DATA_ROW
                PrintRowCount = CINT_PAGE_MAX_ROW
            ElseIf radYomitori.Checked = True Then
                XlsxReport1.Page.Repeat(C_DSN_START_ROW_2, C_DSN_PAGEROW_2)
                intPrintRowCount = 3
                intAddRow = CINT_DATA_ROW_2
                PrintRowCount = CINT_PAGE_MAX_ROW_2
            End If

            For intRowIdx = 0 To ds.Length - 1

                ' Each detail row is printed txtMaisuu times, one label per copy.
                For intIdx = 0 To CInt(txtMaisuu.Text) - 1
                    If intIdx = 0 And intRowIdx = 0 Then
                        ' Only before the very first label, the loop jumps to the start position
                        ' by skipping intPrintRowCount*(col-1)+(row-1) slots, moving rowcou by
                        ' intAddRow for each one; for the Gennpinn layout with row 3 and column 2,
                        ' intCount becomes 2*1+2 = 4 and rowcou becomes 4*intAddRow.
                        If CInt(cboRow.Text) <> 1 Or CInt(cboCol.Text) <> 1 Then
                            intCount = intCount + intPrintRowCount * (CInt(cboCol.Text) - 1) + (CInt(cboRow.Text) - 1)
                            rowcou = (rowcou + intAddRow * intPrintRowCount * (CInt(cboCol.Text) - 1)) + intAddRow * (CInt(cboRow.Text) - 1)
                        End If
                    End If

                    '改行する際に呼ばれるサブルーチン
                    If Not intCount.Equals(0) And intCount.Equals(PrintRowCount) Then
                        SetRepChangingPage(intCount, intColCount, rowcou, ColItem)
                    End If

                    ' Writes one label at row offset rowcou; intRow counts labels across all rows
                    ' and intIdx is the copy number.
                    SetRepMeisaiRow(ds, intRowIdx, rowcou, intRow, intIdx)

                    rowcou = rowcou + intAddRow

                    intCount = intCount + 1
                    intRow = intRow + 1

                Next


                ' Progress and the cancel button are checked once per detail row, after all of its
                ' copies.
                If m_frmSyori Is Nothing = False Then
                    m_frmSyori.CountUp(0)
                    Application.DoEvents()
                    If m_frmSyori.CancelClicked = True Then
                        PO_ErrMsg = "処理を中止しました。"
                        Exit Try
                    End If
                End If

            Next


            ' Page.End and then Report.End finish the document that SubF10Syori hands to the
            ' preview form; Finally calls Report.End again inside a Try that ignores errors, so
            ' paths that skip this line still end the report.
            XlsxReport1.Page.End()
            XlsxReport1.Report.End()

            If m_frmSyori Is Nothing = False Then
                If m_sokuden = False Then FK01_FncToTopGamen(Me.Handle, PO_ErrMsg)
                m_frmSyori.Close()
                m_frmSyori = Nothing
            End If

            ret = 0

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            PO_ErrMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name
        Finally
            Try
                XlsxReport1.Report.End()
            Catch ex As Exception
            End Try
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Passes report engine errors, together with the report object, to Com02_JudgeVBReportError.
    ''' </summary>
    Private Sub XlsxReport1_Error(sender As Object, e As AdvanceSoftware.VBReport8.ReportErrorEventArgs) Handles XlsxReport1.Error
        Com02_JudgeVBReportError(XlsxReport1, e)
    End Sub

    ''' <summary>
    ''' Loads saved settings from the form's section of gstrMyPgIniFullPath into m_Joken, where any
    ''' value other than "0" takes the Else branch; returns 0, or -255 after showing an exception
    ''' message.
    ''' </summary>
    Private Function ReadIni() As Integer
        Dim wstrErrMsg As String = ""
        Dim wstrValue As String = ""
        Dim ret As Integer = -255

        Try
            '即時プレビュー
            wstrValue = ""
            Com05_IniGet(gstrMyPgIniFullPath, Me.Name, "SokudenPreviewOn", wstrValue)
            If wstrValue = "0" Then
                m_Joken.SokudenPreviewOn = False
            Else
                m_Joken.SokudenPreviewOn = True
            End If

            '読む側の(出力内容)種類でサイズを決定
            wstrValue = ""
            Com05_IniGet(gstrMyPgIniFullPath, Me.Name, "Print_Out_1", wstrValue)
            If wstrValue = "0" Then
                m_Joken.Reiout = ReioutSyurui.YomitoriCd
            Else
                m_Joken.Reiout = ReioutSyurui.Gennpinn
            End If


            ' Print_Out_2 assigns Reiout in both branches, so it overrides Print_Out_1: "0" gives
            ' Gennpinn and any other value gives YomitoriCd.
            wstrValue = ""
            Com05_IniGet(gstrMyPgIniFullPath, Me.Name, "Print_Out_2", wstrValue)
            If wstrValue = "0" Then
                m_Joken.Reiout = ReioutSyurui.Gennpinn
            Else
                m_Joken.Reiout = ReioutSyurui.YomitoriCd
            End If

            wstrValue = ""
            Com05_IniGet(gstrMyPgIniFullPath, Me.Name, "radKeisenn_Ari_1", wstrValue)
            If wstrValue = "0" Then
                m_Joken.Keisenn = Kei_Senn.Ari
            Else
                m_Joken.Keisenn = Kei_Senn.Nasi
            End If

            wstrValue = ""
            ' Reads radKeisenn_Ari_1 again as WriteIni writes it ("0" for no ruled lines), and
            ' overrides the value above, so only this reading decides Keisenn.
            Com05_IniGet(gstrMyPgIniFullPath, Me.Name, "radKeisenn_Ari_1", wstrValue)
            If wstrValue = "0" Then
                m_Joken.Keisenn = Kei_Senn.Nasi
            Else
                m_Joken.Keisenn = Kei_Senn.Ari
            End If


            ret = 0

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)  ' [0]は現在の場所(GetFrame自身)
            wstrErrMsg = ex.Message & vbCrLf & vbCrLf & sf.GetMethod().ReflectedType.ToString & vbCrLf & sf.GetMethod().Name
        Finally
            If wstrErrMsg <> "" Then
                MessageBox.Show(wstrErrMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
        Return ret
    End Function

End Class
