''' <summary>
''' 起動・終了・操作ログ・プリンタ関連の共通処理
''' </summary>
Module FK01

    ''' <summary>共通設定ファイル（exe と同じフォルダ）</summary>
    Public Const C_SYS_INI_NM As String = "MiteRio.ini"

    ''' <summary>
    ''' 起動時の初期処理。設定ファイルを読み、グローバル変数を設定し、DBに接続する。
    ''' </summary>
    ''' <param name="PI_OpenDb">True のとき gcnnMain を接続する</param>
    ''' <param name="PO_Msg">エラー時のメッセージ</param>
    ''' <returns>0=正常／-1=エラー</returns>
    Public Function FK01_Initialize(ByVal PI_OpenDb As Boolean, ByRef PO_Msg As String) As Integer
        ' Every folder and INI path below is resolved against the executable's folder.
        Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim sysIni As String = Path.Combine(baseDir, C_SYS_INI_NM)
        Try
            If Com05_CheckFileExist(sysIni, False) <> 0 Then
                PO_Msg = "設定ファイルがありません" & vbCrLf & sysIni
                Return -1
            End If
            ' Helper reader: a missing file, section or key yields "", so absent settings become
            ' empty strings rather than errors.
            Dim v As Func(Of String, String, String) = Function(sec, key)
                                                           Dim val As String = ""
                                                           Com05_IniGet(sysIni, sec, key, val)
                                                           Return val
                                                       End Function
            ' Element 0 of GetCommandLineArgs is the program itself, so Skip(1) leaves only the
            ' real arguments.
            gstrAddParam = Environment.GetCommandLineArgs().Skip(1).ToArray()
            gstrKaiCd = v("Company", "KaiCd")
            gstrKaiMei = v("Company", "KaiMei")
            gstrKIKAKU_TITLE = v("Caption", "KikakuTitle")
            gstrHIN_KBN1 = v("Caption", "HinKbn1")
            gstrHIN_KBN2 = v("Caption", "HinKbn2")
            gstrHIN_KBN3 = v("Caption", "HinKbn3")
            gstrHIN_KBN4 = v("Caption", "HinKbn4")
            gstrHIN_KBN5 = v("Caption", "HinKbn5")
            ' The key is the program ID, so gstrPgID must be set before this function is called.
            gstrPgNm = v("Program", gstrPgID)
            ' Path.Combine returns baseDir when the setting is empty, and an absolute setting
            ' replaces baseDir.
            gstrXlsDirNm = Path.Combine(baseDir, v("Folder", "XlsDir"))
            gstrMyTmpDirNm = Path.Combine(baseDir, v("Folder", "TmpDir"))
            gstrLogDirNm = Path.Combine(baseDir, v("Folder", "LogDir"))
            ' CreateDirectory does nothing when the folder exists. The temp and log folders are
            ' created here, and the template folder is not.
            Directory.CreateDirectory(gstrMyTmpDirNm)
            Directory.CreateDirectory(gstrLogDirNm)
            gstrMyPgIniFullPath = Path.Combine(baseDir, gstrPgID & ".ini")
            gstrDefaultPrinterNm = ""
            ' Only the default printer name is kept. The returned list is not stored.
            FK04_GetPrinter(gstrDefaultPrinterNm)

            If PI_OpenDb Then
                ' The inner Try gives connection failures their own message and keeps them apart
                ' from settings errors.
                Try
                    gcnnMain = New DbAccess("Server=" & v("DB", "Server") & ";Port=" & v("DB", "Port") &
                                            ";Database=" & v("DB", "Database") & ";User ID=" & v("DB", "User") &
                                            ";Password=" & v("DB", "Password") & ";CharacterSet=utf8mb4")
                Catch ex As Exception
                    PO_Msg = "データベースに接続できません" & vbCrLf & ex.Message
                    Return -1
                End Try
            End If
            Return 0
        Catch ex As Exception
            ' Any other failure, such as a bad path in a setting, returns its exception message.
            PO_Msg = ex.Message
            Return -1
        End Try
    End Function

    ''' <summary>終了処理（DB切断）</summary>
    Public Sub FK01_Finalize()
        If gcnnMain IsNot Nothing Then
            gcnnMain.Close()
            ' Cleared after closing, so a second call finds Nothing and does nothing.
            gcnnMain = Nothing
        End If
    End Sub

    ''' <summary>
    ''' 起動元メニューへこのプログラムが動作中であることを知らせる。
    ''' この環境には起動元メニューがないため、何もせず 0 を返す。
    ''' </summary>
    Public Function FK01_UpdateActivePG(ByVal PI_PgID As String, ByVal PI_Handle As IntPtr, ByRef PO_Msg As String) As Integer
        ' Always reports success, with no side effects.
        Return 0
    End Function

    ''' <summary>指定ウィンドウを最前面に出す。</summary>
    Public Function FK01_FncToTopGamen(ByVal PI_Handle As IntPtr, ByRef PO_Msg As String) As Integer
        ' FromHandle finds only controls of this process. A handle that is not a Form returns -1.
        Dim frm As Form = TryCast(Control.FromHandle(PI_Handle), Form)
        If frm Is Nothing Then Return -1
        frm.Activate()
        frm.BringToFront()
        Return 0
    End Function

    ''' <summary>操作ログを１行追記する（日時・プログラムID・操作・内容）。</summary>
    Public Sub FK01_WriteOpeLog(ByVal PI_Ope As String, ByVal PI_Detail As String)
        Try
            ' One file per program ID, with tab-separated fields, written as UTF-8 without a BOM.
            File.AppendAllText(Path.Combine(gstrLogDirNm, gstrPgID & ".log"),
                               Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & gstrPgID & vbTab & PI_Ope & vbTab & PI_Detail & vbCrLf,
                               New UTF8Encoding(False))
        Catch ex As Exception
            'ログが書けなくても処理は続ける
        End Try
    End Sub

    ''' <summary>
    ''' 通常使うプリンタを切り替える（CUPS の lpoptions -d）。
    ''' </summary>
    ''' <returns>0=正常／それ以外=失敗</returns>
    Public Function FK01_SetDefaultPrinter(ByVal PI_PrinterNm As String) As Integer
        ' An empty name returns -1 without starting a process.
        If PI_PrinterNm = "" Then Return -1
        Try
            ' The name is quoted so that printer names containing spaces stay one argument.
            Using p As Process = Process.Start(New ProcessStartInfo("lpoptions", "-d """ & PI_PrinterNm & """") With {
                                                   .UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True})
                ' Output is read to the end before waiting, so a full redirect buffer cannot block
                ' the child process.
                p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                ' The lpoptions exit code is returned as-is, and 0 means success.
                Return p.ExitCode
            End Using
        Catch ex As Exception
            ' Failure to start the process, for example when lpoptions is not found, returns -255.
            Return -255
        End Try
    End Function

End Module
