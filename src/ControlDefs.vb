Imports GrapeCity.Win.Editors

''' <summary>
''' 画面共通のキー操作。
''' </summary>
Public Module ControlDefs

    ''' <summary>
    ''' form の入力コントロール（テキスト・日付・コンボ・チェック・ラジオ）に、shortcut を通して
    ''' Enter で次のコントロールへ、Shift+Enter で前のコントロールへ移るキーを割り当てる。
    ''' ボタンには割り当てない（Enter はボタン自身の動きのまま）。
    ''' </summary>
    ''' <param name="unused">使わない（呼び出し側は Nothing）。</param>
    ''' <param name="blnEnter">True: Enter での移動を割り当てる。</param>
    Public Sub SetShortcuts(ByVal form As Form, ByVal shortcut As GcShortcut, ByVal unused As Object, ByVal blnEnter As Boolean)
        ' When blnEnter is False, no keys are assigned.
        If blnEnter Then BindEnter(form, form, shortcut)
    End Sub

    Private Sub BindEnter(ByVal form As Form, ByVal parent As Control, ByVal shortcut As GcShortcut)
        For Each c As Control In parent.Controls
            ' A matching control gets the keys and its children are not visited. Any other
            ' control, such as a panel or group box, is searched recursively, so nested inputs are
            ' reached.
            If TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then
                ' Arguments are forward, tab stops only, nested, and wrap, so Enter on the last
                ' control goes to the first.
                shortcut.SetShortcut(c, Keys.Enter, Sub(x) form.SelectNextControl(x, True, True, True, True))
                ' The same call with forward set to False moves to the previous control in tab
                ' order, also wrapping.
                shortcut.SetShortcut(c, Keys.Enter Or Keys.Shift, Sub(x) form.SelectNextControl(x, False, True, True, True))
            Else
                BindEnter(form, c, shortcut)
            End If
        Next
    End Sub

    ''' <summary>control がコンボボックスで、一覧を開いているとき True（Nothing なら False）。</summary>
    Public Function GetCustomControlIsDroppedDown(ByVal control As Control) As Boolean
        Dim cbo As ComboBox = TryCast(control, ComboBox)
        ' TryCast gives Nothing both for a Nothing argument and for any control that is not a
        ' ComboBox, and both cases return False.
        Return cbo IsNot Nothing AndAlso cbo.DroppedDown
    End Function

End Module
