' Stand-in for the commercial FarPoint.Win.Spread grid: only the members this program calls, built on a Windows Forms DataGridView.

''' <summary>Look-and-feel setting of the designer (no behaviour).</summary>
Public Enum VisualStyles
    [Auto]
    Off
End Enum

Namespace Spread

    Public Enum TabStripPlacement
        Top
    End Enum

    Public Enum VerticalPosition
        Top
        Nearest
    End Enum

    Public Enum HorizontalPosition
        Left
        Nearest
    End Enum

    Public Enum CellHorizontalAlignment
        General
        Left
        Right
        Center
    End Enum

    Public Enum CellVerticalAlignment
        Center
    End Enum

    Public Enum GridLines
        Both
    End Enum

    ''' <summary>
    ''' The grid control: one DataGridView showing its first (active) sheet, whole rows selected,
    ''' read-only for the user.
    ''' </summary>
    Public Class FpSpread
        Inherits DataGridView

        Public ReadOnly Property Sheets As SheetViewCollection
        ''' <summary>Styles that SheetView.Cells(...).StyleName applies, by name.</summary>
        Public ReadOnly Property NamedStyles As New Dictionary(Of String, StyleInfo)
        Public Property TabStripPlacement As TabStripPlacement
        ''' <summary>False: no dotted frame around the active cell.</summary>
        Public Property FocusIndicatorVisible As Boolean = True
        ''' <summary>True: the Enter key moves the active cell one row down, as in a list; False: Enter does nothing in the grid.</summary>
        Public Property EnterMovesDown As Boolean

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return Sheets.Items(0)
            End Get
        End Property

        ''' <summary>Scrolls so that the active cell shows (Top/Left: at the top/left edge).</summary>
        Public Sub ShowActiveCell(vertical As VerticalPosition, horizontal As HorizontalPosition)
            If CurrentCell Is Nothing Then Return
            If vertical = VerticalPosition.Top Then FirstDisplayedScrollingRowIndex = CurrentCell.RowIndex
            If horizontal = HorizontalPosition.Left Then FirstDisplayedScrollingColumnIndex = CurrentCell.ColumnIndex
        End Sub

        Protected Overrides Sub OnCellMouseUp(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseUp(e)
            If e.RowIndex >= 0 Then ActiveSheet.TakeUserSelection()
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If FocusIndicatorVisible OrElse e.Handled Then Return
            e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.Focus)
            e.Handled = True
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData = Keys.Enter AndAlso Not EnterMovesDown Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Friend Shared Function Align(h As CellHorizontalAlignment, v As CellVerticalAlignment) As DataGridViewContentAlignment
            ' CellVerticalAlignment has only Center.
            Select Case h
                Case CellHorizontalAlignment.Right : Return DataGridViewContentAlignment.MiddleRight
                Case CellHorizontalAlignment.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function
    End Class

    Public Class SheetViewCollection
        Private ReadOnly _owner As FpSpread
        Friend ReadOnly Items As New List(Of SheetView)

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                s.Owner = _owner
                Items.Add(s)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A style: the look-and-feel settings of the designer (kept, no behaviour), and for a named
    ''' style the alignment that StyleName applies and its cell type.
    ''' </summary>
    Public Class StyleInfo
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property NoteIndicatorColor As Color
        Public Property Parent As String
        Public Property Locked As Boolean
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CellType As Object
    End Class

    ''' <summary>Sheet look of the designer (kept, no behaviour).</summary>
    Public Class SheetSkin
        Public ReadOnly Property Name As String
        Public ReadOnly Property Settings As Object()

        Public Sub New(name As String, ParamArray settings As Object())
            Me.Name = name
            Me.Settings = settings
        End Sub
    End Class

End Namespace
