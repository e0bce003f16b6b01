''' <summary>
''' 画面共通のテキストボックス（入力制限は GcTextBox の Format と MaxLength）。
''' </summary>
Public Class Ctl_GcColorText
    Inherits GrapeCity.Win.Editors.GcTextBox

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

End Class
