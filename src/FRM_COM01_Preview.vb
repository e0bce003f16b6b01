''' <summary>
''' 印刷プレビュー。出来上がった帳票のページを表示し、呼び出し元が選んだプリンタへ印刷する。
''' 帳票の写しを PI_Path &amp; ".xlsx" に残す。
''' </summary>
Public Class FRM_COM01_Preview
    Inherits Form

    Private ReadOnly m_path As String
    Private ReadOnly m_printer As String
    Private ReadOnly m_viewer As New AdvanceSoftware.VBReport8.ReportViewer With {.Dock = DockStyle.Fill}
    Private m_doc As AdvanceSoftware.VBReport8.ReportDocument

    ''' <param name="PI_Title">ウィンドウの表題</param>
    ''' <param name="PI_Path">帳票の写し（".xlsx" なし）。"\" はフォルダの区切りとして読む。</param>
    ''' <param name="PI_Printer">印刷・PrintDirect のプリンタ（"" は通常使うプリンタ）</param>
    Public Sub New(ByVal PI_Title As String, ByVal PI_Path As String, ByVal PI_Printer As String)
        m_path = PI_Path
        m_printer = PI_Printer
        Text = PI_Title
        Size = New Size(880, 960)
        StartPosition = FormStartPosition.CenterScreen
        Dim btnPrint As New Button With {.Text = "印刷", .AutoSize = True}
        ' With DialogResult.Cancel and CancelButton set, both this button and Esc close the form
        ' when it is shown modally.
        Dim btnClose As New Button With {.Text = "閉じる", .AutoSize = True, .DialogResult = DialogResult.Cancel}
        AddHandler btnPrint.Click,
            Sub()
                ' Print errors are shown in a message box instead of escaping the click handler.
                Try
                    PrintDirect()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End Sub
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        bar.Controls.AddRange(New Control() {btnPrint, btnClose})
        ' The Fill viewer is added before the Top bar, so the bar keeps its strip and the viewer
        ' gets the rest.
        Controls.Add(m_viewer)
        Controls.Add(bar)
        CancelButton = btnClose
    End Sub

    ''' <summary>表示・印刷する帳票を受け取り、PI_Path &amp; ".xlsx" に書き出す。</summary>
    Public Sub SetDocument(ByVal PI_Doc As AdvanceSoftware.VBReport8.ReportDocument)
        ' SetDocument must be called before PrintDirect or the Print button, because m_doc stays
        ' Nothing until then.
        m_doc = PI_Doc
        m_viewer.Document = PI_Doc
        ' Backslashes become the platform separator. For example, "tmp\out\A" becomes
        ' "tmp/out/A.xlsx" where the separator is "/".
        Dim file As String = (m_path & ".xlsx").Replace("\"c, IO.Path.DirectorySeparatorChar)
        ' Creates the target folder first so that SaveAs does not fail on a missing directory.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        PI_Doc.SaveAs(file)
    End Sub

    ''' <summary>画面を出さずに印刷する。</summary>
    Public Sub PrintDirect()
        ' m_printer is passed as given, including "".
        m_doc.Print(m_printer)
    End Sub

End Class
