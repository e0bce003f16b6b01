' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.

''' <summary>
''' テキストボックスと日付ボックスに共通の設定。
''' </summary>
Public MustInherit Class GcEditBase
    Inherits TextBox
    Implements ISupportInitialize

    Private m_align As System.Drawing.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' Only stored: this stub neither cuts pasted line breaks nor restyles the border, unlike the
    ''' real editors.
    ''' </summary>
    Public Property AcceptsCrLf As CrLfMode
    Public Property FlatStyle As FlatStyleEx

    ''' <summary>文字の配置（横方向を TextAlign に反映する）。</summary>
    Public Property ContentAlignment As System.Drawing.ContentAlignment
        Get
            Return m_align
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            m_align = value
            TextAlign = ToHorizontal(value)
        End Set
    End Property

    ''' <summary>フォーカスを得たとき全体を選択するか。</summary>
    Protected MustOverride ReadOnly Property SelectAllOnEnter As Boolean

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        If SelectAllOnEnter Then SelectAll()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

End Class
