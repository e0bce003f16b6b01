' Designer-side half of a form that inherits BaseForm. It disposes its component container,
' declares the form's label, panels and two Ctl_ColorRadio controls, and holds layout constants
' for an xlsx template. Those constants cover cell style names, two sheet names, and two sets of
' row, column and page-size values for two layouts. It also holds form-level state for the mode, a
' DataSet and the template file name.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelPrintForm
    Inherits BaseForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, where disposing is True, and only
        ' if the designer created it; otherwise components stays Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is disposed on every call, whether or not the container existed, so
        ' BaseForm cleanup is never skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMaisuu As Label
    ''' <summary>
    ''' WithEvents lets handlers declared with a Handles clause attach to these two radio controls.
    ''' </summary>
    Friend WithEvents radKeisenn_Ari As Ctl_ColorRadio
    Friend WithEvents radKeisenn_Nasi As Ctl_ColorRadio
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel

    '------------------------------------------------------------------------------------------------
    ' 定数領域
    '------------------------------------------------------------------------------------------------
    '----- Xlsxテンプレート用定数
    '----- テンプレートXlsxファイル：スタイル名
    ''' <summary>Xlxsテンプレート・位置決め用仮想文字のスタイル</summary>
    Private Const C_STYLENAME_TEXT As String = "styText"                '文字列左詰め（現品票関連位置決め用）
    ''' <summary>Xlxsテンプレート・位置決め用仮想文字のスタイル</summary>
    Private Const C_STYLENAME_TEXT_RIGHT As String = "styTextRight"     '文字列右詰め（請求書関連位置決め用）
    ''' <summary>Xlxsテンプレート・位置決め用仮想文字のスタイル</summary>
    Private Const C_STYLENAME_TEXT_CENTER As String = "styTextCenter"   '文字列中央（現品票関連位置決め用）
    ''' <summary>Xlxsテンプレート・位置決め用仮想文字のスタイル</summary>
    Private Const C_STYLENAME_CURRENCY As String = "styCurrencyTextCnter"  '通過（現品票関連位置決め用）
    '----- テンプレートXlsxファイル：シート名（タブ色は 55:黒系 52:緑系 3:赤系 44:黄系）
    ''' <summary>Xlxsテンプレート・現品票定数：現品票シート</summary>
    Private Const C_XLS_SHEET_NM_KENPIN As String = "現品票"    ' 67:水色系
    ''' <summary>Xlxsテンプレート・現品票定数：読取コードのみシート</summary>
    Private Const C_XLS_SHEET_NM_YOMITORI As String = "読取コードのみ"  ' 22:薄ピンク系
    '----- １ページの最大行数　と　最大明細数
    ''' <summary>１ページ内の最大行数（新Ver）</summary>
    Private Const CINT_PAGE_MAX_ROW As Integer = 10
    ''' <summary>データ始まりの行位置（新Ver）</summary>
    Private Const CINT_ROW_DATA As Integer = 2
    ''' <summary>データ始まりの列位置（新Ver）</summary>
    Private Const CINT_COL_DATA As Integer = 5
    ''' <summary>データテーブル行数（新Ver）</summary>
    Private Const CINT_DATA_ROW As Integer = 20
    ''' <summary>データテーブル列数（新Ver）</summary>
    Private Const CINT_DATA_COL As Integer = 13
    ''' <summary>データテーブル行数（新Ver）</summary>
    Private Const C_DSN_PAGEROW_1 As Integer = 65
    '----- １ページの最大行数　と　最大明細数
    ''' <summary>１ページ内の最大行数（新Ver）</summary>
    Private Const CINT_PAGE_MAX_ROW_2 As Integer = 27
    ''' <summary>データ始まりの行位置（新Ver）</summary>
    Private Const CINT_ROW_DATA_2 As Integer = 3
    ''' <summary>データ始まりの列位置（新Ver）</summary>
    Private Const CINT_COL_DATA_2 As Integer = 10
    ''' <summary>データテーブル行数（新Ver）</summary>
    Private Const CINT_DATA_ROW_2 As Integer = 16
    ''' <summary>データテーブル列数（新Ver）</summary>
    Private Const CINT_DATA_COL_2 As Integer = 9
    ''' <summary>データテーブル行数（新Ver）</summary>
    Private Const C_DSN_PAGEROW_2 As Integer = 81

    ''' <summary>
    ''' Both data sheets start reading at row 1, so neither sheet has a header row to skip.
    ''' </summary>
    Private Const C_DSN_START_ROW_1 As Integer = 1  'データシート     読込開始行
    Private Const C_DSN_START_ROW_2 As Integer = 1  'データシート２    読込開始行


    'メンバー変数
    Dim m_mode As MyMode
    ''' <summary>
    ''' Declared with Dim at class level, so the field is Private and stays Nothing until it is
    ''' assigned.
    ''' </summary>
    Dim _dataSet As DataSet

    '書出用テンプレートファイル名
    Dim m_ExcelTemplateNm As String
End Class
