' Holds the label print search conditions and turns them into SQL for reading the product master.
' The shared m_Joken structure is filled first; GetData_Meisai then calls SubMakeJokenSql to
' rebuild m_JokenSql, places it after WHERE, and adds an IN list of the product codes in
' m_dtPrintOn and the company code from gstrKaiCd. The result is kept both in the caller's DataSet
' as table HinCd and in m_dtHin_Meisai. m_Joken and m_JokenSql are module-level state, so the
' conditions must be set before GetData_Meisai runs.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text
Imports System.Data.OleDb
Imports GrapeCity.Win.Editors

Module LabelPrintEnums

#Region "変数定義"

    '検索条件構造体
    Structure Joken
        ''' <summary>
        ''' An empty string in any text field means no condition, and SubMakeJokenSql skips that
        ''' field.
        ''' </summary>
        Dim HinCdFr As String    'FROM商品コード
        Dim HinCdTo As String    'TO商品コード

        Dim HinBnrCd1 As String    '商品分類1
        Dim HinBnrCd2 As String    '商品分類2
        Dim HinBnrCd3 As String    '商品分類3
        Dim HinBnrCd4 As String    '商品分類4 
        Dim HinBnrCd5 As String    '商品分類5
        Dim HinBnrCd6 As String    '商品分類6

        Dim HinKbn1 As String    '品区分1
        Dim HinKbn2 As String    '品区分2
        Dim HinKbn3 As String    '品区分3
        Dim HinKbn4 As String    '品区分4
        Dim HinKbn5 As String    '品区分5

        ''' <summary>
        ''' Compared against M52.TRK_YMD, with From starting at 00:00:00 and To running through
        ''' 23:59:59 of its day.
        ''' </summary>
        Dim ChgYmdFr As String   '商品マスタからの洗い替え日FROM
        Dim ChgYmdTo As String   '商品マスタからの洗い替え日TO

        Dim SoukoCd As String    '倉庫コード

        ''' <summary>
        ''' Matched as a case-insensitive substring of either HIN_NM or HIN_NM2.
        ''' </summary>
        Dim HinNm_Like As String '品名（部分一致）

        Dim SirskCd As String '仕入先コード


        ''' <summary>
        ''' None of the fields from here down to Jancd feed the SQL built in this module.
        ''' </summary>
        Dim Reiout As ReioutSyurui

        Dim Keisenn As Kei_Senn

        Dim Maisuu As Integer

        Dim ReioutKikaku As String 'Ver8.0.1.1④ Add

        Dim Retume As Integer

        Dim Gyoume As Integer

        Dim InjiQrCd As Boolean       '印字QRｺｰﾄﾞ

        Dim SokudenPreviewOn As Boolean '即プレビュー表示

        Dim Hincd As String
        Dim Jancd As String
        ''' <summary>
        ''' 変数初期化用
        ''' </summary>
        ''' <remarks></remarks>
        Sub Initialize()
            ' Empties every search field so no condition is generated, and sets the defaults:
            ' Gennpinn layout with G_GENPINN as its spec, ruled lines Ari, Maisuu, Retume and
            ' Gyoume at 1, QR printing off and immediate preview on.
            Me.HinCdFr = ""
            Me.HinCdTo = ""

            Me.HinBnrCd1 = ""
            Me.HinBnrCd2 = ""
            Me.HinBnrCd3 = ""
            Me.HinBnrCd4 = ""
            Me.HinBnrCd5 = ""
            Me.HinBnrCd6 = ""
            Me.HinKbn1 = ""
            Me.HinKbn2 = ""
            Me.HinKbn3 = ""
            Me.HinKbn4 = ""
            Me.HinKbn5 = ""

            Me.ChgYmdFr = ""
            Me.ChgYmdTo = ""

            Me.SoukoCd = ""

            Me.HinNm_Like = ""

            Me.SirskCd = ""

            Me.Reiout = ReioutSyurui.Gennpinn

            Me.Keisenn = Kei_Senn.Ari

            Me.Maisuu = 1

            Me.ReioutKikaku = G_GENPINN

            Me.Retume = 1

            Me.Gyoume = 1

            Me.InjiQrCd = False

            Me.SokudenPreviewOn = True

            Me.Hincd = ""

            Me.Jancd = ""
        End Sub

    End Structure

    Enum ReioutSyurui
        Gennpinn = 0
        YomitoriCd = 1
    End Enum

    Enum Kei_Senn
        Ari = 0
        Nasi = 1
    End Enum

    ''' <summary>
    ''' Rebuilt from empty on each SubMakeJokenSql call. Every fragment ends in AND, so the text is
    ''' only valid when another condition follows it.
    ''' </summary>
    Public m_JokenSql As New StringBuilder   'SQL条件句格納用
