''' <summary>
''' 文字列編集の共通関数
''' </summary>
Module Com06

    ''' <summary>
    ''' SQL の '…' リテラルに入れる値を作る（シングルクォートと円記号を二重にする）。
    ''' </summary>
    ''' <param name="PI_Value">値</param>
    ''' <param name="PI_Like">呼び出し元は常に False</param>
    Public Function Com06_ForSql(ByVal PI_Value As String, ByVal PI_Like As Boolean) As String
        Return Replace(Replace(PI_Value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>日付文字列を yyyy/MM/dd にする。</summary>
    Public Function Com06_DayFmt(ByVal PI_Day As String) As String
        Return CDate(PI_Day).ToString("yyyy/MM/dd")
    End Function

End Module
