''' <summary>
''' The locations a value of a variable names: each ';' item expanded against the workspace of
''' that type, whether the path is a folder, a file or missing, and for a folder (or a wildcard
''' path) the files in it.
''' </summary>
Public Class Locations
    Inherits Form
    Private ReadOnly Grid As New DataGridView

    Public Sub New(ByVal type As CFGEnums.WorkspaceType, ByVal varname As String, ByVal value As String)
        Dim wrk As CFGWorkspace = Nothing
        Dim expansion As New CFGExpansion
        Dim table As New DataTable
        Dim expanded As String

        GetWorkspace(wrk, type)
        Text = "Locations - " & varname
        Size = New Size(800, 400)
        table.Columns.Add("Item")
        table.Columns.Add("Location")
        table.Columns.Add("Exists")

        For Each item As String In Split(value, ";")
            If Trim(item) = Nothing Then Continue For
            expanded = item
            If wrk IsNot Nothing Then
                expansion.Expand(item, wrk, 4)
                expanded = expansion.Expansion
            End If
            For Each location As String In Split(expanded, ";")
                If Trim(location) = Nothing Then Continue For
                AddLocation(table, item, location)
                item = " "
            Next
        Next

        Grid.Dock = DockStyle.Fill
        Grid.ReadOnly = True
        Grid.AllowUserToAddRows = False
        Grid.RowHeadersVisible = False
        Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Grid.DataSource = table
        Controls.Add(Grid)
    End Sub

    'Mono sizes the columns to their cells only once the grid is on screen.
    Private Sub Locations_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Grid.AutoResizeColumns()
    End Sub

    'One row for the location, then one row for each file it holds when it is a folder or a
    'wildcard path.
    Private Sub AddLocation(ByVal table As DataTable, ByVal item As String, ByVal location As String)
        Dim files As String() = {}
        Dim folder As String = NoFilenameFromPath(location)
        Dim pattern As String = FilenameFromPath(location)

        If IO.Directory.Exists(location) Then
            table.Rows.Add(item, location, "Folder")
            files = IO.Directory.GetFiles(location)
        ElseIf IO.File.Exists(location) Then
            table.Rows.Add(item, location, "File")
        ElseIf pattern.IndexOfAny(New Char() {"*"c, "?"c}) >= 0 AndAlso WildCardFilesExist(location) Then
            table.Rows.Add(item, location, "Files")
            files = IO.Directory.GetFiles(If(folder = "", ".", folder), pattern)
        Else
            table.Rows.Add(item, location, "Not found")
        End If
        Array.Sort(files)
        For Each f As String In files
            table.Rows.Add(" ", "    " & FilenameFromPath(f), "File")
        Next
    End Sub
End Class
