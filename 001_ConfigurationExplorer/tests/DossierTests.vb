''' <summary>
''' The variable dossier over a small processed application tree, and its actions.
''' </summary>
Public Class DossierTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp folder, so tests never see each
    ''' other's files; Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dossier-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly MainFile, IncFile As String
    Private Dossier As VariableDossier_old

    Public Sub New()
        MainFile = Write("main.cfg", "# root", "BASE = /opt/app/", "PATH_A = $(BASE)one", "%include $(_APP_ROOT)config/inc.cfg level 2")
        IncFile = Write("inc.cfg", "PATH_A > $(BASE)two  # second")
        Process()
        ' The dossier reads the workspace registered as Current, so Process must run before it is
        ' created.
        Dossier = New VariableDossier_old(CFGEnums.WorkspaceType.Current, "PATH_A")
        Dossier.Show()
        ' Lets queued window messages be handled before the tests read the form's controls.
        Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dossier.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    Private Function Write(ByVal name As String, ByVal ParamArray lines As String()) As String
        ' Files go under a config subfolder, the place where RootConfigFile looks for main.cfg
        ' once Folder is the ExePath.
        Dim p As String = Path.Combine(Folder, "config", name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllLines(p, lines)
        ' Returned with '/' so it matches grid and text-box contents after they pass through
        ' Slashes.
        Return Slashes(p)
    End Function

    'Processes the tree as Process Configuration does and makes it the current workspace.
    Private Sub Process()
        Dim wrk As New CFGWorkspace
        ' Folder is given as the application's ExePath, which ties the processed tree to the files
        ' written by Write.
        wrk.VertData = New CFGEnums.Vertical With {.Name = "App", .User = "u", .Project = "p", .ExePath = Folder}
        wrk.ProcessWorkspace(Nothing, -999, False)
        ' Registering under Current is what lets the dossier, and Utilities.GetWorkspace, find
        ' this workspace.
        InterfaceControler.SetWorkspace(wrk, CFGEnums.WorkspaceType.Current)
    End Sub

    'A designer control of the dossier (Friend in the program's assembly).
    Private Function Ctl(ByVal name As String, Optional ByVal form As VariableDossier_old = Nothing) As Object
        ' The designer controls are non-public instance properties, so they are read by
        ' reflection; form defaults to the dossier built in the constructor.
        Return GetType(VariableDossier_old).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(If(form, Dossier))
    End Function

    Private Function Cells(ByVal grid As String) As List(Of String)
        Dim l As New List(Of String)
        For Each row As Windows.Forms.DataGridViewRow In CType(Ctl(grid), Windows.Forms.DataGridView).Rows
            Dim s As New List(Of String)
            For Each c As Windows.Forms.DataGridViewCell In row.Cells
                s.Add(Convert.ToString(c.Value))
            Next
            ' Each row becomes its cells joined with '|', with slashes turned to '/', which is the
            ' form of the expected strings below.
            l.Add(Slashes(String.Join("|", s)))
        Next
        Return l
    End Function

    'The engine writes paths with '\'; the tests compare them with '/'.
    Private Function Slashes(ByVal s As String) As String
        Return s.Replace("\", "/")
    End Function

    'Selects a history row and clicks a menu item of the history grid.
    Private Sub HistoryAction(ByVal row As Integer, ByVal item As String)
        Dim grid As Windows.Forms.DataGridView = Ctl("DataGridView2")
        ' Clearing first makes sure the menu action sees only the chosen row as selected.
        grid.ClearSelection()
        grid.Rows(row).Selected = True
        CType(Ctl(item), Windows.Forms.ToolStripMenuItem).PerformClick()
    End Sub

    <Fact>
    Public Sub DossierShowsTheVariable()
        ' History columns are ID, event, file, line, level, value and expansion. The '>' at level
        ' 2 shows as Organization and appends "$(BASE)two" after the first value. The last row is
        ' the final value, with '-' where there is no event, file or line.
        Assert.Equal({"0007|Variable created|" & MainFile & "|3|System||",
                      "0008|Variable value changed|" & MainFile & "|3|System|$(BASE)one|/opt/app/one",
                      "0011|Variable value changed >  |" & IncFile & "|1|Organization|$(BASE)one;$(BASE)two|/opt/app/one;/opt/app/two",
                      "-|FINAL VALUE|-|-|Organization|$(BASE)one;$(BASE)two|/opt/app/one;/opt/app/two"}, Cells("DataGridView2"))
        ' One row for each ';' part of the final value, each next to its expansion.
        Assert.Equal({"$(BASE)one|12|/opt/app/one", "$(BASE)two|12|/opt/app/two"}, Cells("DataGridView1"))
        ' The parents grid lists BASE, the only variable PATH_A refers to.
        Assert.Equal({"BASE|1|"}, Cells("DataGridView3"))
        Assert.Equal("1", Ctl("Label5").Text)
        'A variable with no row in variables.csv has no description, category or application.
        Assert.Equal({"", "", ""}, {Ctl("Label3").Text, Ctl("Label1").Text, Ctl("Label12").Text})
        ' The source tab lists each file under a "# path" header and each line that touched PATH_A
        ' as "number: text", with the line's trailing comment kept after two tabs.
        Assert.Equal("# " & MainFile & vbLf & "3: PATH_A = $(BASE)one" & vbTab & vbTab & vbLf & vbLf &
                     "# " & IncFile & vbLf & "1: PATH_A > $(BASE)two" & vbTab & vbTab & "# second" & vbLf, Slashes(Ctl("ConfigFileRTB").Text))

        'The source is coloured once its tab is on screen.
        Dim tabs As Windows.Forms.TabControl = Ctl("TabControl1")
        tabs.SelectedTab = Ctl("TabPage6")
        Windows.Forms.Application.DoEvents()
        Dim source As Windows.Forms.RichTextBox = Ctl("ConfigFileRTB")
        source.Select(0, 1)
        ' The '#' that opens the first header is expected in dark blue once the tab has been
        ' shown.
        Assert.Equal(Drawing.Color.DarkBlue, source.SelectionColor)

        'A double click on a parent opens its dossier (Mono raises CellDoubleClick, not CellContentDoubleClick).
        Dim parents As Windows.Forms.DataGridView = Ctl("DataGridView3")
        parents.Rows(0).Selected = True
        ' The protected OnCellDoubleClick is invoked directly, so the handler runs on every
        ' platform whichever double-click event it raises.
        GetType(Windows.Forms.DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(parents, {New Windows.Forms.DataGridViewCellEventArgs(0, 0)})
        Dim opened As VariableDossier_old = Nothing
        For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
            If f IsNot Dossier AndAlso TypeOf f Is VariableDossier_old Then opened = f
        Next
        Assert.NotNull(opened)
        Assert.Equal("BASE", Ctl("TextBox1", opened).Text)
        opened.Dispose()

        'One with a row in the shipped variables.csv shows that row.
        Using root As New VariableDossier_old(CFGEnums.WorkspaceType.Current, "_APP_ROOT")
            root.Show()
            Assert.Equal({"The folder the application is installed in; defined by the program before the root file is read", "Workspace", "Both"},
                         {Ctl("Label3", root).Text, Ctl("Label1", root).Text, Ctl("Label12", root).Text})
        End Using

        'F5 shows the levels again rather than adding them to what the box held.
        Dim levels As String = Ctl("RichTextBox1").Text
        Assert.Contains("Level 2:  $(BASE)one;$(BASE)two", levels)
        ' Refreshing the open forms, which is what F5 does, must leave the level text unchanged.
        RefreshOpenForms()
        Assert.Equal(levels, Ctl("RichTextBox1").Text)
    End Sub

    <Fact>
    Public Sub CommentLineThenRefresh()
        'On the final-value row the actions do nothing.
        HistoryAction(3, "CommentLineToolStripMenuItem")
        HistoryAction(3, "GoToLineToolStripMenuItem")
        Assert.Equal("PATH_A > $(BASE)two  # second", File.ReadAllLines(IncFile)(0))

        HistoryAction(2, "CommentLineToolStripMenuItem")
        Assert.Equal("#PATH_A > $(BASE)two  # second", File.ReadAllLines(IncFile)(0))

        ' After reprocessing, the append is commented out, so the history has three rows and its
        ' final row holds main.cfg's value at System level again.
        Process()
        RefreshOpenForms()
        Dim history As List(Of String) = Cells("DataGridView2")
        Assert.Equal(3, history.Count)
        Assert.EndsWith("|System|$(BASE)one|/opt/app/one", history(2))

        'Past event 9999 the ID keeps all its digits and still names the event.
        Dim lines As New List(Of String)
        ' 5000 padding definitions, each adding its own events, push the later PATH_A event past
        ' ID 9999.
        For i As Integer = 1 To 5000
            lines.Add("PAD" & i & " = " & i)
        Next
        lines.Add("PATH_A = late")
        Write("main.cfg", lines.ToArray())
        Process()
        RefreshOpenForms()
        ' Row 1 is the value-changed event of "PATH_A = late", and its ID is expected with all
        ' five digits.
        Assert.StartsWith("10006|", Cells("DataGridView2")(1))
        HistoryAction(1, "CommentLineToolStripMenuItem")
        Assert.Equal("#PATH_A = late", File.ReadAllLines(MainFile.Replace("/", Path.DirectorySeparatorChar))(5000))
    End Sub

    <Fact>
    Public Sub ExportHistory()
        Dim grid As Windows.Forms.DataGridView = Ctl("DataGridView2")
        Dim txt As String = Path.Combine(Folder, "h.txt")
        Dim xlsx As String = Path.Combine(Folder, "h.xlsx")
        ' The same history grid is exported once as tab-separated text and once as a workbook.
        ExcelExporter.DataGridTextExport(grid, txt)
        ExcelExporter.DataGridExport(grid, "Variable History", xlsx)

        Dim lines As String() = File.ReadAllLines(txt)
        Assert.Equal("ID" & vbTab & "Event" & vbTab & "File" & vbTab & "Line" & vbTab & "Level" & vbTab & "Value" & vbTab & "Expansion", lines(0))
        ' Every line after the header row holds the grid's cells in the same order, with tabs in
        ' place of '|'.
        Assert.Equal(String.Join(vbLf, Cells("DataGridView2")), Slashes(String.Join(vbLf, lines, 1, lines.Length - 1).Replace(vbTab, "|")))
        Using book As New ClosedXML.Excel.XLWorkbook(xlsx)
            Dim sheet = book.Worksheet("Variable History")
            Assert.Equal("ID", sheet.Cell(1, 1).GetString())
            ' Row 1 of the sheet holds the headers, so row 4 is the third history row, the inc.cfg
            ' event, and column 3 is its file.
            Assert.Equal(IncFile, Slashes(sheet.Cell(4, 3).GetString()))
            ' Row 5 is the final-value row, whose ID is '-'.
            Assert.Equal("-", sheet.Cell(5, 1).GetString())
        End Using
    End Sub
End Class
