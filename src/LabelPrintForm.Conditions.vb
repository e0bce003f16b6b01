' Saves the label print conditions to the INI file, drives the select-all and clear buttons on the
' spread grid, keeps the change-date range in order, loads product master rows, and rebuilds the
' column and row choices when the label type changes. The shared state is m_Joken (read by
' WriteIni), m_JokenSql (filled by SubMakeJokenSql and consumed by GetData_M52) and m_dtHin (the
' loaded product table). FormClosing writes its own INI keys straight from the radio buttons,
' separately from WriteIni.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Text

Partial Public Class LabelPrintForm
    Inherits BaseForm

    '------------------------------------------------------------------------------
    '   定数宣言
    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    '　機能：INIファイル更新
    '　引数：なし
    '　戻値：0    : 正常
    '    　：0以外: 異常
    '------------------------------------------------------------------------------
    Private Function WriteIni() As Integer

        Dim strErrMsg As String = ""        'INI書込エラー
        ' Starts at -255 and stays there if an exception occurs, because the Catch block only
        ' builds the message and never sets a return value.
        WriteIni = -255

        Try
            '速報印刷プレビューON
            If m_Joken.SokudenPreviewOn = True Then
                ' Each flag is stored as "1" or "0" under the section named after the form.
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "SokudenPreviewOn", "1")
            Else
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "SokudenPreviewOn", "0")
            End If

            ' Both keys are always written: Print_Out_1 holds "1" for Gennpinn and
            ' Print_Out_2 holds "1" for YomitoriCd.
            If m_Joken.Reiout = ReioutSyurui.Gennpinn Then
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "Print_Out_1", "1")
            Else
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "Print_Out_1", "0")
            End If

            If m_Joken.Reiout = ReioutSyurui.YomitoriCd Then
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "Print_Out_2", "1")
            Else
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "Print_Out_2", "0")
            End If

            '罫線
            If m_Joken.Keisenn = Kei_Senn.Ari Then
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "radKeisenn_Ari_1", "1")
            Else
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "radKeisenn_Ari_1", "0")
            End If
            ' If Keisenn is neither Ari nor Nasi, both ruling keys end up as "0".
            If m_Joken.Keisenn = Kei_Senn.Nasi Then
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "radKeisenn_Nasi_1", "1")
            Else
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "radKeisenn_Nasi_1", "0")
            End If

            Return 0

        Catch ex As Exception
            ' GetFrame(0) of a trace taken inside this method is this method itself, so the
            ' message names this class and WriteIni.
            Dim Frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackTrace().GetFrame(0)
            strErrMsg = ex.Message & vbCrLf _
                      & vbCrLf _
                      & Frame.GetMethod().ReflectedType.ToString & vbCrLf _
                      & Frame.GetMethod().Name
        Finally
            ' Finally runs on success too, so strErrMsg is non-empty only when the Catch block has
            ' run.
            If strErrMsg <> "" Then
                MessageBox.Show(strErrMsg, C_MSGBOX_TITLE, _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Function

    Private Sub btnAllChoose_Click(sender As Object, e As EventArgs) Handles btnAllChoose.Click

        ' AddSelection takes a start row and column and then a row count and column count, so this
        ' selects every row of the first five columns; the count comes from spdBody_Sheet1.
        Me.spdBody.ActiveSheet.AddSelection(0, 0, spdBody_Sheet1.Rows.Count, 5)

    End Sub

    Private Sub btnAllCancel_Click(sender As Object, e As EventArgs) Handles btnAllCancel.Click

        ' Clears the same block that the select-all button selects.
        Me.spdBody.ActiveSheet.RemoveSelection(0, 0, spdBody_Sheet1.Rows.Count, 5)

    End Sub

    '------------------------------------------------------------------------------
    '　機能：日付のチェック
    '　引数：sender: Object   : 呼び出し親インスタンス
    '    　：e     : EventArgs: イベント
    '　戻値：なし
    '------------------------------------------------------------------------------
    Private Sub txtChgYmdFr_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtChgYmdFr.Validated

        Dim txtYmdFr As Ctl_GcColorDate = txtChgYmdFr
        Dim txtYmdTo As Ctl_GcColorDate = txtChgYmdTo

        ' An empty end date is left alone, and only the From field's Validated event performs this
        ' adjustment.
        If txtYmdTo.Text.Trim <> "" Then
            ' This is a plain string comparison, so it orders dates correctly only when both texts
            ' share the same fixed-width format; an end date before the start date is replaced by
            ' the start date.
            If txtYmdTo.Text < Trim(txtYmdFr.Text) Then
                txtYmdTo.Text = txtYmdFr.Text
            End If

        End If

    End Sub

    '------------------------------------------------------------------------------
    '　機能：クエリー情報取得処理
    '　引数：PO_ds            : データセット
    '    　：PO_ErrMsg        : エラーMESSAGE
    '　戻値：0    : 正常終了
    '    　：0以外: 異常終了
    '　備考：
    '------------------------------------------------------------------------------
    Function GetData_M52(ByRef PO_ds As DataSet, ByRef PO_ErrMsg As String) As Integer

        Dim objSqlSb As StringBuilder = New StringBuilder

        ' -255 is returned on an adapter failure or an exception, and PO_ErrMsg explains which.
        GetData_M52 = -255


        Try

            PO_ErrMsg = ""

            objSqlSb.Length = 0
            objSqlSb.AppendLine("SELECT M52.*, ")
            objSqlSb.AppendLine("SO.SOUKO_RM, ")
            objSqlSb.AppendLine("SI.SIRSK_RM ")
            objSqlSb.AppendLine("FROM ")
            objSqlSb.AppendLine(" M52_HIN AS M52 ")
            ' Single quotes in the company code are doubled so they cannot end the literal. The
            ' LEFT JOINs keep products that have no matching supplier or warehouse, leaving those
            ' names null.
            objSqlSb.AppendLine(" LEFT JOIN M42_SIRSK AS SI ON SI.SIRSK_CD = M52.SIRSK_CD AND SI.KAISYA_CD = '" & Replace(gstrKaiCd, "'", "''") & "' ")
            objSqlSb.AppendLine(" LEFT JOIN M50_SOUKO AS SO ON SO.SOUKO_CD = M52.SOUKO_CD AND SO.KAISYA_CD = '" & Replace(gstrKaiCd, "'", "''") & "' ")
            '絞込み条件設定
            SubMakeJokenSql(PO_ErrMsg)
            ' m_JokenSql is appended without a newline between WHERE and the company condition, so
            ' it must be empty or end with a connector such as AND for the SQL to parse.
            objSqlSb.AppendLine("WHERE ")
            objSqlSb.Append(m_JokenSql)
            objSqlSb.AppendLine(" M52.KAISYA_CD = '" & Replace(gstrKaiCd, "'", "''") & "' ")
            objSqlSb.AppendLine(" ORDER BY ")
            ' Within each product code, the most recent registration date comes first.
            objSqlSb.AppendLine(" M52.HIN_CD,M52.TRK_YMD DESC")

            ' Dropping any earlier "HinCd" table makes the adapter load a fresh one. On the first
            ' call the table is absent, Remove throws, and the empty Catch ignores it.
            Try
                'すでにテーブル名で作成したものを指定し、重複作成処理であればデータを再読み込みする
                PO_ds.Tables.Remove("HinCd")
            Catch ex As Exception

            End Try

            ' A negative result from ExecuteAdapter means the read failed; the function exits with
            ' -255 and a message.
            If gcnnMain.ExecuteAdapter(objSqlSb.ToString, _
                                            PO_ds, _
                                            "HinCd") < 0 Then
                PO_ErrMsg = "商品マスタのデータの読み込みに失敗しました"
                Exit Function
            End If

            '商品データをグローバル保存
            m_dtHin = PO_ds.Tables("HinCd")

            ' Returns 0 only after the table has been loaded and kept in m_dtHin.
            GetData_M52 = 0
        Catch ex As System.Exception
            Dim Frame As System.Diagnostics.StackFrame = New System.Diagnostics.StackTrace().GetFrame(0)
            PO_ErrMsg = ex.Message & vbCrLf _
                        & vbCrLf _
                        & Frame.GetMethod().ReflectedType.ToString & vbCrLf _
                        & Frame.GetMethod().Name
        End Try

    End Function

    Private Sub radGennPinn_CheckedChanged(sender As Object, e As EventArgs) Handles radGennPinn.CheckedChanged

        ' CheckedChanged also fires when this button is unchecked, so the ElseIf rebuilds the
        ' lists for the reading-code type. Example: general items offer columns 1–5 and rows 1–2,
        ' while reading codes offer 1–9 and 1–3.
        If Me.radGennPinn.Checked Then
            lblYoshi.Text = G_GENPINN
            cboCol.Items.Clear()
            For i As Integer = 1 To 5
                cboCol.AddList(i.ToString, i)
            Next

            cboRow.Items.Clear()
            For i As Integer = 1 To 2
                cboRow.AddList(i.ToString, i)
            Next
        ElseIf Me.radYomitori.Checked Then
            lblYoshi.Text = G_YOMITORI
            cboCol.Items.Clear()
            For i As Integer = 1 To 9
                cboCol.AddList(i.ToString, i)
            Next

            cboRow.Items.Clear()
            For i As Integer = 1 To 3
                cboRow.AddList(i.ToString, i)
            Next

        End If
        ' Both lists are reset to their first entry, "1", after every rebuild.
        cboRow.SelectedIndex = 0
        cboCol.SelectedIndex = 0

    End Sub

    Private Sub LabelPrintForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim strErrMsg As String = ""

        Try
            ' Only the section for the checked label type is written, and the Boolean Checked
            ' value is converted implicitly because Option Strict is Off.
            If radGennPinn.Checked = True Then
                Com05_IniSet(gstrMyPgIniFullPath, C_XLS_SHEET_NM_KENPIN, C_XLS_SHEET_NM_KENPIN, radGennPinn.Checked)
            Else
                Com05_IniSet(gstrMyPgIniFullPath, C_XLS_SHEET_NM_YOMITORI, C_XLS_SHEET_NM_YOMITORI, radYomitori.Checked)
            End If

            'INI罫線
            If radKeisenn_Ari.Checked = True Then
                ' Only one ruling key is written per close; if Ari is not checked, the Nasi key
                ' receives Nasi's own Checked state.
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "KeiSennAri", radKeisenn_Ari.Checked)
            Else
                Com05_IniSet(gstrMyPgIniFullPath, Me.Name, "KeiSennNasi", radKeisenn_Nasi.Checked)
            End If

        Catch ex As Exception
            ' The error is shown to the user, and the form still closes because e.Cancel is never
            ' set.
            strErrMsg = ex.Message
            MessageBox.Show(strErrMsg, C_MSGBOX_TITLE, _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

End Class
