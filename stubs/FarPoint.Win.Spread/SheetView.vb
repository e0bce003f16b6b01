' Stand-in for the commercial FarPoint.Win.Spread grid: only the members this program calls, built on a Windows Forms DataGridView.

Namespace Spread

    Public Enum OperationMode
        SingleSelect
        ''' <summary>Several rows selectable with the mouse, Shift and Ctrl.</summary>
        ExtendedSelect
    End Enum

    ''' <summary>
    ''' A sheet: the rows, columns and column titles of the FpSpread it was added to (Sheets.AddRange);
    ''' its members are used after that.
    ''' </summary>
    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Friend Owner As FpSpread
        Private _mode As OperationMode
        ''' <summary>
        ''' The selected rows: only those AddSelection or the user's click made. The DataGridView's own
        ''' selection of its current row is no selection.
        ''' </summary>
        Private ReadOnly _selected As New SortedSet(Of Integer)

        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property ActiveSkin As SheetSkin
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
        Public Property Protect As Boolean
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property ColumnHeader As Header
        Public ReadOnly Property RowHeader As Header
        Public ReadOnly Property ColumnFooter As New Header
        Public ReadOnly Property FilterBar As New Header

        Public Sub New()
            ' A value written below the last row extends the sheet (the designer fills row 0).
            Cells = New Cells(Me, Function(r, c)
                                      If r >= RowCount Then RowCount = r + 1
                                      Return Owner.Rows(r).Cells(c)
                                  End Function)
            Rows = New Rows(Function() RowCount, Sub(v) Owner.AllowUserToResizeRows = v)
            Columns = New Columns(Function(c) CType(Owner.Columns(c), Column), Sub(v) Owner.AllowUserToResizeColumns = v)
            ColumnHeader = New Header(New Cells(Me, Function(r, c) Owner.Columns(c).HeaderCell), Nothing)
            RowHeader = New Header(Nothing, Sub(v) Owner.RowHeadersVisible = v)
        End Sub

        ''' <summary>Empties the sheet.</summary>
        Public Sub Reset()
            RowCount = 0
            ColumnCount = 0
        End Sub

        Public Property ColumnCount As Integer
            Get
                Return Owner.Columns.Count
            End Get
            Set(value As Integer)
                Do While Owner.Columns.Count > value
                    Owner.Columns.RemoveAt(value)
                Loop
                Do While Owner.Columns.Count < value
                    Owner.Columns.Add(New Column())
                Loop
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return Owner.Rows.Count
            End Get
            Set(value As Integer)
                If value = 0 Then Owner.Rows.Clear() Else Owner.RowCount = value
                ' New rows would leave the current row selected: a new sheet has no selection.
                Owner.ClearSelection()
                _selected.Clear()
            End Set
        End Property

        Public Property OperationMode As OperationMode
            Get
                Return _mode
            End Get
            Set(value As OperationMode)
                _mode = value
                Owner.MultiSelect = (value = OperationMode.ExtendedSelect)
            End Set
        End Property

        ''' <summary>Makes the cell active; the selection stays as it was.</summary>
        Public Sub SetActiveCell(row As Integer, column As Integer)
            Owner.CurrentCell = Owner.Rows(row).Cells(column)
            Owner.ClearSelection()
            For Each i In _selected
                Owner.Rows(i).Selected = True
            Next
        End Sub

        ''' <summary>Selects the rows row .. row + rowCount - 1 (whole rows).</summary>
        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            For i = row To row + rowCount - 1
                Owner.Rows(i).Selected = True
                _selected.Add(i)
            Next
        End Sub

        ''' <summary>Deselects the rows row .. row + rowCount - 1.</summary>
        Public Sub RemoveSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            For i = row To row + rowCount - 1
                Owner.Rows(i).Selected = False
                _selected.Remove(i)
            Next
        End Sub

        ''' <summary>
        ''' The selected rows: one range per run of adjacent rows, in row order, each over all columns.
        ''' </summary>
        Public Function GetSelections() As Model.CellRange()
            Dim ranges As New List(Of Model.CellRange)
            Dim selected = _selected.ToList()
            Dim i = 0
            Do While i < selected.Count
                Dim j = i
                Do While j + 1 < selected.Count AndAlso selected(j + 1) = selected(j) + 1
                    j += 1
                Loop
                ranges.Add(New Model.CellRange(selected(i), 0, j - i + 1, ColumnCount))
                i = j + 1
            Loop
            Return ranges.ToArray()
        End Function

        ''' <summary>After the user's click on a row: the rows the grid shows selected are the selection.</summary>
        Friend Sub TakeUserSelection()
            _selected.Clear()
            _selected.UnionWith(Enumerable.Range(0, RowCount).Where(Function(i) Owner.Rows(i).Selected))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Cells of a sheet or of its column header: Cells(r, c), Cells(r1, c1, r2, c2), Cells.Get(r, c).</summary>
    Public Class Cells
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _cell As Func(Of Integer, Integer, DataGridViewCell)

        Friend Sub New(sheet As SheetView, cell As Func(Of Integer, Integer, DataGridViewCell))
            _sheet = sheet
            _cell = cell
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(_sheet, _cell, row, column, row, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As Cell
            Get
                Return New Cell(_sheet, _cell, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
    End Class

    ''' <summary>One cell, or a block of cells for StyleName.</summary>
    Public Class Cell
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _cell As Func(Of Integer, Integer, DataGridViewCell)
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(sheet As SheetView, cell As Func(Of Integer, Integer, DataGridViewCell), r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            _sheet = sheet
            _cell = cell
            _r1 = r1 : _c1 = c1 : _r2 = r2 : _c2 = c2
        End Sub

        Public Property Value As Object
            Get
                Return _cell(_r1, _c1).Value
            End Get
            Set(value As Object)
                _cell(_r1, _c1).Value = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return Convert.ToString(Value)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _cell(_r1, _c1).Style.Font
            End Get
            Set(value As Font)
                _cell(_r1, _c1).Style.Font = value
            End Set
        End Property

        ''' <summary>Gives the block the alignment of the FpSpread's named style of that name.</summary>
        Public WriteOnly Property StyleName As String
            Set(value As String)
                Dim st = _sheet.Owner.NamedStyles(value)
                For r = _r1 To _r2
                    For c = _c1 To _c2
                        _cell(r, c).Style.Alignment = FpSpread.Align(st.HorizontalAlignment, st.VerticalAlignment)
                    Next
                Next
            End Set
        End Property
    End Class

    ''' <summary>A column of the sheet (or the row header's column, which only keeps its width).</summary>
    Public Class Column
        Inherits DataGridViewTextBoxColumn

        Private _h As CellHorizontalAlignment
        Private _v As CellVerticalAlignment

        Public Sub New()
            ' Sorting would break the row order the program relies on.
            SortMode = DataGridViewColumnSortMode.NotSortable
        End Sub

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width
            End Get
            Set(value As Single)
                MyBase.Width = CInt(value)
            End Set
        End Property

        Public Property Label As String
            Get
                Return HeaderText
            End Get
            Set(value As String)
                HeaderText = value
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _h
            End Get
            Set(value As CellHorizontalAlignment)
                _h = value
                DefaultCellStyle.Alignment = FpSpread.Align(_h, _v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _v
            End Get
            Set(value As CellVerticalAlignment)
                _v = value
                DefaultCellStyle.Alignment = FpSpread.Align(_h, _v)
            End Set
        End Property
    End Class

    ''' <summary>Rows.Default / Columns.Default: Resizable acts on the sheet's own rows and columns.</summary>
    Public Class AxisDefault
        Private ReadOnly _resized As Action(Of Boolean)
        Private _resizable As Boolean = True

        Friend Sub New(resized As Action(Of Boolean))
            _resized = resized
        End Sub

        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles

        Public Property Resizable As Boolean
            Get
                Return _resizable
            End Get
            Set(value As Boolean)
                _resizable = value
                If _resized IsNot Nothing Then _resized(value)
            End Set
        End Property
    End Class

    Public Class Row
        Public Property Height As Single
    End Class

    Public Class Rows
        Private ReadOnly _count As Func(Of Integer)
        Private ReadOnly _row As New Row

        Friend Sub New(Optional count As Func(Of Integer) = Nothing, Optional resized As Action(Of Boolean) = Nothing)
            _count = count
            [Default] = New AxisDefault(resized)
        End Sub

        Public ReadOnly Property [Default] As AxisDefault

        Public ReadOnly Property Count As Integer
            Get
                Return _count()
            End Get
        End Property

        ''' <summary>A header's row (kept, no behaviour).</summary>
        Public Function [Get](index As Integer) As Row
            Return _row
        End Function
    End Class

    Public Class Columns
        Private ReadOnly _column As Func(Of Integer, Column)

        Friend Sub New(Optional column As Func(Of Integer, Column) = Nothing, Optional resized As Action(Of Boolean) = Nothing)
            Dim own As New Column()
            _column = If(column, Function(c) own)
            [Default] = New AxisDefault(resized)
        End Sub

        Public ReadOnly Property [Default] As AxisDefault

        Public Function [Get](index As Integer) As Column
            Return _column(index)
        End Function
    End Class

    ''' <summary>ColumnHeader, RowHeader, ColumnFooter, FilterBar.</summary>
    Public Class Header
        Private ReadOnly _shown As Action(Of Boolean)
        Private _visible As Boolean = True

        Friend Sub New(Optional cells As Cells = Nothing, Optional shown As Action(Of Boolean) = Nothing)
            Me.Cells = cells
            _shown = shown
        End Sub

        ''' <summary>The column titles (ColumnHeader).</summary>
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Rows As New Rows()
        Public ReadOnly Property Columns As New Columns()
        Public ReadOnly Property DefaultStyle As New StyleInfo

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If _shown IsNot Nothing Then _shown(value)
            End Set
        End Property
    End Class

End Namespace
