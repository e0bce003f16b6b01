''' <summary>
''' The rules and error paths the jobs rest on: input checks, search conditions, F10's refusals and
''' the ini round trip.
''' </summary>
Public Class RuleTests
    Inherits ProgramTest

    <Fact>
    Public Sub InputCheck_RefusesEachBadConditionWithItsMessage()
        Using frm As LabelPrintForm = OpenForm()
            ' Each call resets every condition to a valid baseline (from 2024/01/01, one copy, no
            ' other limits) before applying setUp, so only one rule is broken per case.
            Dim check = Function(setUp As Action) As List(Of String)
                            frm.txtChgYmdFr.Text = "2024/01/01"
                            frm.txtChgYmdTo.Text = ""
                            frm.txtHinCdFr.Text = ""
                            frm.txtHinCdTo.Text = ""
                            frm.txtMaisuu.Text = "1"
                            setUp()
                            Return CloseDialogs(Sub() frm.btnSearch.PerformClick())
                        End Function
            Assert.Equal({"登録日の開始範囲を入力してください。"}, check(Sub() frm.txtChgYmdFr.Text = ""))
            ' A To date earlier than the From date is refused.
            Assert.Equal({"登録日の範囲指定が不正です"}, check(Sub() frm.txtChgYmdTo.Text = "2023/12/31"))
            Assert.Equal({"商品の範囲指定が不正です"}, check(Sub()
                                                        frm.txtHinCdFr.Text = "P002"
                                                        frm.txtHinCdTo.Text = "P001"
                                                    End Sub))
            ' "000" is treated like an empty copy count, so zero copies is refused.
            Assert.Equal({"枚数を入力してください。"}, check(Sub() frm.txtMaisuu.Text = "000"))
            Assert.Equal({"枚数を入力してください。"}, check(Sub() frm.txtMaisuu.Text = ""))
            Assert.Equal({"印刷開始位置（縦）を指定してください"}, check(Sub() frm.cboRow.SelectedIndex = -1))
            ' After the refused searches, F10 remains disabled.
            Assert.False(frm.btnF10.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SearchConditions_NameIgnoresCaseAndQuotes_DateRangeCoversWholeDays()
        Using frm As LabelPrintForm = OpenForm()
            ' Matches P002's name O'Neil Cup regardless of case and despite the quote.
            frm.txtHinmei.Text = "o'neil"
            Search(frm)
            Assert.Equal(1, frm.spdBody_Sheet1.RowCount)
            Assert.Equal("P002", frm.spdBody_Sheet1.Cells(0, 0).Text)
            ' "陶器" appears only in P002's second name column, so the name search covers that
            ' column too.
            frm.txtHinmei.Text = "陶器"
            Search(frm)
            Assert.Equal("P002", frm.spdBody_Sheet1.Cells(0, 0).Text)
            frm.txtHinmei.Text = ""
            ' The button is pressed directly because Search would overwrite the From date;
            ' 2024/02/01 to 2024/03/01 keeps P003 at 23:59:59 but drops P004 at 03/02 00:00.
            frm.txtChgYmdTo.Text = "2024/03/01"
            frm.txtChgYmdFr.Text = "2024/02/01"
            CloseDialogs(Sub() frm.btnSearch.PerformClick())
            Assert.Equal({"P002", "P003"}, {frm.spdBody_Sheet1.Cells(0, 0).Text, frm.spdBody_Sheet1.Cells(1, 0).Text})
        End Using
        m_Joken.Initialize()
        m_Joken.HinCdFr = "A'1"
        m_Joken.HinKbn1 = "\"
        SubMakeJokenSql("")
        Dim sql As String = m_JokenSql.ToString()
        ' Quotes are doubled and backslashes are escaped, and the stock and in-use filters are
        ' always added; with no name set, no HIN_NM condition appears.
        Assert.Contains("M52.HIN_CD >= 'A''1'", sql)
        Assert.Contains("M52.HIN_KBN1 = '\\'", sql)
        Assert.Contains("M52.ZAIKO_YOUHI = 1 AND", sql)
        Assert.Contains("M52.SIYO_KBN = 1 AND", sql)
        Assert.DoesNotContain("HIN_NM", sql)
    End Sub

    <Fact>
    Public Sub Search_StopsWhenTheProgressWindowIsCancelled()
        ' 3000 extra rows make the search take long enough for the progress window to open and be
        ' cancelled.
        TestEnv.Start(Rows & "INSERT INTO M52_HIN (KAISYA_CD, HIN_CD, TRK_YMD) VALUES " &
                      String.Join(",", Enumerable.Range(1, 3000).Select(Function(i) "('001','X" & i & "','2024-05-01')")) & ";")
        Using frm As LabelPrintForm = OpenForm()
            frm.txtChgYmdFr.Text = "2000/01/01"
            Assert.Equal({"処理を中止しました。"}, CloseDialogs(Sub() frm.btnSearch.PerformClick(), cancelProgress:=True))
            Assert.False(frm.btnF10.Enabled)
            ' After cancelling, no progress window may remain open.
            Assert.Empty(Application.OpenForms.OfType(Of ProgressForm)())
        End Using
    End Sub

    <Fact>
    Public Sub Print_RefusesNoSelectionAndMissingTemplate()
        Using frm As LabelPrintForm = OpenForm()
            Search(frm)
            frm.btnAllCancel.PerformClick()
            Assert.Equal({"出力対象データが選択されていません　一覧から出力したいデータを選択してください"},
                         CloseDialogs(Sub() frm.btnF10.PerformClick()))
            frm.btnAllChoose.PerformClick()
            ' Points the template folder at a folder that does not exist, so F10 cannot find the
            ' design file.
            gstrXlsDirNm = Path.Combine(WorkDir, "none")
            Dim msgs = CloseDialogs(Sub() frm.btnF10.PerformClick())
            Assert.Single(msgs)
            Assert.StartsWith("デザインファイルがありません", msgs(0))
            ' After the error, the form must be re-enabled.
            Assert.True(frm.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Ini_FullTagWithLinesIsSavedAndReadBack()
        Using frm As LabelPrintForm = OpenForm()
            Search(frm)
            frm.Close()
        End Using
        Dim v As String = ""
        ' Closing the form saved the default full-tag layout as Print_Out_1 = 1.
        IniGet(gstrMyPgIniFullPath, "LabelPrintForm", "Print_Out_1", v)
        Assert.Equal("1", v)
        IniSet(gstrMyPgIniFullPath, "LabelPrintForm", "SokudenPreviewOn", "0")
        m_Joken.Initialize()
        ' These values differ from the ini; opening the form must overwrite them with the saved
        ' layout, lines on, and preview off.
        m_Joken.Reiout = ReioutSyurui.YomitoriCd
        m_Joken.Keisenn = Kei_Senn.Nasi
        Using frm As LabelPrintForm = OpenForm()
            Assert.Equal(ReioutSyurui.Gennpinn, m_Joken.Reiout)
            Assert.Equal(Kei_Senn.Ari, m_Joken.Keisenn)
            Assert.False(m_Joken.SokudenPreviewOn)
        End Using
    End Sub

End Class
