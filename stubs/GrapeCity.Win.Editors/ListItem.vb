' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.

''' <summary>コンボボックスの一覧の1行。最初の SubItem の値が表示文字列になる。</summary>
Public Class ListItem
    Public ReadOnly Property SubItems As New SubItemCollection

    ''' <summary>SubItems(0) の値の文字列（SubItem がなければ ""）。</summary>
    Public ReadOnly Property Text As String
        Get
            Return If(SubItems.Count > 0, Convert.ToString(SubItems(0).Value), "")
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>一覧の1行の中の1つの値。</summary>
Public Class SubItem
    Public Sub New()
    End Sub

    Public Sub New(ByVal value As Object)
        Me.Value = value
    End Sub

    Public Property Value As Object
End Class

''' <summary>ListItem.SubItems。</summary>
Public Class SubItemCollection
    Inherits System.Collections.ObjectModel.Collection(Of SubItem)

    Public Sub AddRange(ByVal items As SubItem())
        For Each s As SubItem In items
            Add(s)
        Next
    End Sub
End Class
