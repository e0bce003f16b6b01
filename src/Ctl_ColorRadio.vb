''' <summary>画面共通のラジオボタン</summary>
Public Class Ctl_ColorRadio
    Inherits RadioButton
End Class
