''' <summary>
''' SKELETON (to be written): writes a grid to a workbook.
''' </summary>
Public Class ExcelExporter
    Public Shared Sub DataGridExport(ByVal grid As DataGridView, ByVal title As String, ByVal file As String)
    End Sub
End Class
