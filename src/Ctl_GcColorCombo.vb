Imports GrapeCity.Win.Editors

''' <summary>
''' 画面共通のコンボボックス。項目は SubItems(0) が表示文字列、SubItems(1) が値。
''' </summary>
Public Class Ctl_GcColorCombo
    Inherits GcComboBox

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    ''' <summary>表示文字列 text、値 value の項目を一覧の末尾に加える。</summary>
    Public Sub AddList(ByVal text As String, ByVal value As Object)
        Dim item As New ListItem()
        ' Column 0 is the display text and column 1 the value. FK04_GetComboSelectIndex searches
        ' by this column number.
        item.SubItems.AddRange({New SubItem(text), New SubItem(value)})
        Items.Add(item)
    End Sub

End Class
