''' <summary>
''' プリンタ確認・帳票エラーの共通処理
''' </summary>
Module Com02

    ''' <summary>
    ''' PI_Printer がインストール済みならその名前を返す（PO_Find=True）。なければ ""。
    ''' PO_Default には通常使うプリンタを返す。
    ''' </summary>
    Public Function Com02_CheckWanPrinter(ByVal PI_Printer As String, ByRef PO_Default As String, ByRef PO_Find As Boolean) As String
        ' Contains on the array needs an exact, case-sensitive match of the whole name. PO_Default
        ' is filled by FK04_GetPrinter in both outcomes.
        PO_Find = FK04_GetPrinter(PO_Default).Contains(PI_Printer)
        Return If(PO_Find, PI_Printer, "")
    End Function

    ''' <summary>帳票作成エラーのメッセージを表示する。</summary>
    Public Sub Com02_JudgeVBReportError(ByVal PI_Report As AdvanceSoftware.VBReport8.CellReport, ByVal e As AdvanceSoftware.VBReport8.ReportErrorEventArgs)
        ' Shows the message text from the error event args under the common message box title.
        MessageBox.Show(e.Message, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

End Module
