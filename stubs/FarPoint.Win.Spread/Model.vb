' Stand-in for the commercial FarPoint.Win.Spread grid: only the members this program calls, built on a Windows Forms DataGridView.

Namespace Spread.Model

    Public Enum ReferenceStyle
        R1C1
        A1
    End Enum

    ''' <summary>A block of selected cells (SheetView.GetSelections).</summary>
    Public Class CellRange
        Public ReadOnly Row, Column, RowCount, ColumnCount As Integer

        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub
    End Class

End Namespace
