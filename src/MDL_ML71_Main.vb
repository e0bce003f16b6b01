' Starts the label print program: it refuses a second running copy, runs shared initialisation,
' shows the main form and then shuts down. The module fields here, such as m_Joken, m_dtPrintOn
' and m_dtHin_Meisai, are the state that the query code and the form share.
Option Explicit On

Imports System.Threading
Imports System.Data.OleDb

Module MDL_ML71_Main

    Public Const C_MSGBOX_TITLE As String = "現品票"  'Msgboxのタイトル
    Public Const C_PG_ID As String = "ML71"            'PG_ID

    ''' <summary>
    ''' Holds the search conditions read by SubMakeJokenSql; Initialize gives it its defaults.
    ''' </summary>
    Public m_Joken As Joken = Nothing

    Private m_mutex As Mutex            '二重起動チェック用
    Public m_dtHin As DataTable
    Public m_dtPrintOn As DataTable
    Public m_dtHin_Meisai As DataTable   '印字対象データ格納用



    Public m_frmSyori As ProgressForm = Nothing '処理中表示用フォーム変数

#Region "INIファイルキー項目"


    Public m_iniKeyPrinterNm As String = "ZenkaiPrinterName" 'プリンタ名キー

#End Region

#Region "定数"

    '帳票関連
    Public Const C_DOCUMENT_TITLE_PACKING As String = "PACKING LIST"
    Public Const C_DOCUMENT_TITLE_INVOICE As String = "INVOICE"

    '個別に作った定数
    Public Const G_GENPINN As String = "２列×５行（１０面）"
    Public Const G_YOMITORI As String = "３列×９行（２７面）"
    Public Const G_IRISUU As String = "入数"
    Public Const G_GENNPINN As String = "現品票"
    Public Const G_HINCD As String = "商品コード"
    Public Const G_HINNM As String = "品名"
    Public Const G_KENNINN_1 As String = "検"
    Public Const G_KENNINN_2 As String = "品"
#End Region

    ''' <summary>
    ''' メインルーチン
    ''' </summary>
    <STAThread()>
    Sub Main()
        Dim strMsg As String = ""             'システムエラーメッセージ
        Dim strMutexName As String            '二重起動チェックMutex名
        Dim blnMutexOn As Boolean = False  '二重起動チェックMutexオンフラグ
        Try
            blnMutexOn = False

            '二重起動チェック
            strMutexName = Replace(My.Application.Info.DirectoryPath & My.Application.Info.AssemblyName & ".exe", "\", "")
            ' The name is built from the install folder and exe name with backslashes removed, so
            ' only copies started from the same location block each other.
            m_mutex = New Mutex(False, strMutexName)
            ' A zero timeout tests ownership without waiting, and a failure means another instance
            ' holds the mutex.
            If Not (m_mutex.WaitOne(0, False)) Then
                blnMutexOn = False
                MessageBox.Show("このアプリケーションを複数起動することはできません", C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Application.Exit()
                Exit Sub
            Else
                blnMutexOn = True
            End If

            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)

            gstrPgID = C_PG_ID

            ' On failure Main returns, but the Finally block still shows any message and releases
            ' the mutex.
            If FK01_Initialize(True, strMsg) <> 0 Then
                Exit Sub
            End If

            Using frmMenu As New LabelPrintForm
                ' The form can only have set Abort while it was being constructed, which stops the
                ' program without running the form.
                If frmMenu.DialogResult <> DialogResult.Abort Then
                    Application.Run(frmMenu)
                End If
            End Using

            'DB切断処理、終了処理
            Call FK01_Finalize()

            Exit Sub

        Catch ex As Exception
            Dim objStackTrace As New StackTrace()
            Dim objStackFrame As StackFrame = objStackTrace.GetFrame(0)
            strMsg = ex.Message & vbCrLf & vbCrLf & objStackFrame.GetMethod().ToString

        Finally
            If strMsg <> "" Then
                MessageBox.Show(strMsg, C_MSGBOX_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' The mutex is released only when this instance acquired it.
            If blnMutexOn Then
                m_mutex.ReleaseMutex()
            End If
        End Try


    End Sub

End Module
