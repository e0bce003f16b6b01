''' <summary>
''' One test for each job, through FK01_Initialize and a real LabelPrintForm.
''' </summary>
Public Class JobTests
    Inherits ProgramTest

    ''' <summary>
    ''' Seeds the program's INI section before OpenForm, so the form must read these keys while
    ''' starting: a 900 × 640 size, Preview=0 unchecking chkPreview, PrintOut2=1 checking
    ''' radYomitori and radKeisenn_Nasi=1 checking that option.
    ''' </summary>
    <Fact>
    Public Sub Start_RestoresSavedWindowAndChoices_AndListsPrinters()
        For Each kv In {"WindowState=0", "GamenWidth=900", "GamenHeight=640", "Preview=0", "PrintOut1=0", "PrintOut2=1",
                        "radKeisenn_Ari=0", "radKeisenn_Nasi=1"}
            IniSet(gstrMyPgIniFullPath, "LabelPrintForm", kv.Split("="c)(0), kv.Split("="c)(1))
        Next
        Using frm As LabelPrintForm = OpenForm()
            Assert.Equal(New Size(900, 640), frm.Size)
            Assert.False(frm.chkPreview.Checked)
            Assert.True(frm.radYomitori.Checked)
            Assert.Equal("３列×９行（２７面）", frm.lblYoshi.Text)
            Assert.Equal(9, frm.cboCol.Items.Count)
            Assert.True(frm.radKeisenn_Nasi.Checked)
            Assert.Equal("色", frm.lblHinKbnNm1.Text)
            ' A printer entry named PDF must be listed and chosen, and F10 stays disabled because
            ' no search has run yet.
            Assert.Equal("PDF", frm.cboPrinter.SelectedItem.Text)
            Assert.False(frm.btnF10.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Search must return nothing here, and the three matching rows then fill the sheet in order,
    ''' the label counts them and every row starts selected, which enables F10.
    ''' </summary>
    <Fact>
    Public Sub Search_ListsMatchingRowsAllSelected()
        Using frm As LabelPrintForm = OpenForm()
            Assert.Empty(Search(frm))
            Assert.Equal(3, frm.spdBody_Sheet1.RowCount)
            Assert.Equal("P001", frm.spdBody_Sheet1.Cells(0, 0).Text)
            Assert.Equal("仕入先二", frm.spdBody_Sheet1.Cells(1, 4).Text)
            Assert.Equal("規格", frm.spdBody_Sheet1.ColumnHeader.Cells(0, 2).Text)
            Assert.Equal("3 件", frm.lblDataCnt.Text)
            Assert.Equal({0, 1, 2}, SelectedRows(frm))
            Assert.True(frm.btnF10.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Checking radYomitori must give 9 entries in cboCol and 3 in cboRow, 9 × 3 = 27 positions as
    ''' lblYoshi names, with the first position, "1", chosen.
    ''' </summary>
    <Fact>
    Public Sub LayoutSwitch_CodeOnlyGivesNineByThreePositions()
        Using frm As LabelPrintForm = OpenForm()
            frm.radYomitori.Checked = True
            Assert.Equal(9, frm.cboCol.Items.Count)
            Assert.Equal(3, frm.cboRow.Items.Count)
            Assert.Equal("1", frm.cboCol.Text)
            Assert.Equal("３列×９行（２７面）", frm.lblYoshi.Text)
            ' Switching to radGennPinn must replace the lists, not append to them, so exactly 5
            ' and 2 entries remain.
            frm.radGennPinn.Checked = True
            Assert.Equal(5, frm.cboCol.Items.Count)
            Assert.Equal(2, frm.cboRow.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SelectAllAndCancelAll()
        Using frm As LabelPrintForm = OpenForm()
            Search(frm)
            ' Cancel comes first because Search leaves every row selected, so Select All is
            ' checked starting from no selection.
            frm.btnAllCancel.PerformClick()
            Assert.Empty(SelectedRows(frm))
            frm.btnAllChoose.PerformClick()
            Assert.Equal({0, 1, 2}, SelectedRows(frm))
        End Using
    End Sub

    <Fact>
    Public Sub CodeBox_ShowsShortNameAndClearsUnknownCode()
        Using frm As LabelPrintForm = OpenForm()
            frm.txtSirskCd.Text = "S2"
            frm.txtSirskCd.CdCheck()
            Assert.Equal("仕入先二", frm.lblSirskRm.Text)
            frm.txtSirskCd.Text = "S9"
            frm.txtSirskCd.CdCheck()
            Assert.Equal("", frm.lblSirskRm.Text)
            Assert.Equal("", frm.txtSirskCd.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Close_SavesWhatTheNextStartRestores_AndLogs()
        Using frm As LabelPrintForm = OpenForm()
            frm.radYomitori.Checked = True
            frm.radKeisenn_Nasi.Checked = True
            frm.chkPreview.Checked = False
            Search(frm)
            frm.Close()
        End Using
        ' IniGet writes each value it reads into v, which is reused for every key below.
        Dim v As String = ""
        IniGet(gstrMyPgIniFullPath, "LabelPrintForm", "PrintOut2", v)
        Assert.Equal("1", v)
        IniGet(gstrMyPgIniFullPath, "LabelPrintForm", "ZenkaiPrinterName", v)
        Assert.Equal("PDF", v)
        Using frm As LabelPrintForm = OpenForm()
            Assert.True(frm.radYomitori.Checked)
            Assert.True(frm.radKeisenn_Nasi.Checked)
            Assert.False(frm.chkPreview.Checked)
            Assert.Equal(ReioutSyurui.YomitoriCd, m_Joken.Reiout)
            Assert.Equal(Kei_Senn.Nasi, m_Joken.Keisenn)
            ' With no printer entry chosen, the rest is still saved and the last printer kept.
            frm.radKeisenn_Ari.Checked = True
            Search(frm)
            frm.cboPrinter.SelectedIndex = -1
            frm.Close()
        End Using
        ' "1" shows that the second close saved radKeisenn_Ari as checked.
        IniGet(gstrMyPgIniFullPath, "LabelPrintForm", "radKeisenn_Ari_1", v)
        Assert.Equal("1", v)
        IniGet(gstrMyPgIniFullPath, "LabelPrintForm", "ZenkaiPrinterName", v)
        Assert.Equal("PDF", v)
        ' Each log line is split at tabs and its third field kept, so two open, search and close
        ' rounds must give 検索 then 終了 twice, in that order, and nothing else.
        Dim log As String() = File.ReadAllLines(Path.Combine(gstrLogDirNm, "ML71.log"))
        Assert.Equal({"検索", "終了", "検索", "終了"}, log.Select(Function(l) l.Split(ControlChars.Tab)(2)).ToArray())
    End Sub

    <Fact>
    Public Sub DirectPrint_WithEmptyDataShowsItsMessage()
        ' These start parameters select direct printing (即伝 at index 2) with a blank at index 3,
        ' so opening must show only the no-data message and keep pnl1 hidden.
        gstrAddParam = New String() {"-", "-", "即伝", " "}
        Dim frm As LabelPrintForm = Nothing
        ' frm is assigned inside the lambda so that the form created under CloseDialogs can still
        ' be checked and disposed afterwards.
        Dim msgs = CloseDialogs(Sub() frm = OpenForm())
        Assert.Equal({"即伝発行するデータが指定されていません"}, msgs)
        Assert.False(frm.pnl1.Visible)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DirectPrint_WithNoSearchConditionsShowsBothMessages_AndKeepsTheScreensChoices()
        For Each kv In {"PrintOut1=0", "PrintOut2=1", "radKeisenn_Ari=0", "radKeisenn_Nasi=1"}
            IniSet(gstrMyPgIniFullPath, "LabelPrintForm", kv.Split("="c)(0), kv.Split("="c)(1))
        Next
        ' With A0001 given but no registration-date start set, opening must show the date message
        ' and then the no-selection message, in that order, and the form ends disposed.
        gstrAddParam = New String() {"-", "-", "即伝", "A0001"}
        Dim frm As LabelPrintForm = Nothing
        Dim msgs = CloseDialogs(Sub() frm = OpenForm())
        Assert.Equal({"登録日の開始範囲を入力してください。",
                      "出力対象データが選択されていません　一覧から出力したいデータを選択してください"}, msgs)
        Assert.True(frm.IsDisposed)
        ' Direct printing must leave the seeded INI choices as they were.
        For Each kv In {"PrintOut2=1", "radKeisenn_Nasi=1"}
            Dim v As String = ""
            IniGet(gstrMyPgIniFullPath, "LabelPrintForm", kv.Split("="c)(0), v)
            Assert.Equal(kv.Split("="c)(1), v)
        Next
    End Sub

End Class
