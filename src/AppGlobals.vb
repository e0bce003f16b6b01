''' <summary>
''' プログラム全体で共有する値。FK01_Initialize が設定ファイルから埋める。
''' </summary>
Module AppGlobals

    Public gstrPgID As String = ""              'プログラムID（Sub Main が設定）
    Public gstrPgNm As String = ""              'プログラム名（テンプレートファイル名に使う）
    Public gstrMyPgIniFullPath As String = ""   'このプログラム自身のINIファイル
    Public gstrKaiCd As String = ""             '会社コード
    Public gstrKaiMei As String = ""            '会社名
    Public gstrKIKAKU_TITLE As String = ""      '規格欄のタイトル
    Public gstrHIN_KBN1 As String = ""          '品区分1～5の名称
    Public gstrHIN_KBN2 As String = ""
    Public gstrHIN_KBN3 As String = ""
    Public gstrHIN_KBN4 As String = ""
    Public gstrHIN_KBN5 As String = ""
    ''' <summary>起動引数（プログラムのパスを除く）。即伝発行では (2) が "即伝"、(3) が発行データ。</summary>
    Public gstrAddParam As String() = New String() {}
    Public gstrXlsDirNm As String = ""          'テンプレートフォルダ
    Public gstrMyTmpDirNm As String = ""        '一時フォルダ
    Public gstrLogDirNm As String = ""          'ログフォルダ
    Public gstrDefaultPrinterNm As String = ""  '起動時の通常使うプリンタ
    Public gcnnMain As DbAccess                 'DB接続

End Module
