' Stand-in for the commercial FarPoint.Win.Spread grid: only the members this program calls, built on a Windows Forms DataGridView.
' Cell types of named styles: their settings are kept; the read-only grid shows text as written.

Namespace Spread.CellType

    Public Enum LeadingZero
        Yes
    End Enum

    Public Class TextCellType
        Public Property MaxLength As Integer
    End Class

    Public Class CurrencyCellType
        Public Property DecimalPlaces As Integer
        Public Property MinimumValue As Decimal
        Public Property MaximumValue As Decimal
        Public Property ShowSeparator As Boolean
        Public Property ShowCurrencySymbol As Boolean
        Public Property NegativeRed As Boolean
        Public Property LeadingZero As LeadingZero
    End Class

End Namespace
