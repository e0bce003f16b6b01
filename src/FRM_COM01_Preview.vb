''' <summary>
''' Print preview of a finished report: shows its pages, prints them to the printer the caller chose,
''' and leaves a copy of the document at path &amp; ".xlsx".
''' </summary>
Public Class FRM_COM01_Preview
    Inherits Form

    Private ReadOnly _path As String
    Private ReadOnly _printer As String
    Private ReadOnly _viewer As New AdvanceSoftware.VBReport8.ReportViewer With {.Dock = DockStyle.Fill}
    Private _doc As AdvanceSoftware.VBReport8.ReportDocument

    ''' <param name="title">Window caption.</param>
    ''' <param name="path">Copy of the document, without ".xlsx"; "\" is read as the folder separator.</param>
    ''' <param name="printer">Printer for 印刷 and PrintDirect ("" for the default printer).</param>
    Public Sub New(title As String, path As String, printer As String)
        _path = path
        _printer = printer
        Text = title
        Size = New Size(880, 960)
        StartPosition = FormStartPosition.CenterScreen
        Dim btnPrint As New Button With {.Text = "印刷", .AutoSize = True}
        Dim btnClose As New Button With {.Text = "閉じる", .AutoSize = True, .DialogResult = DialogResult.Cancel}
        AddHandler btnPrint.Click,
            Sub()
                Try
                    PrintDirect()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End Sub
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        bar.Controls.AddRange({btnPrint, btnClose})
        Controls.Add(_viewer)
        Controls.Add(bar)
        CancelButton = btnClose
    End Sub

    ''' <summary>Takes the document to show and print, and writes it to path &amp; ".xlsx".</summary>
    Public Sub SetDocument(doc As AdvanceSoftware.VBReport8.ReportDocument)
        _doc = doc
        _viewer.Document = doc
        Dim file = (_path & ".xlsx").Replace("\"c, IO.Path.DirectorySeparatorChar)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        doc.SaveAs(file)
    End Sub

    ''' <summary>Prints the document without showing the window.</summary>
    Public Sub PrintDirect()
        _doc.Print(_printer)
    End Sub
End Class
