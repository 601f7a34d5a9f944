''' <summary>
''' Writes a grid's column headers and rows to a file: a workbook through ClosedXML, or a
''' tab-separated text file.
''' </summary>
Public Class ExcelExporter
    ''' <summary>
    ''' One worksheet named title (cut to the 31 characters a sheet name may have): the headers in
    ''' row 1, then one row for each grid row, as text.
    ''' </summary>
    Public Shared Sub DataGridExport(ByVal grid As DataGridView, ByVal title As String, ByVal file As String)
        Using book As New ClosedXML.Excel.XLWorkbook
            Dim sheet As ClosedXML.Excel.IXLWorksheet = book.Worksheets.Add(Left(title, 31))
            Dim rows As List(Of String()) = GridText(grid)
            For r = 0 To rows.Count - 1
                For c = 0 To rows(r).Length - 1
                    sheet.Cell(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
            sheet.Row(1).Style.Font.Bold = True
            book.SaveAs(file)
        End Using
    End Sub

    ''' <summary>
    ''' The headers, then one line for each grid row, the cells separated by tabs.
    ''' </summary>
    Public Shared Sub DataGridTextExport(ByVal grid As DataGridView, ByVal file As String)
        Dim lines As New List(Of String)
        For Each cells As String() In GridText(grid)
            lines.Add(Join(cells, vbTab))
        Next
        IO.File.WriteAllLines(file, lines)
    End Sub

    'The header texts, then the text of each row's cells (the new-row placeholder left out).
    Private Shared Function GridText(ByVal grid As DataGridView) As List(Of String())
        Dim rows As New List(Of String())
        Dim cells(grid.Columns.Count - 1) As String
        For c = 0 To grid.Columns.Count - 1
            cells(c) = grid.Columns(c).HeaderText
        Next
        rows.Add(cells)
        For Each row As DataGridViewRow In grid.Rows
            If row.IsNewRow Then Continue For
            ReDim cells(grid.Columns.Count - 1)
            For c = 0 To grid.Columns.Count - 1
                cells(c) = Convert.ToString(row.Cells(c).Value)
            Next
            rows.Add(cells)
        Next
        Return rows
    End Function
End Class
