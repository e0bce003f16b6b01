' Stand-in for the commercial AdvanceSoftware.VBReport8 Excel-template report (CellReport): only the
' members this program calls, built on ClosedXML. Each page is a copy of a template sheet in a new
' workbook; values, lines and images go to the cells that hold marker texts ("**name") in the template.
Imports ClosedXML.Excel

''' <summary>Line style for Attr.LineXxx (thin only).</summary>
Public Enum BorderStyle
    Thin
End Enum

''' <summary>Line colour for Attr.LineXxx (black only).</summary>
Public Enum xlColor
    Black
End Enum

''' <summary>Raised through CellReport.Error for a sheet or marker that the template lacks.</summary>
Public Class ReportErrorEventArgs
    Inherits EventArgs

    Public ReadOnly Property Message As String

    Public Sub New(message As String)
        Me.Message = message
    End Sub
End Class

''' <summary>Fills an .xlsx template page by page and keeps the finished report as a ReportDocument.</summary>
Public Class CellReport
    Inherits Component

    Private _template As XLWorkbook
    Private _book As XLWorkbook
    Private _name As String
    Private _pages As List(Of ReportPage)
    ' Template sheet of the current page and its markers (first cell of each "**" text).
    Private _sheet As IXLWorksheet
    Private _markers As Dictionary(Of String, IXLCell)
    Private ReadOnly _docs As New Dictionary(Of String, ReportDocument)

    Public Event [Error](sender As Object, e As ReportErrorEventArgs)

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    ''' <summary>Path of the template workbook; "\" is read as the folder separator.</summary>
    Public Property FileName As String
    ''' <summary>Report.Start(name) / File() / End().</summary>
    Public ReadOnly Property Report As New ReportCommands(Me)
    ''' <summary>Page.Start(sheet, pageName) / Repeat(firstRow, lastRow) / Next(Boolean) / End().</summary>
    Public ReadOnly Property Page As New PageCommands(Me)

    ''' <summary>
    ''' The cell of the current page that lies x columns right and y rows down from the template's
    ''' marker cell name. A marker the template lacks raises Error and gives a cell that ignores writes.
    ''' </summary>
    Public Function Cell(name As String, x As Integer, y As Integer) As ReportCell
        Dim m As IXLCell = Nothing
        If _sheet Is Nothing OrElse Not _markers.TryGetValue(name, m) Then
            Fail("テンプレートにマーカー「" & name & "」がありません。")
            Return New ReportCell(Nothing, Nothing)
        End If
        Dim p = _pages(_pages.Count - 1)
        Return New ReportCell(p, p.Sheet.Cell(m.Address.RowNumber + y, m.Address.ColumnNumber + x))
    End Function

    ''' <summary>The report finished by Report.End under the name given to Report.Start.</summary>
    Public Function GetDocument(name As String) As ReportDocument
        Return _docs(name)
    End Function

    Private Sub Fail(message As String)
        RaiseEvent Error(Me, New ReportErrorEventArgs(message))
    End Sub

    ' A new page: a copy of the template sheet with every marker text blanked.
    Private Sub AddPage(pageName As String)
        Dim ws = _sheet.CopyTo(_book, pageName)
        For Each c In ws.CellsUsed().Where(Function(x) x.GetString().StartsWith("**")).ToList()
            c.Clear(XLClearOptions.Contents)
        Next
        _pages.Add(New ReportPage(ws))
    End Sub

    Public Class ReportCommands
        Private ReadOnly _r As CellReport

        Friend Sub New(owner As CellReport)
            _r = owner
        End Sub

        ''' <summary>Begins the report called name.</summary>
        Public Sub Start(name As String)
            _r._name = name
            _r._pages = New List(Of ReportPage)
            _r._book = New XLWorkbook()
            _r._sheet = Nothing
        End Sub

        ''' <summary>Opens the template named by FileName.</summary>
        Public Sub File()
            _r._template = New XLWorkbook(_r.FileName.Replace("\"c, IO.Path.DirectorySeparatorChar))
        End Sub

        ''' <summary>Finishes the report; a second call does nothing.</summary>
        Public Sub [End]()
            If _r._book Is Nothing Then Return
            _r._docs(_r._name) = New ReportDocument(_r._book, _r._pages)
            _r._template?.Dispose()
            _r._template = Nothing
            _r._book = Nothing
            _r._sheet = Nothing
        End Sub
    End Class

    Public Class PageCommands
        Private ReadOnly _r As CellReport

        Friend Sub New(owner As CellReport)
            _r = owner
        End Sub

        ''' <summary>Starts the first page, called pageName, from the template sheet sheetName.</summary>
        Public Sub Start(sheetName As String, pageName As String)
            If Not _r._template.TryGetWorksheet(sheetName, _r._sheet) Then
                _r.Fail("テンプレートにシート「" & sheetName & "」がありません。")
                Return
            End If
            _r._markers = New Dictionary(Of String, IXLCell)
            For Each c In _r._sheet.CellsUsed()
                Dim t = c.GetString()
                If t.StartsWith("**") AndAlso Not _r._markers.ContainsKey(t) Then _r._markers.Add(t, c)
            Next
            _r.AddPage(pageName)
        End Sub

        ''' <summary>The current page shows the sheet's rows firstRow..lastRow.</summary>
        Public Sub Repeat(firstRow As Integer, lastRow As Integer)
            If _r._sheet Is Nothing Then Return
            Dim p = _r._pages(_r._pages.Count - 1)
            p.FirstRow = firstRow
            p.LastRow = lastRow
            p.Sheet.PageSetup.PrintAreas.Clear()
            p.Sheet.PageSetup.PrintAreas.Add(firstRow, 1, lastRow, p.LastColumn)
        End Sub

        ''' <summary>Finishes the current page and starts the next one from the same sheet.</summary>
        Public Sub [Next](flag As Boolean)
            If _r._sheet IsNot Nothing Then _r.AddPage(CStr(_r._pages.Count + 1))
        End Sub

        ''' <summary>Finishes the last page (pages are complete as they are written).</summary>
        Public Sub [End]()
        End Sub
    End Class
End Class

''' <summary>
''' A cell of the current page. The program reaches lines through .Attr and images through .Drawing;
''' both are this same cell.
''' </summary>
Public Class ReportCell
    Private ReadOnly _page As ReportPage
    Private ReadOnly _cell As IXLCell

    Friend Sub New(page As ReportPage, cell As IXLCell)
        _page = page
        _cell = cell
    End Sub

    Public ReadOnly Property Attr As ReportCell
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Drawing As ReportCell
        Get
            Return Me
        End Get
    End Property

    ''' <summary>Writes the value; text stays text (codes keep their leading zeros); "" empties the cell.</summary>
    Public WriteOnly Property Value As Object
        Set(v As Object)
            If _cell Is Nothing Then Return
            If v Is Nothing OrElse v.ToString() = "" Then
                _cell.Clear(XLClearOptions.Contents)
            ElseIf TypeOf v Is String Then
                _cell.SetValue(CStr(v))
            Else
                _cell.Value = v
            End If
        End Set
    End Property

    ''' <summary>Places image with its top left corner at the cell, widthMm × heightMm large.</summary>
    Public Sub AddImage(image As Image, widthMm As Double, heightMm As Double)
        If _cell Is Nothing Then Return
        _page.Images.Add(New ReportImage With {.Cell = _cell, .Image = image, .WidthMm = widthMm, .HeightMm = heightMm})
        Dim ms As New IO.MemoryStream()
        image.Save(ms, Imaging.ImageFormat.Png)
        ms.Position = 0
        _page.Sheet.AddPicture(ms, Drawings.XLPictureFormat.Png).MoveTo(_cell).WithSize(CInt(widthMm / 25.4 * 96), CInt(heightMm / 25.4 * 96))
    End Sub

    ' Lines go on the side of the cell's merged area, if it is merged. Style and colour have one
    ' member each: thin black.
    Private Function Area() As IXLRange
        Return If(_cell.IsMerged(), _cell.MergedRange(), _cell.AsRange())
    End Function

    Public Sub LineLeft(style As BorderStyle, color As xlColor)
        If _cell IsNot Nothing Then Area().FirstColumn().Style.Border.SetLeftBorder(XLBorderStyleValues.Thin).Border.SetLeftBorderColor(ClosedXML.Excel.XLColor.Black)
    End Sub

    Public Sub LineRight(style As BorderStyle, color As xlColor)
        If _cell IsNot Nothing Then Area().LastColumn().Style.Border.SetRightBorder(XLBorderStyleValues.Thin).Border.SetRightBorderColor(ClosedXML.Excel.XLColor.Black)
    End Sub

    Public Sub LineTop(style As BorderStyle, color As xlColor)
        If _cell IsNot Nothing Then Area().FirstRow().Style.Border.SetTopBorder(XLBorderStyleValues.Thin).Border.SetTopBorderColor(ClosedXML.Excel.XLColor.Black)
    End Sub

    Public Sub LineBottom(style As BorderStyle, color As xlColor)
        If _cell IsNot Nothing Then Area().LastRow().Style.Border.SetBottomBorder(XLBorderStyleValues.Thin).Border.SetBottomBorderColor(ClosedXML.Excel.XLColor.Black)
    End Sub
End Class