#End Region
    ''' <summary>
    ''' 検索条件用SQL文作成
    ''' </summary>
    ''' <param name="PO_ErrMsg">エラーメッセージ</param>
    ''' <returns>0=正常終了/-255=Exception</returns>
    Function SubMakeJokenSql(ByRef PO_ErrMsg As String) As Integer
        ' Clearing first stops conditions from an earlier run from accumulating.
        m_JokenSql.Length = 0

        ' The -255 remains only if an exception escapes. There is no Try here, so such an
        ' exception reaches the caller.
        SubMakeJokenSql = -255
        With m_Joken
            '商品コードFrom
            If m_Joken.HinCdFr <> "" Then
                ' Single quotes are doubled so the value stays inside the SQL literal; for
                ' example, A'1 becomes 'A''1'.
                m_JokenSql.AppendLine(" M52.HIN_CD >= '" & Replace(.HinCdFr, "'", "''") & "' AND")
            End If

            '商品コードTo
            If m_Joken.HinCdTo <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_CD <= '" & Replace(.HinCdTo, "'", "''") & "' AND")
            End If

            If .HinBnrCd1 <> "" Then
                m_JokenSql.AppendLine("M52.HIN_BNR_CD1 = '" & Replace(.HinBnrCd1, "'", "''") & "' AND ")
            End If

            If .HinBnrCd2 <> "" Then
                m_JokenSql.AppendLine("M52.HIN_BNR_CD2 = '" & Replace(.HinBnrCd2, "'", "''") & "' AND ")
            End If

            If .HinBnrCd3 <> "" Then
                m_JokenSql.AppendLine("M52.HIN_BNR_CD3 = '" & Replace(.HinBnrCd3, "'", "''") & "' AND ")
            End If

            If .HinBnrCd4 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_BNR_CD4 = '" & Replace(.HinBnrCd4, "'", "''") & "' AND ")
            End If

            If .HinBnrCd5 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_BNR_CD5 = '" & Replace(.HinBnrCd5, "'", "''") & "' AND ")
            End If

            If .HinBnrCd6 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_BNR_CD6 = '" & Replace(.HinBnrCd6, "'", "''") & "' AND ")
            End If

            If m_Joken.HinKbn1 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_KBN1 = '" & Com06_ForSql(.HinKbn1, False) & "' AND")
            End If

            If m_Joken.HinKbn2 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_KBN2 = '" & Com06_ForSql(.HinKbn2, False) & "' AND")
            End If

            If m_Joken.HinKbn3 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_KBN3 = '" & Com06_ForSql(.HinKbn3, False) & "' AND")
            End If

            If m_Joken.HinKbn4 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_KBN4 = '" & Com06_ForSql(.HinKbn4, False) & "' AND")
            End If

            If m_Joken.HinKbn5 <> "" Then
                m_JokenSql.AppendLine(" M52.HIN_KBN5 = '" & Com06_ForSql(.HinKbn5, False) & "' AND")
            End If

            '倉庫コード
            If m_Joken.SoukoCd <> "" Then
                m_JokenSql.AppendLine(" M52.SOUKO_CD = '" & Replace(.SoukoCd, "'", "''") & "' AND")
            End If

            If m_Joken.SirskCd <> "" Then
                m_JokenSql.AppendLine(" M52.SIRSK_CD = '" & Replace(.SirskCd, "'", "''") & "' AND")
            End If


            '変更日
            If .ChgYmdFr <> "" Then
                ' Padding the times makes both ends inclusive for whole days, so the same date in
                ' From and To selects everything registered on that day.
                m_JokenSql.AppendLine(" M52.TRK_YMD >= '" & Com06_DayFmt(.ChgYmdFr) & " 00:00:00' AND ")
            End If

            If .ChgYmdTo <> "" Then
                m_JokenSql.AppendLine(" M52.TRK_YMD <= '" & Com06_DayFmt(.ChgYmdTo) & " 23:59:59' AND ")
            End If


            '品名(LIKE)
            If .HinNm_Like <> "" Then
                ' The parentheses keep the OR local so it does not break the chain of ANDs around
                ' it.
                m_JokenSql.AppendLine(" (LOWER(M52.HIN_NM) LIKE LOWER('%" & Com06_ForSql(.HinNm_Like, False) & "%') OR " &
                                      " LOWER(M52.HIN_NM2) LIKE LOWER('%" & Com06_ForSql(.HinNm_Like, False) & "%')) AND ")
            End If


            '--------帳票特有の条件設定-------
            '在庫用品フラグ=1（有り）、使用区分=1（有効）
            m_JokenSql.AppendLine(" M52.ZAIKO_YOUHI = 1 AND ")
            ' These two fixed conditions are always appended, so the text after WHERE is never
            ' empty, even with no search field set.
            m_JokenSql.AppendLine(" M52.SIYO_KBN = 1 AND ")

            '----------------------------------------

            SubMakeJokenSql = 0
        End With
    End Function

    ''' <summary>
    ''' 明細情報データ取得
    ''' </summary>
    ''' <param name="PO_ds">取得レコードセット（OUT)</param>
    ''' <param name="PO_ErrMsg">エラーメッセージ</param>
    ''' <returns>0=正常終了/-255=Exception</returns>
    Function GetData_Meisai(ByRef PO_ds As DataSet, ByRef PO_ErrMsg As String) As Integer
        Dim strSql As New StringBuilder
        GetData_Meisai = -255
        Try
            PO_ErrMsg = ""

            'データ抽出
            strSql.Length = 0

            strSql.AppendLine("SELECT M52.*, ")
            strSql.AppendLine("SO.SOUKO_RM, ")
            strSql.AppendLine("SI.SIRSK_RM ")
            strSql.AppendLine("FROM ")
            strSql.AppendLine(" M52_HIN AS M52 ")
            ' Both joins are LEFT and filtered by company, so a product with no matching supplier
            ' or warehouse is still returned, with SIRSK_RM or SOUKO_RM null.
            strSql.AppendLine(" LEFT JOIN M42_SIRSK AS SI ON SI.SIRSK_CD = M52.SIRSK_CD AND SI.KAISYA_CD = '" & gstrKaiCd & "' ")
            strSql.AppendLine(" LEFT JOIN M50_SOUKO AS SO ON SO.SOUKO_CD = M52.SOUKO_CD AND SO.KAISYA_CD = '" & gstrKaiCd & "' ")

            ' Rebuilds m_JokenSql from m_Joken, and the result is appended right after WHERE.
            Call SubMakeJokenSql(PO_ErrMsg)

            strSql.AppendLine("WHERE ")
            strSql.Append(m_JokenSql)

            Dim KeyHin As String = ""
            ' Builds a quoted, comma-separated list of the HIN_CD values in m_dtPrintOn; for
            ' example, rows A1 and B'2 give 'A1','B''2'.
            For i As Integer = 0 To m_dtPrintOn.Rows.Count - 1 Step 1
                If i = 0 Then
                    KeyHin = "'" & Replace(CStr(m_dtPrintOn.Rows(i).Item("HIN_CD")), "'", "''") & "'"
                Else
                    KeyHin = KeyHin & "," & "'" & Replace(CStr(m_dtPrintOn.Rows(i).Item("HIN_CD")), "'", "''") & "'"
                End If
            Next

            ' This closes the AND left open by the last condition fragment, and the company code
            ' ends the WHERE clause.
            strSql.AppendLine(" (M52.HIN_CD IN  (" & KeyHin & ")) AND")
            strSql.AppendLine(" M52.KAISYA_CD = '" & gstrKaiCd & "' ")

            strSql.AppendLine(" ORDER BY ")

            ' Within each product code, the newest TRK_YMD comes first.
            strSql.AppendLine(" M52.HIN_CD,M52.TRK_YMD DESC")

            ' Dropping the previous HinCd table lets a reprint fill it fresh. When the table is
            ' absent, the exception is swallowed.
            Try
                '再印字の時の為にリムーブ追加
                PO_ds.Tables.Remove("HinCd")
            Catch ex As Exception

            End Try

            ' A negative result leaves the return value at -255 and gives the caller a message.
            If gcnnMain.ExecuteAdapter(strSql.ToString, PO_ds, "HinCd") < 0 Then
                PO_ErrMsg = "商品マスタのデータの読み込みに失敗しました"
                Exit Function
            End If
            ' Exposes the same table to the rest of the program through the module variable.
            m_dtHin_Meisai = PO_ds.Tables("HinCd")

            GetData_Meisai = 0

        Catch ex As Exception
            ' Frame 0 is this method, so the message names GetData_Meisai and its declaring
            ' module.
            Dim objStackTrace As New StackTrace()
            Dim objStackFrame As StackFrame = objStackTrace.GetFrame(0)
            PO_ErrMsg = ex.Message & vbCrLf & vbCrLf & objStackFrame.GetMethod().ReflectedType.ToString & vbCrLf & objStackFrame.GetMethod().Name

        End Try
    End Function


End Module
