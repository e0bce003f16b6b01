' Runs a label printing form, restoring and saving its window geometry, print options and printer
' choice through the program's INI file. The constructor reads those INI keys, builds the
' spreadsheet styles and clears the search fields, and FormClosing writes the same keys back. The
' Load handler either shows the form normally or, when the launch parameters ask for "即伝", hides
' the form and takes its options from m_Joken. In that case it runs a search, then SubF10Syori,
' and closes. btnSearch_Click, also reached by F1, reads data into m_dtHin behind a progress
' window and displays it in spdBody. m_sokuden is the flag that Load sets and the search path
' reads.
Imports FarPoint.Win.Spread

Partial Public Class LabelPrintForm
    Inherits BaseForm

#Region "<定数定義>"

#End Region

    ''' <summary>
    ''' Becomes True only in the "即伝" branch of Load; btnSearch_Click reads it to skip
    ''' FK01_FncToTopGamen while the form is hidden and about to close itself.
    ''' </summary>
    Private m_sokuden As Boolean = False

    '===========================================================================
    '処 理 名：ｺﾝｽﾄﾗｸﾀ
    '関 数 名：LabelPrintForm
    '引    数：
    '戻 り 値：
    '処理説明：ｺﾝｽﾄﾗｸﾀ
    '===========================================================================
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Dim ErrMsg As String = ""
        ' Reused as the output of every IniGet call below, so each branch tests it immediately
        ' after its own read.
        Dim wkIniVal As String = ""

        ' Any exception, including CInt on a non-numeric INI value, is turned into ErrMsg in
        ' Catch; Finally then shows it and sets DialogResult to Abort.
        Try
            '画面タイトル表示
            Me.Text = lblFrmTitle.Text

            'ｺﾝﾄﾛｰﾙの初期化
            Me.pnl1.Visible = False
            Me.pnl1.Dock = DockStyle.Fill

            '前回画面終了時のウィンドウサイズを復元
            If IniGet(gstrMyPgIniFullPath, Me.Name, "WindowState", wkIniVal) = 0 _
                    And wkIniVal <> "" Then
                ' The stored text is compared with FormWindowState values, as written by
                ' CStr(Me.WindowState) in FormClosing. A maximized entry maximizes the form and
                ' skips the saved size and position. A minimized entry restores nothing, and any
                ' other entry (normal) restores width, height, top and left one key at a time.
                Select Case wkIniVal
                    Case Windows.Forms.FormWindowState.Maximized
                        Me.WindowState = FormWindowState.Maximized
                    ' A window closed while minimized is not reopened minimized; it keeps its
                    ' designer size and position.
                    Case Windows.Forms.FormWindowState.Minimized
                    Case Else
                        ' Each geometry key is independent, so a missing key leaves just that
                        ' dimension at its designer value.
                        If IniGet(gstrMyPgIniFullPath, Me.Name, "GamenWidth", wkIniVal) = 0 _
                                And wkIniVal <> "" Then
                            Me.Width = CInt(wkIniVal)
                        End If
                        If IniGet(gstrMyPgIniFullPath, Me.Name, "GamenHeight", wkIniVal) = 0 _
                                And wkIniVal <> "" Then
                            Me.Height = CInt(wkIniVal)
                        End If
                        If IniGet(gstrMyPgIniFullPath, Me.Name, "GamenTop", wkIniVal) = 0 _
                                And wkIniVal <> "" Then
                            Me.Top = CInt(wkIniVal)
                        End If
                        If IniGet(gstrMyPgIniFullPath, Me.Name, "GamenLeft", wkIniVal) = 0 _
                                And wkIniVal <> "" Then
                            Me.Left = CInt(wkIniVal)
                        End If
                End Select
            End If

            ' Excelテンプレートファイル名 
            m_ExcelTemplateNm = "FkHb_ListFmt" & gstrPgID & "_" & gstrPgNm & ".xlsx"

            ' Changing the z-order of docked controls changes the order in which WinForms lays
            ' them out, so this sequence decides which panel claims its edge first and which fills
            ' the remainder.
            pnl1.SendToBack()       '2017/01/26 アクセス制御　表示位置調整
            Me.pnlFoot.SendToBack() '2017/03/16

            Me.pnlTitle.SendToBack() '2017/01/26 アクセス制御

            'SPREADの初期化処理
            Me.spdBody.Visible = False
            ' The grid stays hidden until btnSearch_Click has filled it successfully.
            Me.spdBody.Dock = DockStyle.Fill

            ' SetSpdDefine has already shown its own message. ErrMsg is still empty here, so
            ' Finally shows no second box; Abort is set here instead.
            If SetSpdDefine() <> 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If

            '画面初期化
            Me.txtHinCdFr.Text = ""
            Me.txtHinCdFr.CdCheck()
            Me.txtHinCdTo.Text = ""
            Me.txtHinCdTo.CdCheck()

            ' The six name labels and six code boxes are paired by their number and all start
            ' blank.
            Me.lblHinBnrRm1.Text = ""
            Me.lblHinBnrRm2.Text = ""
            Me.lblHinBnrRm3.Text = ""
            Me.lblHinBnrRm4.Text = ""
            Me.lblHinBnrRm5.Text = ""
            Me.lblHinBnrRm6.Text = ""
            Me.txtHinBnrCd1.Text = ""
            Me.txtHinBnrCd2.Text = ""
            Me.txtHinBnrCd3.Text = ""
            Me.txtHinBnrCd4.Text = ""
            Me.txtHinBnrCd5.Text = ""
            Me.txtHinBnrCd6.Text = ""

            ' The five 区分 captions come from the globals gstrHIN_KBN1 to gstrHIN_KBN5, while the
            ' matching entry boxes start empty.
            Me.lblHinKbnNm1.Text = gstrHIN_KBN1
            Me.lblHinKbnNm2.Text = gstrHIN_KBN2
            Me.lblHinKbnNm3.Text = gstrHIN_KBN3
            Me.lblHinKbnNm4.Text = gstrHIN_KBN4
            Me.lblHinKbnNm5.Text = gstrHIN_KBN5
            Me.txtHinKbn1.Text = ""
            Me.txtHinKbn2.Text = ""
            Me.txtHinKbn3.Text = ""
            Me.txtHinKbn4.Text = ""
            Me.txtHinKbn5.Text = ""

            Me.txtChgYmdFr.Text = ""
            Me.txtChgYmdTo.Text = ""
            Me.txtSoukoCd.Text = ""
            Me.txtHinmei.Text = ""
            Me.txtSirskCd.Text = "" '2011/03/09 追加
            Me.lblSirskRm.Text = "" '2011/03/09 追加
            Me.lblSoukoNm.Text = "" '2011/03/09 追加

            ' Default layout: radGennPinn checked, lblYoshi showing G_GENPINN, 1 to 5 columns and
            ' 1 to 2 rows. The INI reads below may switch to the larger layout.
            Me.radGennPinn.Checked = True
            Me.lblYoshi.Text = G_GENPINN '2014.05.20
            Me.txtMaisuu.Text = "1"

            Me.cboCol.Items.Clear()
            ' Caption and value are the same number, e.g. item "3" carries 3.
            For i As Integer = 1 To 5
                Me.cboCol.AddList(i.ToString(), i)
            Next
            Me.cboRow.Items.Clear()
            Me.cboRow.AddList("1", 1)
            Me.cboRow.AddList("2", 2)

            ' Selecting by text picks the first entries, "1" in both lists.
            Me.cboCol.Text = "1"
            Me.cboRow.Text = "1"
            Me.radKeisenn_Ari.Checked = True

            '条件クラスの初期化
            m_Joken.Initialize()

            ' Its counterpart WriteIni runs last in FormClosing.
            ReadIni()

            '2014.12.22
            Me.chkPreview.Checked = True
            ' Preview defaults to on; only an exact "0" turns it off, so a missing key or "1"
            ' leaves it checked.
            Call IniGet(gstrMyPgIniFullPath, Me.Name, _
                            "Preview", wkIniVal)
            If wkIniVal = "0" Then
                Me.chkPreview.Checked = False
            End If

            ' PrintOut1 "1" re-asserts the 原票 layout, and "0" unchecks radGennPinn and shows
            ' G_YOMITORI. Any other value keeps the defaults set above.
            Me.radGennPinn.Checked = True
            Call IniGet(gstrMyPgIniFullPath, Me.Name, _
                              "PrintOut1", wkIniVal)
            If wkIniVal = "1" Then
                Me.radGennPinn.Checked = True
                Me.lblYoshi.Text = G_GENPINN '2014.05.20
            ElseIf wkIniVal = "0" Then
                Me.radGennPinn.Checked = False
                Me.lblYoshi.Text = G_YOMITORI '2014.05.20
            End If
            ' PrintOut2 "1" switches to the 読取 layout and rebuilds the lists as 1 to 9 columns and
            ' 1 to 3 rows; "0" rebuilds the default 5 by 2 lists. For example, saved PrintOut1=0
            ' and PrintOut2=1 give radYomitori checked, G_YOMITORI, and combos 1–9 and 1–3. In
            ' both branches SelectedIndex 0 selects "1".
            Call IniGet(gstrMyPgIniFullPath, Me.Name, _
                                "PrintOut2", wkIniVal)
            If wkIniVal = "1" Then
                Me.radYomitori.Checked = True
                Me.lblYoshi.Text = G_YOMITORI ' ２列×５行（１０面）を参照 2015.01.13

                Me.cboCol.Items.Clear()
                For i As Integer = 1 To 9
                    Me.cboCol.AddList(i.ToString(), i)
                Next
                Me.cboRow.Items.Clear()
                For i As Integer = 1 To 3
                    Me.cboRow.AddList(i.ToString(), i)
                Next

                Me.cboRow.SelectedIndex = 0
                Me.cboCol.SelectedIndex = 0

            ElseIf wkIniVal = "0" Then
                Me.radYomitori.Checked = False

                Me.lblYoshi.Text = G_GENPINN

                Me.cboCol.Items.Clear()
                For i As Integer = 1 To 5
                    Me.cboCol.AddList(i.ToString(), i)
                Next
                Me.cboRow.Items.Clear()
                For i As Integer = 1 To 2
                    Me.cboRow.AddList(i.ToString(), i)
                Next

                Me.cboRow.SelectedIndex = 0
                Me.cboCol.SelectedIndex = 0
            End If
            ' 有 is the default; each saved key then changes only its own button, and values other
            ' than "1" or "0" are ignored.
            Me.radKeisenn_Ari.Checked = True '罫線初期値有

            Call IniGet(gstrMyPgIniFullPath, Me.Name, _
                                "radKeisenn_Ari", wkIniVal)
            If wkIniVal = "1" Then
                Me.radKeisenn_Ari.Checked = True
            ElseIf wkIniVal = "0" Then
                Me.radKeisenn_Ari.Checked = False
            End If
            Call IniGet(gstrMyPgIniFullPath, Me.Name, _
                                "radKeisenn_Nasi", wkIniVal)
            If wkIniVal = "1" Then
                Me.radKeisenn_Nasi.Checked = True
            ElseIf wkIniVal = "0" Then
                Me.radKeisenn_Nasi.Checked = False
            End If

            'プリンタコンボボックスの設定
            Call InitPrinter(ErrMsg)

        Catch ex As Exception
            ' Frame 0 is the executing method, so the message ends with its declaring type and
            ' method name.
            Dim thismethod As Reflection.MethodBase = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod()
            ErrMsg = ex.Message & vbCrLf & vbCrLf _
                & thismethod.ReflectedType.ToString & vbCrLf _
                & thismethod.Name
        Finally
            ' ErrMsg may also have been filled by InitPrinter, whose return code is ignored; a
            ' printer setup failure reaches the user only here, which also aborts the dialog.
            If ErrMsg <> "" Then
                MessageBox.Show(ErrMsg, C_MSGBOX_TITLE, _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Abort tells the caller that construction failed; a SetSpdDefine failure sets the
                ' same result directly.
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End Try

    End Sub

#Region "<フォームイベント>"

    '============================================================================
    '処  理  名: FRM_ML71_001_Load 
    '関  数  名：
    '機能概要  ：フォームロードイベント処理
    '============================================================================
    Private Sub FRM_ML71_001_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles Me.Load

        Dim ErrMsg As String = ""

        Try
            'ASTEMﾌﾟﾛｸﾞﾗﾑｷｬﾉﾝ
            If FK01_UpdateActivePG(gstrPgID, Me.Handle, ErrMsg) < 0 Then
                ' A negative result leaves with whatever message FK01_UpdateActivePG put into
                ' ErrMsg; Finally shows it and switches to InitErr mode.
                Exit Sub
            End If

            'ｼｮｰﾄｶｯﾄｷｰの設定
            Call ControlDefs.SetShortcuts(Me, GcShortcut1, Nothing, True)


            ' Length > 3 guarantees that indices 2 and 3 exist. For example, four parameters with
            ' "即伝" third and the target data fourth enter instant issue, while three parameters
            ' fall through to normal Init mode.
            If gstrAddParam.Length > 3 AndAlso gstrAddParam(2) = "即伝" Then
                '即伝処理

                If gstrAddParam(3).Trim() = "" Then
                    ErrMsg = "即伝発行するデータが指定されていません"
                    ' Exit Try jumps straight to Finally, which shows this message and switches to
                    ' InitErr.
                    Exit Try
                End If

                ' m_sokuden is set before the search below runs, so the search already sees
                ' instant-issue mode.
                SubChangeMode(MyMode.InitErr) 'いったん非表示
                m_sokuden = True '2015.05.26 即伝発行フラグON

                Me.Visible = False 'とりあえず非表示

                '一応いままでの状態を退避
                'あとで復元する
                Dim PreviewOn As Boolean = Me.chkPreview.Checked
                ' Each option control is saved to a local first, then overridden from m_Joken
                ' (SokudenPreviewOn, Reiout, Keisenn) so that the search and issue use the
                ' instant-issue settings.
                If m_Joken.SokudenPreviewOn Then
                    Me.chkPreview.Checked = True
                Else
                    Me.chkPreview.Checked = False
                End If
                Dim Printout1 As Boolean = Me.radGennPinn.Checked
                Dim Printout2 As Boolean = Me.radYomitori.Checked
                ' Reiout equal to Gennpinn or YomitoriCd checks exactly one of the two buttons;
                ' any other value leaves both unchecked.
                If m_Joken.Reiout = LabelPrintEnums.ReioutSyurui.Gennpinn Then
                    Me.radGennPinn.Checked = True
                Else
                    Me.radGennPinn.Checked = False
                End If
                If m_Joken.Reiout = LabelPrintEnums.ReioutSyurui.YomitoriCd Then
                    Me.radYomitori.Checked = True
                Else
                    Me.radYomitori.Checked = False
                End If
                Dim radKeisenn_Ari As Boolean = Me.radKeisenn_Ari.Checked
                Dim radKeisenn_Nasi As Boolean = Me.radKeisenn_Nasi.Checked

                ' Keisenn is handled the same way: Ari or Nasi checks one button, and any other
                ' value clears both.
                If m_Joken.Keisenn = LabelPrintEnums.Kei_Senn.Ari Then
                    Me.radKeisenn_Ari.Checked = True
                Else
                    Me.radKeisenn_Ari.Checked = False
                End If

                If m_Joken.Keisenn = LabelPrintEnums.Kei_Senn.Nasi Then
                    Me.radKeisenn_Nasi.Checked = True
                Else
                    Me.radKeisenn_Nasi.Checked = False
                End If

                ' The search is called directly with no sender. SubF10Syori then issues from
                ' whatever the search loaded, even if the search showed a message and stopped
                ' early.
                Call btnSearch_Click(Nothing, Nothing) '検索処理
                Call SubF10Syori() '発行

                ' The saved states are put back before Close because Close raises FormClosing,
                ' which writes these controls to the INI. Without this step, the instant-issue
                ' options would replace the user's saved preferences.
                Me.chkPreview.Checked = PreviewOn 'プレビュー
                Me.radGennPinn.Checked = Printout1 '原票・読取得
                Me.radYomitori.Checked = Printout2 '読取原票・棚卸シール
                Me.radKeisenn_Ari.Checked = radKeisenn_Ari '罫線有
                Me.radKeisenn_Nasi.Checked = radKeisenn_Nasi '罫線無

                ' Closing from Load ends the form before it is ever shown.
                Me.Close() '終了
            Else
                SubChangeMode(MyMode.Init)
            End If
        Catch ex As Exception
            Dim thismethod As Reflection.MethodBase = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod()
            ErrMsg = ex.Message & vbCrLf & vbCrLf _
                & thismethod.ReflectedType.ToString & vbCrLf _
                & thismethod.Name
        Finally
            If ErrMsg <> "" Then
                MessageBox.Show(ErrMsg, C_MSGBOX_TITLE, _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Any reported error leaves the form in InitErr mode.
                SubChangeMode(MyMode.InitErr)
            End If
        End Try

    End Sub

    '===========================================================================
    '処 理 名：プリンタコンボ初期設定
    '関 数 名：InitPrinter
    '引    数：(I/ )PO_ErrMsg=エラー時メッセージ
    '戻 り 値：=0:正常 
    '　　　　　-255:例外エラー
    '処理説明：プリンタコンボ初期設定を行う
    '===========================================================================
    Private Function InitPrinter(ByRef PO_ErrMsg As String) As Integer

        ' Stays -255 unless every step completes; only an exception fills PO_ErrMsg.
        Dim ReturnCode As Integer = -255
        Dim wpIniVal As String = "" 'ワンタッチ印刷設定ファイル用

        Try

            Dim strPrinterName As String = "" '印刷先プリンター名

            ' The section is Me.Name with "002" replaced by "001", the same section FormClosing
            ' writes to. For example, a form named "X002" reads section "X001", and a name without
            ' "002" uses itself.
            If IniGet(gstrMyPgIniFullPath, Replace(Me.Name, "002", "001"), _
                    "ZenkaiPrinterName", wpIniVal) = 0 And Not wpIniVal = "" Then
                strPrinterName = Trim(wpIniVal)
            End If
            'プリンタ―一覧取得・初期プリンター取得
            Dim wanPrinter1 As String
            ' A non-empty result from Com02_CheckWanPrinter for the saved name is preferred over
            ' the system default below.
            wanPrinter1 = Com02_CheckWanPrinter(strPrinterName, "", False)
            Dim strDefaultPrinter As String = ""
            ' FK04_GetPrinter returns the printer list and fills strDefaultPrinter through its
            ' ByRef argument.
            Dim strPrinterAry() As String = FK04_GetPrinter(strDefaultPrinter)

            'プリンタ一覧設定
            Dim i As Integer
            For i = 0 To strPrinterAry.Length - 1
                ' Each entry uses the printer name as both caption and value, so selection by name
                ' works on either.
                Me.cboPrinter.AddList(strPrinterAry(i), strPrinterAry(i))
            Next i

            '初期プリンターの設定
            If wanPrinter1 <> "" Then
                FK04_GetComboSelectIndex(Me.cboPrinter, wanPrinter1, True, 0, 1)
            Else
                FK04_GetComboSelectIndex(Me.cboPrinter, strDefaultPrinter, True, 0, 1)
                ' If the default printer is not in the list, the first entry is chosen. An empty
                ' list leaves the index at -1, which FormClosing handles by skipping the printer
                ' save.
                If Me.cboPrinter.SelectedIndex = -1 And Me.cboPrinter.Items.Count > 0 Then
                    Me.cboPrinter.SelectedIndex = 0
                End If
            End If

            ReturnCode = 0

        Catch ex As Exception
            Dim thismethod As Reflection.MethodBase = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod()
            PO_ErrMsg = ex.Message & vbCrLf & vbCrLf _
                        & thismethod.ReflectedType.ToString & vbCrLf _
                        & thismethod.Name
        End Try


        Return ReturnCode

    End Function

    '============================================================================================
    '処  理  名: FRM_ML71_001_FormClosing  フォームのクローズイベント
    '関  数  名：FRM_ML71_001_FormClosing
    '機能概要  ：FRM_ML71_001_FormClosing
    '============================================================================================
    Private Sub FRM_ML71_001_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'ビジネスロジック処理
        FK01_WriteOpeLog("終了", "")

        '前回用ウィンドウサイズを保存
        Call IniSet(gstrMyPgIniFullPath, Me.Name, "WindowState", _
                   CStr(Me.WindowState))
        ' Geometry is saved even when the window is minimized or maximized; the constructor
        ' ignores these values in those two states, so they matter only for a normal window.
        Call IniSet(gstrMyPgIniFullPath, Me.Name, "GamenWidth", _
                   CStr(Me.Width))
        Call IniSet(gstrMyPgIniFullPath, Me.Name, "GamenHeight", _
                               CStr(Me.Height))
        Call IniSet(gstrMyPgIniFullPath, Me.Name, "GamenTop", _
                               CStr(Me.Top))
        Call IniSet(gstrMyPgIniFullPath, Me.Name, "GamenLeft", _
                               CStr(Me.Left))

        '2014.12.22
        If chkPreview.Checked Then
            ' Each option is stored as exactly "1" or "0", the only values the constructor acts
            ' on.
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                            "Preview", "1")
        Else
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                            "Preview", "0")
        End If

        If radGennPinn.Checked Then
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                              "PrintOut1", "1")
        Else
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                              "PrintOut1", "0")
        End If

        If radYomitori.Checked Then
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                                "PrintOut2", "1")
        Else
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                                "PrintOut2", "0")
        End If

        If radKeisenn_Ari.Checked Then
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                                "radKeisenn_Ari", "1")
        Else
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                                "radKeisenn_Ari", "0")
        End If
        If radKeisenn_Nasi.Checked Then
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                                "radKeisenn_Nasi", "1")
        Else
            Call IniSet(gstrMyPgIniFullPath, Me.Name, _
                                "radKeisenn_Nasi", "0")
        End If

        '印刷先プリンター保存
        ' With no printer entry chosen, the printer saved last time is kept.
        If Me.cboPrinter.SelectedItem IsNot Nothing Then
            ' SelectedItem.Text is the printer name, stored under the same "001" section that
            ' InitPrinter reads.
            Call IniSet(gstrMyPgIniFullPath, Replace(Me.Name, "002", "001"), _
                               "ZenkaiPrinterName", Me.cboPrinter.SelectedItem.Text)
        End If

        ' Runs after all INI keys above have been written.
        WriteIni()

    End Sub

    '============================================================================================
    '処  理  名: FRM_ML71_001_KeyDown  ファンクションキー押下処理
    '関  数  名：FRM_ML71_001_KeyDown
    '機能概要  ：FRM_ML71_001_KeyDown
    '============================================================================================
    Private Sub FRM_ML71_001_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' While a custom drop-down is open, the key is left to that control.
        If ControlDefs.GetCustomControlIsDroppedDown(Me.ActiveControl) = True Then Exit Sub

        ' btnSearch_Click disables the form while it runs, so F1 cannot start a second search in
        ' the meantime.
        If Not Me.Enabled Then
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.F1
                ' Marking the key handled stops any further F1 processing by the form's controls.
                e.Handled = True
                btnSearch_Click(Nothing, Nothing)
        End Select

    End Sub

