' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.

''' <summary>
''' 日付ボックス。Text は値が空なら ""、日付があれば yyyy/MM/dd。
''' 入力した 2024/1/5 や 20240105 は、読める日付になった時点で値になり、ボックスを離れると yyyy/MM/dd で表示する。
''' 読めない・受け付けられない入力は前の値に戻す。
''' </summary>
Public Class GcDate
    Inherits GcEditBase

    Private m_value As Date?

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    ''' <summary>
    ''' PromptChar and Spin.AllowSpin are only stored; this stub shows no prompt characters and no
    ''' spin buttons, unlike the real GcDate.
    ''' </summary>
    Public Property PromptChar As Char
    Public ReadOnly Property Spin As New DateSpin

    ''' <summary>All: フォーカスを得たとき全体を選択する。</summary>
    Public Property HighlightText As HighlightText

    Protected Overrides ReadOnly Property SelectAllOnEnter As Boolean
        Get
            Return HighlightText = HighlightText.All
        End Get
    End Property

    ''' <summary>日付。Nothing なら空欄。</summary>
    Public Property Value As Date?
        Get
            Return m_value
        End Get
        Set(ByVal value As Date?)
            m_value = value
            MyBase.Text = If(value.HasValue, value.Value.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture), "")
        End Set
    End Property

    ''' <summary>"" で空欄にし、日付の文字列（yyyy/M/d か yyyyMMdd）ならその日付にする。</summary>
    Public Overrides Property Text As String
        Get
            Return If(m_value.HasValue, m_value.Value.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture), "")
        End Get
        Set(ByVal value As String)
            Commit(value)
        End Set
    End Property

    ''' <summary>日付として受け付けるかどうか。派生クラスが範囲を絞る。</summary>
    Protected Overridable Function IsValidDate(ByVal d As Date) As Boolean
        Return True
    End Function

    ' 空欄なら値なし、読めて受け付けられる日付ならその日付、それ以外は前の値のまま。
    Private Sub Commit(ByVal s As String)
        Dim d As Date
        If s Is Nothing OrElse s.Trim() = "" Then
            Value = Nothing
        ElseIf Date.TryParseExact(s.Trim(), {"yyyyMMdd", "yyyy/M/d"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) AndAlso IsValidDate(d) Then
            Value = d
        Else
            Value = m_value
        End If
    End Sub

    ' 入力中も、読める日付になった時点でその日付を値にする（表示はボックスを離れるまでそのまま）。
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        Dim d As Date
        If MyBase.Text.Trim() = "" Then
            m_value = Nothing
        ElseIf Date.TryParseExact(MyBase.Text.Trim(), {"yyyyMMdd", "yyyy/M/d"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) AndAlso IsValidDate(d) Then
            m_value = d
        End If
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
        Commit(MyBase.Text)
        MyBase.OnValidating(e)
    End Sub

End Class

''' <summary>GcDate.Spin の設定（見た目だけ）。</summary>
Public Class DateSpin
    Public Property AllowSpin As Boolean
End Class
