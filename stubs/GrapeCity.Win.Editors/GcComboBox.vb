' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.

''' <summary>ListItem を一覧に持つコンボボックス。</summary>
Public Class GcComboBox
    Inherits ComboBox
    Implements ISupportInitialize

    Private ReadOnly m_items As ListItemCollection

    Public Sub New()
        m_items = New ListItemCollection(MyBase.Items)
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        container.Add(Me)
    End Sub

    ''' <summary>
    ''' AcceptsCrLf, ContentAlignment and FlatStyle are only stored in this stub, and DropDown and
    ''' ListHeaderPane only hold values; nothing reads them, whereas the real combo box applies
    ''' these settings.
    ''' </summary>
    Public Property AcceptsCrLf As CrLfMode
    Public Property ContentAlignment As System.Drawing.ContentAlignment
    Public Shadows Property FlatStyle As FlatStyleEx
    Public Shadows ReadOnly Property DropDown As New ComboDropDown
    Public ReadOnly Property ListHeaderPane As New ListHeaderPane

    ''' <summary>一覧の項目（ComboBox の一覧そのもの）。</summary>
    Public Shadows ReadOnly Property Items As ListItemCollection
        Get
            Return m_items
        End Get
    End Property

    ''' <summary>選んでいる項目。なければ Nothing。</summary>
    Public Shadows ReadOnly Property SelectedItem As ListItem
        Get
            Return CType(MyBase.SelectedItem, ListItem)
        End Get
    End Property

    ''' <summary>
    ''' 設定すると、その文字列の項目があればそれを選ぶ。一覧からだけ選ぶときは、選んだ項目の文字列
    ''' （なければ ""）。
    ''' </summary>
    Public Overrides Property Text As String
        Get
            If DropDownStyle = ComboBoxStyle.DropDownList Then Return If(SelectedItem Is Nothing, "", SelectedItem.Text)
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            Dim i As Integer = FindStringExact(value)
            If i >= 0 Then SelectedIndex = i Else MyBase.Text = value
        End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

End Class

''' <summary>GcComboBox.Items：ComboBox の一覧に ListItem を出し入れする。</summary>
Public Class ListItemCollection
    Private ReadOnly m_list As ComboBox.ObjectCollection

    Friend Sub New(ByVal list As ComboBox.ObjectCollection)
        m_list = list
    End Sub

    Public Sub Add(ByVal item As ListItem)
        m_list.Add(item)
    End Sub

    Public Sub AddRange(ByVal items As ListItem())
        m_list.AddRange(items)
    End Sub

    Public Sub Clear()
        m_list.Clear()
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As ListItem
        Get
            Return CType(m_list(index), ListItem)
        End Get
    End Property
End Class

''' <summary>GcComboBox.DropDown の設定（見た目だけ）。</summary>
Public Class ComboDropDown
    Public Property AllowResize As Boolean
End Class

''' <summary>GcComboBox.ListHeaderPane の設定（見た目だけ）。</summary>
Public Class ListHeaderPane
    Public Property Visible As Boolean
End Class
