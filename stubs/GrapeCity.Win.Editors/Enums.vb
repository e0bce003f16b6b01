' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.
' 画面デザイナが設定する列挙型（使われているメンバーだけ）。

''' <summary>改行文字の扱い。</summary>
Public Enum CrLfMode
    Cut
End Enum

''' <summary>タブ文字の扱い。</summary>
Public Enum TabCharMode
    Cut
End Enum

''' <summary>空白の入力可否。</summary>
Public Enum AllowSpace
    None
End Enum

''' <summary>はみ出した文字列の省略表示。</summary>
Public Enum EllipsisMode
    EllipsisEnd
End Enum

''' <summary>枠の見た目。</summary>
Public Enum FlatStyleEx
    Popup
End Enum

''' <summary>MaxLength の単位。</summary>
Public Enum LengthUnit
    [Char]
End Enum

''' <summary>フォーカスを得たときの選択（All: 全体を選ぶ）。</summary>
Public Enum HighlightText
    All
End Enum

''' <summary>受け付けられない値の扱い（Keep: 前の値のまま）。</summary>
Public Enum ValueProcessOption
    Keep
End Enum
