''' <summary>
''' 画面共通の日付ボックス。orgMinValue～orgMaxValue の外の日付は受け付けない。
''' </summary>
Public Class Ctl_GcColorDate
    Inherits GrapeCity.Win.Editors.GcDate

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
    End Sub

    ''' <summary>受け付けられない入力の扱い（Keep: 前の値のまま。GcDate の動き）。</summary>
    Public Property orgInvalidValueAction As GrapeCity.Win.Editors.ValueProcessOption

    ''' <summary>受け付ける最小の日付（yyyy/MM/dd）。</summary>
    Public Property orgMinValue As String = "0001/01/01"

    ''' <summary>受け付ける最大の日付（yyyy/MM/dd）。</summary>
    Public Property orgMaxValue As String = "9999/12/31"

    Protected Overrides Function IsValidDate(ByVal d As Date) As Boolean
        ' Both bounds are parsed on each call with the invariant culture and both are inclusive.
        ' For example, with orgMinValue "2020/01/01", 2019/12/31 is rejected and 2020/01/01 is
        ' accepted.
        Return d >= Date.Parse(orgMinValue, CultureInfo.InvariantCulture) AndAlso
               d <= Date.Parse(orgMaxValue, CultureInfo.InvariantCulture)
    End Function

End Class
