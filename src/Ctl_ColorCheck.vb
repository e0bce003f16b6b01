''' <summary>画面共通のチェックボックス</summary>
Public Class Ctl_ColorCheck
    Inherits CheckBox
End Class
