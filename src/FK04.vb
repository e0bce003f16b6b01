''' <summary>
''' プリンタ・コンボ関連の共通処理
''' </summary>
Module FK04

    ''' <summary>
    ''' インストール済みプリンタの一覧と、通常使うプリンタを返す。
    ''' </summary>
    Public Function FK04_GetPrinter(ByRef PO_DefaultPrinter As String) As String()
        Dim list As New List(Of String)
        For Each p As String In PrinterSettings.InstalledPrinters
            list.Add(p)
        Next
        ' With no printers installed it returns "" without asking PrinterSettings. Otherwise a new
        ' PrinterSettings reports the system's default printer.
        PO_DefaultPrinter = If(list.Count > 0, New PrinterSettings().PrinterName, "")
        Return list.ToArray()
    End Function

    ''' <summary>
    ''' SubItems(PI_Col) が PI_Text の項目を探し、PI_Select なら選択する。
    ''' </summary>
    ''' <param name="PI_ValueCol">値の列（呼び出し元は 1）</param>
    ''' <returns>見つかった項目の位置／ない時 -1</returns>
    Public Function FK04_GetComboSelectIndex(ByVal PI_Combo As GrapeCity.Win.Editors.GcComboBox, ByVal PI_Text As String,
                                             ByVal PI_Select As Boolean, ByVal PI_Col As Integer, ByVal PI_ValueCol As Integer) As Integer
        For i As Integer = 0 To PI_Combo.Items.Count - 1
            ' The cell value is converted to String before comparing, so a numeric value 1 matches
            ' the text "1". The first matching item wins.
            If CStr(PI_Combo.Items(i).SubItems(PI_Col).Value) = PI_Text Then
                ' The selection changes only when PI_Select is True, and a failed search leaves it
                ' unchanged.
                If PI_Select Then PI_Combo.SelectedIndex = i
                Return i
            End If
        Next
        Return -1
    End Function

End Module
