' Stand-in for the commercial GrapeCity.Win.Editors input editors: only the members this program calls, built on Windows Forms.

''' <summary>
''' Format で入力できる文字を制限するテキストボックス。
''' コードから Text に設定した文字列は制限しない。
''' </summary>
Public Class GcTextBox
    Inherits GcEditBase

    Private m_fromCode As Boolean

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
    End Sub

    ''' <summary>
    ''' These four are only stored and nothing in this stub reads them, unlike the real GcTextBox,
    ''' which applies them to input and display.
    ''' </summary>
    Public Property AcceptsTabChar As TabCharMode
    Public Property AllowSpace As AllowSpace
    Public Property Ellipsis As EllipsisMode
    Public Property MaxLengthUnit As LengthUnit
    Public ReadOnly Property DropDown As New TextBoxDropDown

    ''' <summary>True: フォーカスを得たとき全体を選択する。</summary>
    Public Property HighlightText As Boolean

    Protected Overrides ReadOnly Property SelectAllOnEnter As Boolean
        Get
            Return HighlightText
        End Get
    End Property

    ''' <summary>入力できる文字。"9": 数字、"Aa9#": 空白以外の ASCII 文字、"H": 半角文字、"": 制限なし。</summary>
    Public Property Format As String = ""

    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            m_fromCode = True
            MyBase.Text = value
            m_fromCode = False
        End Set
    End Property

    Private Function IsAllowed(ByVal c As Char) As Boolean
        ' Only these four Format strings are known here, and any other lets every character
        ' through, while the real control reads many more format characters.
        Select Case Format
            Case "9" : Return c >= "0"c AndAlso c <= "9"c
            Case "Aa9#" : Return c > " "c AndAlso c <= "~"c
            Case "H" : Return (c >= " "c AndAlso c <= "~"c) OrElse (c >= ChrW(&HFF61) AndAlso c <= ChrW(&HFF9F))
            Case Else : Return True
        End Select
    End Function

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) AndAlso Not IsAllowed(e.KeyChar) Then e.Handled = True
        MyBase.OnKeyPress(e)
    End Sub

    ' 貼り付けなどキー入力以外で入った文字も、Format に合わないものは取り除く。
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not m_fromCode Then
            Dim s As New String(MyBase.Text.Where(AddressOf IsAllowed).ToArray())
            If s <> MyBase.Text Then
                Text = s   ' この中で TextChanged が起きる
                SelectionStart = s.Length
                Return
            End If
        End If
        MyBase.OnTextChanged(e)
    End Sub

End Class

''' <summary>GcTextBox.DropDown の設定（見た目だけ）。</summary>
Public Class TextBoxDropDown
    Public Property AllowDrop As Boolean
End Class

Friend Module Alignment
    ''' <summary>ContentAlignment の横方向。</summary>
    Friend Function ToHorizontal(ByVal a As System.Drawing.ContentAlignment) As HorizontalAlignment
        If (a And (System.Drawing.ContentAlignment.TopCenter Or System.Drawing.ContentAlignment.MiddleCenter Or System.Drawing.ContentAlignment.BottomCenter)) <> 0 Then Return HorizontalAlignment.Center
        If (a And (System.Drawing.ContentAlignment.TopRight Or System.Drawing.ContentAlignment.MiddleRight Or System.Drawing.ContentAlignment.BottomRight)) <> 0 Then Return HorizontalAlignment.Right
        Return HorizontalAlignment.Left
    End Function
End Module
