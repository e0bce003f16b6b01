''' <summary>
''' 処理中表示。工程ごとに進捗バーを持ち、中止ボタンで CancelClicked が True になる。
''' </summary>
Public Class ProgressForm
    Inherits Form

    ''' <summary>
    ''' One bar per step name, in the order given; CountUp picks a bar by its index here (0 for the
    ''' first step), and SetBarValue picks the first bar that is not yet full.
    ''' </summary>
    Private ReadOnly m_bars As New List(Of ProgressBar)
    ''' <summary>
    ''' Only the cancel button's click handler sets this, and nothing resets it, so once true it
    ''' stays true for the life of the form.
    ''' </summary>
    Private m_cancel As Boolean = False

    ''' <summary>中止ボタンが押されたか</summary>
    Public ReadOnly Property CancelClicked As Boolean
        Get
            Return m_cancel
        End Get
    End Property

    ''' <summary>作成と同時に、owner の上にモードレスで表示する。</summary>
    Public Sub New(ByVal owner As Form, ByVal cancelable As Boolean, ByVal stepNames() As String)
        Text = "処理中"
        FormBorderStyle = FormBorderStyle.FixedDialog
        ControlBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        ' Each step takes a 48-pixel band, plus 50 pixels for the button row or a 12-pixel bottom
        ' margin; for example, 3 steps with cancel give 3 * 48 + 50 = 194.
        ClientSize = New Size(360, stepNames.Length * 48 + If(cancelable, 50, 12))
        For i As Integer = 0 To stepNames.Length - 1
            Controls.Add(New Label With {.Text = stepNames(i), .Location = New Point(12, 8 + i * 48), .AutoSize = True})
            Dim bar As New ProgressBar With {.Location = New Point(12, 26 + i * 48), .Size = New Size(336, 18)}
            m_bars.Add(bar)
            Controls.Add(bar)
        Next
        If cancelable Then
            Dim btn As New Button With {.Text = "中止", .Size = New Size(90, 28),
                                        .Location = New Point(ClientSize.Width - 102, ClientSize.Height - 38)}
            AddHandler btn.Click, Sub() m_cancel = True
            Controls.Add(btn)
        End If
        ' Width and Height already include the border here, because ClientSize was set above, so
        ' the whole dialog is centred over the owner.
        Location = New Point(owner.Left + (owner.Width - Width) \ 2, owner.Top + (owner.Height - Height) \ 2)
        Show(owner)
        ' Handles pending messages so the form paints before the constructor returns.
        Application.DoEvents()
    End Sub

    ''' <summary>処理中の工程（バーが満たされていない最初の工程）のバーを設定する。</summary>
    Public Sub SetBarValue(ByVal PI_Max As Integer, ByVal PI_Min As Integer, ByVal PI_Value As Integer)
        ' A new bar is 0 of 100, so it counts as unfinished until Value reaches Maximum; when
        ' every bar is full, the call does nothing.
        Dim bar As ProgressBar = m_bars.FirstOrDefault(Function(b) b.Value < b.Maximum)
        If bar Is Nothing Then Exit Sub
        bar.Minimum = PI_Min
        bar.Maximum = PI_Max
        ' PI_Value must lie between PI_Min and PI_Max, or the ProgressBar Value setter throws.
        bar.Value = PI_Value
    End Sub

    ''' <summary>工程 PI_Step のバーを１進める。</summary>
    Public Sub CountUp(ByVal PI_Step As Integer)
        ' A PI_Step outside 0 to step count - 1 throws from the list indexer.
        Dim bar As ProgressBar = m_bars(PI_Step)
        ' Stopping at Maximum keeps extra calls from throwing; a full bar also makes SetBarValue
        ' move on to the next step.
        If bar.Value < bar.Maximum Then bar.Value += 1
    End Sub

End Class
