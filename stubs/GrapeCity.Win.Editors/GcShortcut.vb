' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.

''' <summary>コントロールのキーに処理を割り当てる部品。</summary>
Public Class GcShortcut
    Inherits Component

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' control で keyData（修飾キー込み）が押されたら、キーを消費して action(control) を実行する。
    ''' 一覧を開いているコンボボックスでは、キーは一覧に任せる。
    ''' </summary>
    Public Sub SetShortcut(ByVal control As Control, ByVal keyData As Keys, ByVal action As Action(Of Control))
        AddHandler control.KeyDown,
            Sub(sender As Object, e As KeyEventArgs)
                If e.KeyData <> keyData Then Return
                Dim cbo As ComboBox = TryCast(control, ComboBox)
                If cbo IsNot Nothing AndAlso cbo.DroppedDown Then Return
                e.Handled = True
                e.SuppressKeyPress = True
                action(control)
            End Sub
    End Sub

End Class