#End Region

#Region "<内部処理>"

    '処 理 名：スプレットの定義
    '関 数 名：SetSpdDefine
    '引    数：
    '戻 り 値：0   :成功
    '　　　　　非０:失敗
    '処理説明：スプレットの定義を行う。
    Private Function SetSpdDefine() As Integer
        Dim strErrMsg As String = ""
        ' Stays -255 unless all four named styles are added; each Exit Try leaves it unchanged.
        Dim intBuf As Integer = -255

        Try
            'SPREADの初期化処理
            Me.spdBody.TabStripPlacement = FarPoint.Win.Spread.TabStripPlacement.Top

            SpdComm.SetFocusIndicator(Me.spdBody) 'SPREAD DoubleClick Event Problem 2007.09.11
            SpdComm.ChangeInputmap(Me.spdBody)

            ' Columns can be resized by the user, but rows keep a fixed height.
            Me.spdBody_Sheet1.Columns.Default.Resizable = True
            Me.spdBody_Sheet1.Rows.Default.Resizable = False

            ' ExtendedSelect allows the multi-row selection that btnSearch_Click adds after
            ' display.
            Me.spdBody_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
            Me.spdBody_Sheet1.RowHeader.Visible = False

            'スタイル追加
            '文字列

            If SpdComm.AddNamedStyle_Text(Me.spdBody, C_STYLENAME_TEXT, strErrMsg, 255, True, _
                            FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                            FarPoint.Win.Spread.CellVerticalAlignment.Center) _
                            <> 0 Then
                ' Exit Try goes to Finally, which shows strErrMsg if SpdComm filled it.
                Exit Try
            End If

            'テキスト
            If SpdComm.AddNamedStyle_Text(Me.spdBody, C_STYLENAME_TEXT_RIGHT, strErrMsg, 255, True, _
                            FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                            FarPoint.Win.Spread.CellVerticalAlignment.Center) _
                            <> 0 Then
                Exit Try
            End If

            'テキスト
            If SpdComm.AddNamedStyle_Text(Me.spdBody, C_STYLENAME_TEXT_CENTER, strErrMsg, 255, True, _
                            FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                            FarPoint.Win.Spread.CellVerticalAlignment.Center) _
                            <> 0 Then
                Exit Try
            End If


            '通貨スタイル
            If SpdComm.AddNamedStyle_Currency(Me.spdBody, C_STYLENAME_CURRENCY, 0, -99999999999999, 99999999999999, True, strErrMsg, _
                            True, True, True, _
                            FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                            FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                            FarPoint.Win.Spread.CellType.LeadingZero.Yes) _
                            <> 0 Then
                Exit Try
            End If

            ' Reached only after all four styles were added without error.
            intBuf = 0

        Catch ex As Exception
            Dim thismethod As Reflection.MethodBase = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod()
            strErrMsg = ex.Message & vbCrLf & vbCrLf _
                        & thismethod.ReflectedType.ToString & vbCrLf _
                        & thismethod.Name
        Finally
            ' This message box is why the constructor adds no second one when SetSpdDefine fails.
            If strErrMsg <> "" Then
                MessageBox.Show(strErrMsg, C_MSGBOX_TITLE, _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try

        Return intBuf
    End Function

#End Region

#Region "<コントロールイベント>"

    '============================================================================
    '処  理  名: btnSearch_Click
    '機能概要  ：検索ボタン押下処理
    '============================================================================
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles btnSearch.Click

        Dim ErrMsg As String = ""

        Try
            ' The form is disabled and shows a wait cursor; every exit, including each Exit Sub,
            ' passes through Finally, which restores both.
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Me.Panel2.Visible = False

            '入力チェック
            If FncErrCheck() < 0 Then
                ' ErrMsg is still empty here, so Finally shows no message of its own.
                Exit Sub
            End If

            FK01_WriteOpeLog("検索", "登録日: " & Me.txtChgYmdFr.Text & " ～ " & Me.txtChgYmdTo.Text _
                             & ", 商品コード: " & Me.txtHinCdFr.Text & " ～ " & Me.txtHinCdTo.Text)

            '処理中画面表示
            m_frmSyori = New ProgressForm(Me, True, New String() {"データ取得中", "データ表示中"})
            ' The progress window lists two stages, data retrieval and data display.
            m_frmSyori.SetBarValue(1, 0, 0)

            Me.spdBody.Visible = False
            ' Old rows are cleared before reading, so a failed or cancelled read leaves an empty,
            ' hidden grid.
            Me.spdBody.ActiveSheet.RowCount = 0

            'データ取得
            If ReadData() < 0 Then
                Exit Sub
            End If

            m_frmSyori.CountUp(0)
            ' DoEvents lets the progress window process a Cancel click before CancelClicked is
            ' checked.
            Application.DoEvents()
            If m_frmSyori.CancelClicked Then
                ErrMsg = "処理を中止しました。"
                Exit Sub
            End If

            If m_dtHin.Rows.Count < 1 Then
                ' With zero rows the grid stays hidden and only this message appears.
                ErrMsg = "集計結果は０件でした。"
                Exit Sub
            End If

            If m_dtHin.Rows.Count <> 0 Then
                ' For example, 1234 rows display as "1,234 件".
                Me.lblDataCnt.Text = m_dtHin.Rows.Count.ToString("#,##0 件")

                If m_frmSyori IsNot Nothing Then
                    m_frmSyori.SetBarValue(m_dtHin.Rows.Count, 0, 0)
                End If

                'データ表示
                If ShowData() < 0 Then
                    Exit Sub
                End If

                Me.spdBody.Visible = True
                ' The grid is first scrolled so the top-left is visible, then the active cell is
                ' set to the first cell. AddSelection then selects columns 0 to 4 of every row.
                Me.spdBody.ActiveSheet.SetActiveCell(0, 1)
                Me.spdBody.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Top, FarPoint.Win.Spread.HorizontalPosition.Left)
                Me.spdBody.ActiveSheet.SetActiveCell(0, 0)
                Me.spdBody.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                Me.spdBody.ActiveSheet.AddSelection(0, 0, Me.spdBody_Sheet1.Rows.Count, 5)
            End If

            If m_frmSyori IsNot Nothing Then
                If Not m_sokuden Then
                    ' The form is brought to the top only in normal mode; in instant-issue mode
                    ' the form stays hidden.
                    FK01_FncToTopGamen(Me.Handle, ErrMsg)
                End If
                m_frmSyori.Close()
                ' Resetting the field to Nothing keeps Finally from closing the progress window a
                ' second time.
                m_frmSyori = Nothing
            End If

            Me.Enabled = True
            Me.Cursor = Cursors.Default

            ' Display mode is set only on this success path; early exits keep the previous mode.
            SubChangeMode(MyMode.Display)

        Catch ex As Exception
            Dim thismethod As Reflection.MethodBase = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod()
            ErrMsg = ex.Message & vbCrLf & vbCrLf _
                & thismethod.ReflectedType.ToString & vbCrLf _
                & thismethod.Name
        Finally
            ' Errors while closing the progress window are swallowed so the form is still
            ' re-enabled and any message still appears.
            Try
                If m_frmSyori IsNot Nothing Then
                    If Not m_sokuden Then
                        FK01_FncToTopGamen(Me.Handle, "")
                    End If
                    m_frmSyori.Close()
                    m_frmSyori = Nothing
                End If
            Catch ex2 As Exception
            End Try

            Me.Enabled = True
            Me.Cursor = Cursors.Default

            ' Shows the cancel, zero-result and exception messages set above.
            If ErrMsg <> "" Then
                MessageBox.Show(ErrMsg, C_MSGBOX_TITLE, _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try

    End Sub

#End Region

#Region "<スプレットイベント>"

#End Region

End Class
