Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

''' <summary>一覧グリッド (FpSpread) の共通設定。</summary>
Public Module SpdComm

    ''' <summary>アクティブセルの点線枠を出さない（行単位の一覧として見せる）。</summary>
    Public Sub SetFocusIndicator(ByVal spread As FpSpread)
        ' With this false, the grid paints each cell without its focus frame.
        spread.FocusIndicatorVisible = False
    End Sub

    ''' <summary>Enter キーでアクティブセルを 1 行下へ移す（一覧の操作）。</summary>
    Public Sub ChangeInputmap(ByVal spread As FpSpread)
        ' Without this, the grid swallows the Enter key and the active cell does not move.
        spread.EnterMovesDown = True
    End Sub

    ''' <summary>文字列セルの名前付きスタイルを追加する。</summary>
    ''' <returns>0: 成功、-255: 失敗（errMsg に理由）</returns>
    Public Function AddNamedStyle_Text(ByVal spread As FpSpread, ByVal styleName As String, ByRef errMsg As String,
                                       ByVal maxLength As Integer, ByVal locked As Boolean,
                                       ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment) As Integer
        ' The text and currency functions both build a cell type and hand the rest to AddStyle, so
        ' they fail and report failure the same way.
        Return AddStyle(spread, styleName, New TextCellType With {.MaxLength = maxLength}, locked, hAlign, vAlign, errMsg)
    End Function

    ''' <summary>通貨（数値）セルの名前付きスタイルを追加する。</summary>
    ''' <returns>0: 成功、-255: 失敗（errMsg に理由）</returns>
    Public Function AddNamedStyle_Currency(ByVal spread As FpSpread, ByVal styleName As String, ByVal decimalPlaces As Integer,
                                           ByVal minValue As Decimal, ByVal maxValue As Decimal, ByVal locked As Boolean,
                                           ByRef errMsg As String, ByVal showSeparator As Boolean,
                                           ByVal showCurrencySymbol As Boolean, ByVal negativeRed As Boolean,
                                           ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment,
                                           ByVal leadingZero As LeadingZero) As Integer
        ' The display and range settings are only stored on the cell type; the grid shows cell
        ' text as written.
        Dim cellType As New CurrencyCellType With {.DecimalPlaces = decimalPlaces, .MinimumValue = minValue,
            .MaximumValue = maxValue, .ShowSeparator = showSeparator, .ShowCurrencySymbol = showCurrencySymbol,
            .NegativeRed = negativeRed, .LeadingZero = leadingZero}
        Return AddStyle(spread, styleName, cellType, locked, hAlign, vAlign, errMsg)
    End Function

    ''' <summary>
    ''' cellType is Object so that either cell type can go into the StyleInfo.
    ''' </summary>
    Private Function AddStyle(ByVal spread As FpSpread, ByVal styleName As String, ByVal cellType As Object, ByVal locked As Boolean,
                              ByVal hAlign As CellHorizontalAlignment, ByVal vAlign As CellVerticalAlignment, ByRef errMsg As String) As Integer
        Try
            ' NamedStyles is a dictionary, so adding a name that already exists throws; the result
            ' is -255, and the first style under that name stays.
            spread.NamedStyles.Add(styleName, New StyleInfo With {.CellType = cellType, .Locked = locked,
                                   .HorizontalAlignment = hAlign, .VerticalAlignment = vAlign})
            Return 0
        Catch ex As Exception
            ' errMsg is written only on failure, so on success it keeps whatever the caller passed
            ' in; callers should test the return value rather than errMsg.
            errMsg = "スタイル「" & styleName & "」を追加できませんでした。" & vbCrLf & ex.Message
            Return -255
        End Try
    End Function

End Module
