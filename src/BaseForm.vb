''' <summary>
''' 各画面の基底フォーム。タイトル・本体・ファンクションキーのパネルを持ち、
''' F5～F11（キーまたはボタン）で SubF5Syori～SubF11Syori を呼ぶ。
''' </summary>
Public Class BaseForm
    Inherits Form

    ''' <summary>処理ボタンの位置</summary>
    Public Enum SyoriBtnIdxCom
        ''' <summary>
        ''' Values 0 to 6 follow the order of m_btns, so one value serves as an index into m_btns
        ''' and as the key's offset from F5 (F8 minus F5 is 3, which is SyoriBtnIdxCom.F8).
        ''' </summary>
        F5 = 0
        F6
        F7
        F8
        F9
        F10
        F11
    End Enum

    ''' <summary>処理ボタンの状態</summary>
    Public Enum SyoriBtnState
        ''' <summary>
        ''' SyoriBtnChg enables the button only for CanUse and disables it for any other value.
        ''' </summary>
        CanUse
        OutOfUse
    End Enum

    Friend WithEvents pnlTitle As New Panel With {.Dock = DockStyle.Top, .Height = 34, .BackColor = Color.SteelBlue}
    Friend WithEvents lblFrmTitle As New Label With {.Dock = DockStyle.Fill, .ForeColor = Color.White,
        .Font = New Font(SystemFonts.DefaultFont.FontFamily, 14.0!, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
    Friend WithEvents pnl1 As New Panel With {.Dock = DockStyle.Fill}
    Friend WithEvents pnlFoot As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 42}
    Friend WithEvents btnF5 As New Button
    Friend WithEvents btnF6 As New Button
    Friend WithEvents btnF7 As New Button
    Friend WithEvents btnF8 As New Button
    Friend WithEvents btnF9 As New Button
    Friend WithEvents btnF10 As New Button
    Friend WithEvents btnF11 As New Button

    ''' <summary>
    ''' Holds the seven buttons in F5 to F11 order. SyoriBtnChg, OnKeyDown and the Tag lookup in
    ''' FuncBtn_Click all index into it with a SyoriBtnIdxCom value.
    ''' </summary>
    Private ReadOnly m_btns() As Button

    Public Sub New()
        m_btns = New Button() {btnF5, btnF6, btnF7, btnF8, btnF9, btnF10, btnF11}
        For i As Integer = 0 To m_btns.Length - 1
            m_btns(i).Size = New Size(100, 34)
            ' The Tag keeps the button's index, so FuncBtn_Click can turn it back into a
            ' SyoriBtnIdxCom without comparing button references.
            m_btns(i).Tag = i
            AddHandler m_btns(i).Click, AddressOf FuncBtn_Click
            pnlFoot.Controls.Add(m_btns(i))
        Next
        pnlTitle.Controls.Add(lblFrmTitle)
        ' Docked controls are laid out from the last one added, so pnlTitle takes the top edge,
        ' pnlFoot the bottom, and the Fill panel pnl1 gets the space left between them.
        Controls.Add(pnl1)
        Controls.Add(pnlFoot)
        Controls.Add(pnlTitle)
        ' KeyPreview sends F5 to F11 to the form's OnKeyDown before the focused control, so the
        ' keys work from any field.
        KeyPreview = True
    End Sub

    ''' <summary>処理ボタンを使用可・不可にする。</summary>
    Protected Sub SyoriBtnChg(ByVal PI_Idx As SyoriBtnIdxCom, ByVal PI_State As SyoriBtnState)
        ' PI_Idx is used directly as an array index, so it must be one of F5 to F11 (0 to 6).
        m_btns(PI_Idx).Enabled = (PI_State = SyoriBtnState.CanUse)
    End Sub

    ''' <summary>
    ''' The default does nothing. Derived screens override only the keys they use.
    ''' </summary>
    Protected Overridable Sub SubF5Syori()
    End Sub
    Protected Overridable Sub SubF6Syori()
    End Sub
    Protected Overridable Sub SubF7Syori()
    End Sub
    Protected Overridable Sub SubF8Syori()
    End Sub
    Protected Overridable Sub SubF9Syori()
    End Sub
    Protected Overridable Sub SubF10Syori()
    End Sub
    Protected Overridable Sub SubF11Syori()
    End Sub

    Private Sub FuncBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The Tag holds the Integer set in New, and it is converted back to the enum.
        CallSyori(CType(CType(sender, Button).Tag, SyoriBtnIdxCom))
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Ignores keys that an earlier handler already handled, keys pressed with Shift, Ctrl or
        ' Alt, and keys outside F5 to F11.
        If e.Handled OrElse e.Modifiers <> Keys.None OrElse e.KeyCode < Keys.F5 OrElse e.KeyCode > Keys.F11 Then Exit Sub
        ' Keys F5 to F11 have consecutive values, so F7 minus F5 gives 2, which is
        ' SyoriBtnIdxCom.F7.
        Dim idx As SyoriBtnIdxCom = CType(e.KeyCode - Keys.F5, SyoriBtnIdxCom)
        ' Marked handled even when the button is disabled, so a disabled function key is consumed
        ' and not passed on.
        e.Handled = True
        ' The key runs the action only when the button could be clicked and the form itself is
        ' enabled.
        If m_btns(idx).Enabled AndAlso Enabled Then CallSyori(idx)
    End Sub

    ''' <summary>使用可に戻ったとき、アクティブコントロールにフォーカスを戻す。</summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        ' ActiveControl is kept while the form is disabled, so focus returns to the field the user
        ' was in.
        If Enabled AndAlso ActiveControl IsNot Nothing Then ActiveControl.Focus()
    End Sub

    Private Sub CallSyori(ByVal PI_Idx As SyoriBtnIdxCom)
        Select Case PI_Idx
            Case SyoriBtnIdxCom.F5 : SubF5Syori()
            Case SyoriBtnIdxCom.F6 : SubF6Syori()
            Case SyoriBtnIdxCom.F7 : SubF7Syori()
            Case SyoriBtnIdxCom.F8 : SubF8Syori()
            Case SyoriBtnIdxCom.F9 : SubF9Syori()
            Case SyoriBtnIdxCom.F10 : SubF10Syori()
            Case SyoriBtnIdxCom.F11 : SubF11Syori()
        End Select
    End Sub

End Class
