''' <summary>
''' Shows what the workspace knows about one configuration variable: its value split and expanded,
''' the events that touched it, its child and parent variables, and the source lines that set it.
''' The constructor stores the workspace type and variable name, then calls RefreshForm, which looks
''' the variable up again and rebuilds every grid and the source text. The history menu handlers
''' read the selected row's ID cell back as an integer to find the event in CFGEvents. The source
''' menu maps the caret's line to an entry in SourceCodeCol. From there they open viewers, the
''' editor or further dossiers, or comment out a line. Window position, state and size are kept in
''' My.Settings between load and close.
''' </summary>
Public Class VariableDossier_old

    ''' <summary>
    ''' Set by each RefreshForm from VariableName; it is Nothing when the lookup fails, and most
    ''' handlers then exit early.
    ''' </summary>
    Private Variable As CFGVariable
    Private WrkType As CFGEnums.WorkspaceType
    ''' <summary>
    ''' The name rather than the object is the lookup key, so every RefreshForm call resolves the
    ''' variable again in the current workspace.
    ''' </summary>
    Private VariableName As String
    ''' <summary>
    ''' 1-based line of the caret in ConfigFileRTB, set by SelectionChanged; it stays 0 until the
    ''' selection first changes and is used to index SourceCodeCol.
    ''' </summary>
    Private currentline As Integer
    ''' <summary>
    ''' One SCLine per line appended to ConfigFileRTB, in the same order, so text line n maps to
    ''' item n-1 as long as each text carries only its closing line break; headers and blank
    ''' separators carry no event.
    ''' </summary>
    Private SourceCodeCol As ArrayList

    Public Sub New(ByVal inwrktype As CFGEnums.WorkspaceType, ByRef varname As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WrkType = inwrktype
        VariableName = varname
        ' Picks the tab shown first; all tabs are then filled by RefreshForm.
        TabControl1.SelectedTab = TabPage2

        RefreshForm()
    End Sub

    ''' <summary>
    ''' If the workspace or the variable cannot be found, it exits and leaves the earlier content on
    ''' screen. Variable is assigned before its check, so a failed lookup leaves it Nothing.
    ''' </summary>
    Public Sub RefreshForm()

        Dim wrk As CFGWorkspace = Nothing
        ' GetWorkspace fills wrk by reference for the stored workspace type.
        GetWorkspace(wrk, WrkType)
        If wrk Is Nothing Then Exit Sub
        Variable = wrk.Get_Variable(VariableName)
        If Variable Is Nothing Then Exit Sub

        Me.Text = GetResourceString("TXT_TitleVariableDossier_old") & wrk.Description

        TextBox1.Text = Variable.Name
        ' Centres the name box using integer division, e.g. a form 800 wide and a box 200 wide
        ' give x = 400 - 100 = 300; SizeChanged repeats this.
        TextBox1.Location = New Point(Me.Width \ 2 - TextBox1.Width \ 2, TextBox1.Location.Y)

        Label9.Text = GetLevelNameWithNumber(Variable.Level)

        ' The status is built from two parts, defined or undefined followed by locked or unlocked,
        ' giving four possible texts.
        Label10.Text = GetResourceString("TXT_LabelUNDEFINED")
        If Variable.IsDefined = True Then Label10.Text = GetResourceString("TXT_LabelDEFINED")
        If Variable.IsLocked = True Then
            Label10.Text = Label10.Text & GetResourceString("TXT_LabelLOCKED")
        Else
            Label10.Text = Label10.Text & GetResourceString("TXT_LabelUNLOCKED")
        End If

        Build_Value_Grid()
        Build_History_Grid()
        Build_Child_Grid()
        Build_Parent_Grid()
        BuildSourceCode()
        ' Setting ReadOnly raises ReadOnlyChanged only when the value actually changes, and that
        ' handler forces a white background.
        ConfigFileRTB.ReadOnly = True

        Label3.Text = Trim(GetVariableLongDescription(Variable.Name))

        RichTextBox1.Clear()
        ' Lists levels 0 through 4, each followed by a blank line, so Variable.Values must hold at
        ' least five entries.
        For i = 0 To 4
            RichTextBox1.Text = RichTextBox1.Text & GetResourceString("TXT_LabelLevel") & CStr(i) & ":  " & Variable.Values(i) & vbLf & vbLf
        Next

        Label1.Text = GetVariableCategory(Variable.Name)

        Label12.Text = GetVariableApplication(Variable.Name)
    End Sub

    ''' <summary>
    ''' Splits Value on ";" and expands each item. Each expansion is split on ";" again, one row per
    ''' part, and the item text appears only on a part's first row. E.g. "a;b", where a expands to
    ''' "x;y" and b to "z", gives rows (a,1,x), (" ",1,y), (b,1,z).
    ''' </summary>
    Private Sub Build_Value_Grid()
        Dim DataTable1 As New DataTable
        Dim items(), parts() As String
        ' One CFGExpansion object serves every item; each result is read through Expansion before
        ' the next Expand call replaces it.
        Dim expansion As New CFGExpansion

        If Variable Is Nothing Then Exit Sub
        If Variable.ParentWorkspace Is Nothing Then Exit Sub


        DataTable1.Columns.Add(New DataColumn(GetResourceString("TXT_DCValue")))
        DataTable1.Columns.Add(New DataColumn(GetResourceString("TXT_DCLength")))
        DataTable1.Columns.Add(New DataColumn(GetResourceString("TXT_DCExpansion")))

        ' An empty Value splits into one empty item, so the grid still gets one row.
        items = Split(Variable.Value, ";")

        Dim partIndex As Integer

        For itemIndex = 0 To UBound(items)
            expansion.Expand(items(itemIndex), Variable.ParentWorkspace, 4)
            parts = Split(expansion.Expansion, ";")

            For partIndex = 0 To UBound(parts)
                Dim row As DataRow = DataTable1.NewRow
                If partIndex = 0 Then
                    ' Continuation rows get a single space; ViewDefinitionInEditor walks up past
                    ' these blank cells to find the owning item.
                    row.Item(0) = items(itemIndex)
                Else
                    row.Item(0) = " "
                End If
                ' The length column counts the characters of the expanded part, not of the raw
                ' item.
                row.Item(1) = parts(partIndex).Length
                row.Item(2) = parts(partIndex)
                DataTable1.Rows.Add(row)
            Next
        Next

        Me.DataGridView1.DataSource = DataTable1
        Me.DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Builds one row per event whose variable name matches, in the order of the workspace's event
    ''' collection, then adds a final summary row. If the variable or its workspace is missing, it
    ''' exits before binding, and the grid keeps its previous source.
    ''' </summary>
    Private Sub Build_History_Grid()
        Dim row As DataRow
        Dim d As DataTable = New DataTable


        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCID")))
        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCEvent")))
        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCFile")))
        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCLine")))
        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCLevel")))
        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCValue")))
        d.Columns.Add(New DataColumn(GetResourceString("TXT_DCExpansion")))

        If Variable Is Nothing Then Exit Sub
        If Variable.ParentWorkspace Is Nothing Then Exit Sub

        ' BeginLoadData and EndLoadData suspend notifications and constraint checks while the rows
        ' are added.
        d.BeginLoadData()

        For Each cfgev As CFGEvent In Variable.ParentWorkspace.CFGEvents
            If Not cfgev.Variable Is Nothing Then
                If cfgev.Variable.Name = Variable.Name Then
                    row = d.NewRow

                    ' Pads the UID to at least four digits, so 7 shows as 0007 and 12345 stays
                    ' 12345. The menu handlers read this column back as the key into CFGEvents.
                    row.Item(0) = cfgev.UID.ToString("0000")

                    row.Item(1) = cfgev.Description
                    If Not cfgev.ParentFile Is Nothing Then row.Item(2) = cfgev.ParentFile.FilePath
                    If Not cfgev.ParentLine Is Nothing Then row.Item(3) = cfgev.ParentLine.LineNumber
                    row.Item(4) = " "
                    ' Levels above -999 are shown by name; any other level leaves the single-space
                    ' placeholder.
                    If cfgev.Level > -999 Then row.Item(4) = GetLevelName(cfgev.Level)
                    row.Item(5) = cfgev.VarValue
                    row.Item(6) = cfgev.VarExpansion

                    d.Rows.Add(row)
                End If
            End If
        Next

        ' The summary row uses "-" for ID, file and line; the history menu handlers test the ID
        ' cell for "-" to skip this row.
        row = d.NewRow
        row.Item(0) = "-"
        row.Item(1) = GetResourceString("TXT_DCFINALVALUE")
        row.Item(2) = "-"
        row.Item(3) = "-"
        row.Item(4) = GetLevelName(Variable.Level)
        row.Item(5) = Variable.Value
        row.Item(6) = Variable.FinalExpansion
        d.Rows.Add(row)

        d.EndLoadData()

        With Me.DataGridView2
            .DataSource = d
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        End With

    End Sub

    ''' <summary>
    ''' Lists the source lines behind this variable's events, grouped under a "# path" header
    ''' whenever the file differs from the previous event's. E.g. events at a.cfg:3, a.cfg:9 and
    ''' b.cfg:2 give "# a.cfg", "3: …", "9: …", a blank line, "# b.cfg", "2: …". A file that
    ''' reappears after another gets a second header.
    ''' </summary>
    Private Sub BuildSourceCode()
        Dim sline As SCLine
        Dim currentfile As String = Nothing

        ConfigFileRTB.Clear()
        SourceCodeCol = New ArrayList

        For Each ev As CFGEvent In Variable.ParentWorkspace.CFGEvents
            If Not ev.Variable Is Nothing Then
                If ev.Variable.Name = Variable.Name Then
                    ' Creation events, warnings and errors are left out, as are descriptions
                    ' matching "referenced" or "variable existance", so only lines that acted on
                    ' the variable remain.
                    If Not (ev.EType = CFGEnums.CFGEventType.cfgVarCreated) Then
                        If Not ev.Description Like "*referenced*" Then
                            If Not ev.EType = CFGEnums.CFGEventType.cfgWarning Then
                                If Not ev.EType = CFGEnums.CFGEventType.cfgError Then
                                    If Not ev.Description Like "*variable existance*" Then
                                        If Not ev.ParentFile Is Nothing Then
                                            If Not currentfile = ev.ParentFile.FilePath Then
                                                ' No blank separator is written before the first
                                                ' header.
                                                If Not currentfile = Nothing Then
                                                    ' Separators and headers are added without an event,
                                                    ' so OpenLineInEditor ignores those lines.
                                                    AddSourceCodeLine(vbLf)
                                                End If
                                                AddSourceCodeLine("# " & ev.ParentFile.FilePath & vbLf)
                                                currentfile = ev.ParentFile.FilePath
                                            End If
                                            If Not ev.ParentLine Is Nothing Then
                                                With ev.ParentLine
                                                    Dim s As String = Nothing
                                                    ' Events described as "Not processed" get a "*"
                                                    ' before their line number; otherwise s is Nothing
                                                    ' and concatenates as empty text.
                                                    If ev.Description Like "Not processed*" Then s = "*"
                                                    ' Each entry reads "number: text", then two tabs and
                                                    ' the inline comment.
                                                    AddSourceCodeLine(s & CStr(.LineNumber) & ": " & .Text & vbTab & vbTab & .InlineComment & vbLf, ev)
                                                End With
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Next


        ' Text is appended from SourceCodeCol so the box matches the collection line for line;
        ' ColorAllLines runs once, after all text is in place.
        ConfigFileRTB.Clear()
        For Each sline In SourceCodeCol
            ConfigFileRTB.AppendText(sline.linetxt)
        Next
        ConfigFileRTB.ColorAllLines()

    End Sub

    ''' <summary>
    ''' ev defaults to Nothing for lines that have no event behind them.
    ''' </summary>
    Private Sub AddSourceCodeLine(ByRef txt As String, Optional ByRef ev As CFGEvent = Nothing)
        Dim scl As New SCLine
        scl.linetxt = txt
        scl.ev = ev
        SourceCodeCol.Add(scl)
    End Sub

    ''' <summary>
    ''' GetChildren supplies SubVariable items holding the name, generation and path. When there are
    ''' none, a placeholder row is shown and Label14 keeps its previous text.
    ''' </summary>
    Private Sub Build_Child_Grid()
        Dim variablescollection As Collection
        Dim dTable As New DataTable
        Dim d As DataRow

        variablescollection = Variable.GetChildren
        dTable.Columns.Add(New DataColumn(GetResourceString("TXT_DCChildren")))
        dTable.Columns.Add(New DataColumn(GetResourceString("TXT_DCGeneration")))
        dTable.Columns.Add(New DataColumn(GetResourceString("TXT_DCChain")))

        If variablescollection Is Nothing OrElse variablescollection.Count = 0 Then
            d = dTable.NewRow
            ' DataGridView4_CellDoubleClick compares against this exact text to skip the
            ' placeholder.
            d.Item(0) = "No child variables"
            dTable.Rows.Add(d)
        Else
            For Each sv As SubVariable In variablescollection
                d = dTable.NewRow

                d.Item(0) = sv.variable.Name
                d.Item(1) = sv.Generation
                d.Item(2) = sv.path

                dTable.Rows.Add(d)
            Next
            Me.Label14.Text = variablescollection.Count.ToString()
        End If

        ' The columns carry no type, so values are stored as text, and the generation sort
        ' compares strings, e.g. "10" ahead of "2".
        With Me.DataGridView4
            .DataSource = dTable
            .Refresh()
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        End With

        variablescollection = Nothing
    End Sub

    ''' <summary>
    ''' Same layout as the child grid, from GetParents. The third column stays empty, so it only
    ''' fills the remaining width.
    ''' </summary>
    Private Sub Build_Parent_Grid()
        Dim variablescollection As Collection
        Dim dTable As New DataTable
        Dim d As DataRow

        variablescollection = Variable.GetParents
        dTable.Columns.Add(New DataColumn(GetResourceString("TXT_DCParents")))
        dTable.Columns.Add(New DataColumn(GetResourceString("TXT_DCGeneration")))
        dTable.Columns.Add(New DataColumn("-"))

        If variablescollection Is Nothing OrElse variablescollection.Count = 0 Then
            d = dTable.NewRow
            ' DataGridView3_CellDoubleClick compares against this exact text to skip the
            ' placeholder.
            d.Item(0) = "No parent variables"
            dTable.Rows.Add(d)
        Else
            For Each sv As SubVariable In variablescollection
                d = dTable.NewRow

                d.Item(0) = sv.variable.Name
                d.Item(1) = sv.Generation

                dTable.Rows.Add(d)
            Next
            Me.Label5.Text = variablescollection.Count.ToString()
        End If

        With Me.DataGridView3
            .DataSource = dTable
            .Refresh()
            .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Sort(.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        End With

        variablescollection = Nothing
    End Sub

    Private Sub VariableDossier_old_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        TextBox1.Location = New System.Drawing.Point((Me.Width - TextBox1.Width) \ 2, TextBox1.Location.Y)
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Mono sizes a grid's columns to their cells only while the grid is on screen.
        For Each c As Control In TabControl1.SelectedTab.Controls
            ' Only grids placed directly on the selected tab page are resized; grids inside nested
            ' containers are not reached.
            If TypeOf c Is DataGridView Then CType(c, DataGridView).AutoResizeColumns()
        Next
    End Sub

    ''' <summary>
    ''' Opens a new dossier for the same workspace type, named by the first selected cell's value,
    ''' whatever column that cell is in.
    ''' </summary>
    Private Sub DataGridView4_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView4.CellDoubleClick
        Dim aVariable As CFGVariable

        If Variable Is Nothing Then Exit Sub
        If Variable.ParentWorkspace Is Nothing Then Exit Sub

        With DataGridView4
            If .SelectedCells.Count = 0 Then Exit Sub

            Dim varname As String = .SelectedCells(0).Value
            If varname = Nothing Then Exit Sub
            aVariable = Variable.ParentWorkspace.Get_Variable(varname)

            If varname = "No child variables" Then Exit Sub

            If Not Variable Is Nothing Then
                ' The new form runs its own lookup by name, so it resolves the child independently
                ' of this form.
                Dim oForm2 As New VariableDossier_old(WrkType, varname)
                If GroupWindowsInMainForm = True Then
                    oForm2.MdiParent = Me.MdiParent
                End If
                oForm2.Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as the child grid handler, for parent rows; the placeholder check comes before the
    ''' lookup here.
    ''' </summary>
    Private Sub DataGridView3_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        Dim aVariable As CFGVariable

        If Variable Is Nothing Then Exit Sub
        If Variable.ParentWorkspace Is Nothing Then Exit Sub

        With DataGridView3
            If .SelectedCells.Count = 0 Then Exit Sub

            Dim varname As String = .SelectedCells(0).Value
            If varname = Nothing Then Exit Sub
            If varname = "No parent variables" Then Exit Sub

            aVariable = Variable.ParentWorkspace.Get_Variable(varname)

            If Not Variable Is Nothing Then
                Dim oForm2 As New VariableDossier_old(WrkType, varname)
                If GroupWindowsInMainForm = True Then
                    oForm2.MdiParent = Me.MdiParent
                End If
                oForm2.Show()
            End If
        End With

    End Sub


    Private Sub GoToLineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoToLineToolStripMenuItem.Click
        Dim eventUID As Integer
        Dim ev As CFGEvent
        Dim wrk As CFGWorkspace
        Dim fle As CFGFile
        Dim aForm As FileViewer

        If Variable Is Nothing Then Exit Sub
        wrk = Variable.ParentWorkspace
        If wrk Is Nothing Then Exit Sub
        With DataGridView2
            If .SelectedRows.Count = 0 Then Exit Sub
            If .SelectedRows(0).Cells(0).Value Is "-" Then Exit Sub

            eventUID = .SelectedRows(0).Cells(0).Value

            ev = wrk.CFGEvents(eventUID)
            fle = ev.ParentFile
            If fle Is Nothing Then Exit Sub
            If ev.ParentLine Is Nothing Then Exit Sub

            aForm = New FileViewer(WrkType, fle.FilePath, ev.ParentLine.LineNumber - 1)
            aForm.CheckBox1.Checked = True

            If GroupWindowsInMainForm = True Then
                aForm.MdiParent = Me.MdiParent
            End If
            aForm.Show()
        End With
    End Sub

    ''' <summary>
    ''' Opens the event's file in the viewer with -1 in place of a line, but still requires the
    ''' event to have a line.
    ''' </summary>
    Private Sub OpenFileInViewerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim eventUID As Integer
        Dim ev As CFGEvent
        Dim wrk As CFGWorkspace
        Dim fle As CFGFile
        Dim aForm As FileViewer

        If Variable Is Nothing Then Exit Sub
        wrk = Variable.ParentWorkspace
        If wrk Is Nothing Then Exit Sub
        With DataGridView2
            If .SelectedRows.Count = 0 Then Exit Sub
            If .SelectedRows(0).Cells(0).Value Is "-" Then Exit Sub

            eventUID = .SelectedRows(0).Cells(0).Value

            ev = wrk.CFGEvents(eventUID)
            fle = ev.ParentFile
            If fle Is Nothing Then Exit Sub
            If ev.ParentLine Is Nothing Then Exit Sub

            aForm = New FileViewer(WrkType, fle.FilePath, -1)
            aForm.CheckBox1.Checked = True
            If GroupWindowsInMainForm = True Then
                aForm.MdiParent = Me.MdiParent
            End If
            aForm.Show()
        End With
    End Sub

    ''' <summary>
    ''' Unregisters the form, then stores the location and state; the size is stored only in Normal
    ''' state, so a maximized or minimized size never overwrites it.
    ''' </summary>
    Private Sub VariableDossier_old_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        RemoveForm(Me)

        My.Settings.VR_Location = Me.Location
        My.Settings.VR_WindowState = Me.WindowState
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.VR_Size = Me.Size
        End If
        My.Settings.Save()
    End Sub

    Private Sub VariableDossier_old_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Pairs with RemoveForm in FormClosing, so the form is registered only while shown.
        AddForm(Me)
    End Sub

    Private Sub WatchF5_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F5 refreshes all registered open forms, not only this one.
        If e.KeyCode = Keys.F5 Then RefreshOpenForms()
    End Sub

    Private Sub VariableDossier_old_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cascades each new dossier from the last saved position and saves the new position back
        ' at once. E.g. saved (100,100) places this form at (120,128), and the next one at
        ' (140,156).
        Me.Location = New Point(My.Settings.VR_Location.X + 20, My.Settings.VR_Location.Y + 28)
        My.Settings.VR_Location = Me.Location
        My.Settings.Save()

        Me.WindowState = My.Settings.VR_WindowState
        ' The saved size is applied only in Normal state, matching how FormClosing stores it.
        If Me.WindowState = FormWindowState.Normal Then
            Me.Size = My.Settings.VR_Size
        End If
    End Sub

    Private Sub ToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToExcelToolStripMenuItem.Click
        Dim FileName As String

        If Variable Is Nothing OrElse Variable.ParentWorkspace Is Nothing Then Exit Sub
        With SaveFileDialog1
            .Title = GetResourceString("TXT_MsgSaveVariableListToExcel")
            .InitialDirectory = GetResourceString("TXT_CDrive")
            .Filter = GetResourceString("TXT_ExtSaveWorkSpaceFilter")

            ' The default file name joins the workspace's Name, User and Project with "-".
            .FileName = Variable.ParentWorkspace.VertData.Name & "-" & Variable.ParentWorkspace.VertData.User & "-" & Variable.ParentWorkspace.VertData.Project & GetResourceString("TXT_ExtXls")

            .RestoreDirectory = True
            If .ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            FileName = .FileName

            .Dispose()
        End With

        ' Exports the history grid, DataGridView2, not the value grid.
        ExcelExporter.DataGridExport(DataGridView2, GetResourceString("TXT_VariableHistory"), FileName)
        MessageBox.Show(GetResourceString("TXT_MsgFileExportComplete"), GetResourceString("TXT_MsgDone"))
    End Sub

    Private Sub ToTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToTextFileToolStripMenuItem.Click
        If Variable Is Nothing OrElse Variable.ParentWorkspace Is Nothing Then Exit Sub
        Using dialog As New SaveFileDialog
            dialog.Title = "Save Variable History To Text File"
            dialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            dialog.FileName = Variable.ParentWorkspace.VertData.Name & "-" & Variable.ParentWorkspace.VertData.User & "-" & Variable.ParentWorkspace.VertData.Project & ".txt"
            ' Any result other than OK, not only Cancel, abandons the export.
            If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            ExcelExporter.DataGridTextExport(DataGridView2, dialog.FileName)
        End Using
        MessageBox.Show(GetResourceString("TXT_MsgFileExportComplete"), GetResourceString("TXT_MsgDone"))
    End Sub

    Private Sub OpenFileInEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenFileInEditorToolStripMenuItem.Click
        Dim eventUID As Integer
        Dim ev As CFGEvent
        Dim wrk As CFGWorkspace
        Dim fle As CFGFile

        If Variable Is Nothing Then Exit Sub
        wrk = Variable.ParentWorkspace
        If wrk Is Nothing Then Exit Sub
        With DataGridView2
            If .SelectedRows.Count = 0 Then Exit Sub
            If .SelectedRows(0).Cells(0).Value Is "-" Then Exit Sub

            eventUID = .SelectedRows(0).Cells(0).Value

            ev = wrk.CFGEvents(eventUID)
            fle = ev.ParentFile
            If fle Is Nothing Then Exit Sub
            If Not ev.ParentLine Is Nothing Then
                OpenInEditor(fle.FilePath, True, ev.ParentLine.LineNumber)
            Else
                OpenInEditor(fle.FilePath, True, 0)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Takes the item text from the first column of the selected row; continuation rows hold " ",
    ''' which passes the Nothing check and is sent as is.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        With DataGridView1
            If .SelectedCells.Count = 0 Then Exit Sub

            Dim varname As String = .SelectedCells(0).OwningRow.Cells(0).Value
            If varname = Nothing Then Exit Sub

            Dim oForm As Locations = New Locations(WrkType, VariableName, varname)
            If GroupWindowsInMainForm Then
                oForm.MdiParent = Me.MdiParent
            End If

            oForm.Show()
        End With
    End Sub

    Private Sub ViewLocationsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLocationsToolStripMenuItem.Click
        With DataGridView2
            If .SelectedRows.Count = 0 Then Exit Sub

            ' An empty value cell converts to an empty string, which equals Nothing in VB
            ' comparison, so nothing opens.
            Dim varvalue As String = .SelectedRows(0).Cells(5).Value.ToString
            If varvalue = Nothing Then Exit Sub

            Dim oForm As Locations = New Locations(WrkType, VariableName, varvalue)
            If GroupWindowsInMainForm Then
                oForm.MdiParent = Me.MdiParent
            End If
            oForm.Show()
        End With
    End Sub

    ''' <summary>
    ''' Finds the event that defined the selected value item and opens its line in the editor.
    ''' </summary>
    Private Sub ViewDefinitionInEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDefinitionInEditorToolStripMenuItem.Click
        Dim i As Integer
        Dim strdef As String
        Dim cfgev As CFGEvent

        If Variable Is Nothing Then Exit Sub
        Try
            With DataGridView1
                If .SelectedCells.Count = 0 Then Exit Sub
                i = .SelectedCells(0).OwningRow.Index
                ' Walks up from the selected row past blank continuation rows to the item row that
                ' owns them, e.g. selecting row 1 (" ") moves to row 0 (a). If every row up to the
                ' top is blank, i reaches -1, indexing throws, and the empty Catch ends the
                ' command without a message.
                Do While i > -1
                    If Trim(.Rows(i).Cells(0).Value) = Nothing Then
                        i -= 1
                    Else
                        Exit Do
                    End If
                Loop
                ' Lowercased so it can be matched against lowercased event values.
                strdef = LCase(CStr(.Rows(i).Cells(0).Value))
                If strdef = Nothing Then Exit Sub
            End With

            For Each cfgev In Variable.ParentWorkspace.CFGEvents
                If Not cfgev.Variable Is Nothing Then
                    If cfgev.Variable.Name = Variable.Name Then
                        If Not cfgev.VarValue = Nothing AndAlso cfgev.ParentFile IsNot Nothing AndAlso cfgev.ParentLine IsNot Nothing Then
                            ' Matches case-insensitively in either direction, as plain text, and
                            ' opens only the first matching event that has a file and line.
                            If InStr(strdef, LCase(cfgev.VarValue)) > 0 OrElse
                            InStr(LCase(cfgev.VarValue), strdef) > 0 Then
                                OpenInEditor(cfgev.ParentFile.FilePath, True, cfgev.ParentLine.LineNumber)
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Comments out the selected event's source line on disk; rows whose event has no line do
    ''' nothing.
    ''' </summary>
    Private Sub CommentLineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommentLineToolStripMenuItem.Click
        Dim eventUID As Integer
        Dim ev As CFGEvent
        Dim wrk As CFGWorkspace
        Dim fle As CFGFile

        If Variable Is Nothing Then Exit Sub
        wrk = Variable.ParentWorkspace
        If wrk Is Nothing Then Exit Sub
        With DataGridView2
            If .SelectedRows.Count = 0 Then Exit Sub
            If .SelectedRows(0).Cells(0).Value Is "-" Then Exit Sub

            eventUID = .SelectedRows(0).Cells(0).Value

            ev = wrk.CFGEvents(eventUID)
            fle = ev.ParentFile
            If fle Is Nothing Then Exit Sub
            If Not ev.ParentLine Is Nothing Then
                CommentLine(fle.FilePath, ev.ParentLine.LineNumber)
            End If
        End With
    End Sub

    'comments out the line and saves the file
    Private Sub CommentLine(ByRef filepath As String, linenum As Integer)
        ' Copies the file to a ".tmpx" sibling, rewrites the original from that copy with "#"
        ' before line linenum (counted from 1), then deletes the copy. E.g. linenum 3 turns a
        ' third line "x=1" into "#x=1". ReadLine drops line endings and WriteLine adds the
        ' platform newline, so every line ending is rewritten.
        Dim ctr As Long
        Dim newstream As System.IO.StreamWriter
        Dim oldstream As System.IO.StreamReader
        Dim currentln As String

        ' Overwrites any ".tmpx" file left from an earlier run.
        System.IO.File.Copy(filepath, filepath & ".tmpx", True)

        ctr = 1
        If System.IO.File.Exists(filepath & ".tmpx") Then
            ' Opening the writer truncates the original, so every line must come from the copy.
            newstream = New System.IO.StreamWriter(filepath)
            oldstream = System.IO.File.OpenText(filepath & ".tmpx")

            Do While Not oldstream.EndOfStream
                currentln = oldstream.ReadLine()
                If ctr = linenum Then
                    newstream.WriteLine("#" & currentln)
                Else
                    newstream.WriteLine(currentln)
                End If
                ctr += 1
            Loop
            newstream.Close()
            oldstream.Close()
            System.IO.File.Delete(filepath & ".tmpx")
        End If
    End Sub

    Private Sub ConfigFileRTB_ReadOnlyChanged(sender As Object, e As EventArgs) Handles ConfigFileRTB.ReadOnlyChanged
        ConfigFileRTB.BackColor = Color.White
    End Sub

    Private Sub ConfigFileRTB_SelectionChanged(sender As Object, e As EventArgs) Handles ConfigFileRTB.SelectionChanged
        ' GetLineFromCharIndex is 0-based; adding 1 keeps 0 free to mean no selection yet.
        currentline = ConfigFileRTB.GetLineFromCharIndex(ConfigFileRTB.SelectionStart) + 1
    End Sub

    ''' <summary>
    ''' Opens the editor at the line behind the caret's entry in SourceCodeCol; headers and
    ''' separators have no event, so they do nothing.
    ''' </summary>
    Private Sub OpenLineInEditorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenLineInEditorToolStripMenuItem.Click
        Dim ev As CFGEvent
        Dim scl As SCLine

        If SourceCodeCol Is Nothing Then Exit Sub
        ' Valid values run from 1 to the number of entries, matching index currentline - 1.
        If currentline = 0 Or currentline > SourceCodeCol.Count Then Exit Sub

        scl = SourceCodeCol.Item(currentline - 1)
        ev = scl.ev
        If ev Is Nothing Then Exit Sub
        If ev.ParentFile Is Nothing Then Exit Sub
        If ev.ParentLine Is Nothing Then Exit Sub

        OpenInEditor(ev.ParentFile.FilePath, False, ev.ParentLine.LineNumber)

    End Sub

    ''' <summary>
    ''' Pairs one displayed line with the event that produced it, or Nothing for headers and
    ''' separators.
    ''' </summary>
    Private Structure SCLine
        Dim linetxt As String
        Dim ev As CFGEvent
    End Structure
End Class
