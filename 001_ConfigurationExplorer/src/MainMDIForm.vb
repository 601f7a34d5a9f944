''' <summary>
''' The main window: it holds the other windows, its menu reaches every job and its status line
''' shows what the last processing found.
''' </summary>
Public Class MainMDIForm
    Inherits Form

    ''' <summary>
    ''' Builds the main window's menu and status line in code and sends each menu item to a handler.
    ''' Processing asks the user for an application, runs its configuration, stores the result as
    ''' the current workspace and sums it up in the status line. Saving and the dossier read that
    ''' workspace through CurrentWorkspace, which warns the user when nothing has been processed.
    ''' </summary>
    Private ReadOnly MainMenu As New MenuStrip
    Private ReadOnly StatusBar As New StatusStrip
    Private ReadOnly StatusLabel As New ToolStripStatusLabel

    Public Sub New()
        ' Set first, so other code can reach this window through the shared module as soon as it
        ' exists.
        InterfaceControler.MF = Me
        Text = "Configuration Explorer"
        IsMdiContainer = True
        Size = New Size(1200, 840)

        Dim fileMenu As New ToolStripMenuItem("&File")
        fileMenu.DropDownItems.Add(GetResourceString("TXT_ProcessConfiguration"), Nothing, AddressOf ProcessConfiguration_Click)
        fileMenu.DropDownItems.Add("&Save Workspace...", Nothing, AddressOf SaveWorkspace_Click)
        fileMenu.DropDownItems.Add("E&xit", Nothing, Sub(sender, e) Close())
        Dim viewMenu As New ToolStripMenuItem("&Tools")
        viewMenu.DropDownItems.Add("Variable &Dossier...", Nothing, AddressOf VariableDossier_Click)
        viewMenu.DropDownItems.Add("&Compare Workspaces...", Nothing, AddressOf CompareWorkspaces_Click)
        MainMenu.Items.Add(fileMenu)
        MainMenu.Items.Add(viewMenu)
        MainMenuStrip = MainMenu
        StatusBar.Items.Add(StatusLabel)
        Controls.Add(StatusBar)
        Controls.Add(MainMenu)
    End Sub

    Private Sub ProcessConfiguration_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim wrk As CFGWorkspace
        Using selector As New UserProjectSelector
            selector.ShowDialog(Me)
            ' Cancel is checked before Get_Workspace, so a cancelled dialog leaves the current
            ' workspace as it was.
            If selector.Cancel Then Exit Sub
            wrk = selector.Get_Workspace()
        End Using
        If wrk Is Nothing Then
            MessageBox.Show("The chosen application is not registered. Add it in the Application Manager.", Text)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' -999 makes ProcessWorkspace start at the system level (0), and Nothing makes it start
        ' from the application's root configuration file.
        wrk.ProcessWorkspace(Nothing, -999, False)
        Cursor = Cursors.Default
        ' The workspace is stored even when processing found errors, so the other menu items can
        ' look at it.
        InterfaceControler.SetWorkspace(wrk, CFGEnums.WorkspaceType.Current)

        Dim errors As Integer = 0
        For Each ev As CFGEvent In wrk.CFGEvents
            ' Only error and critical events are counted; two cfgError events and one cfgCritical
            ' event give "3 errors".
            If ev.EType = CFGEnums.CFGEventType.cfgError OrElse ev.EType = CFGEnums.CFGEventType.cfgCritical Then errors += 1
        Next
        StatusLabel.Text = String.Format("{0}: {1} files, {2} variables, {3} errors", wrk.Description, wrk.Files.Count, wrk.Variables.Count, errors)
        ' Process_File adds every file it reads to Files, so an empty Files means the root file
        ' was missing. That critical event was added last, and since UIDs are positions from 1,
        ' index Count is that event.
        If wrk.Files.Count = 0 Then
            MessageBox.Show(CType(wrk.CFGEvents(wrk.CFGEvents.Count), CFGEvent).Description, Text)
        End If
    End Sub

    'The current workspace, or Nothing after telling the user there is none.
    Private Function CurrentWorkspace() As CFGWorkspace
        Dim wrk As CFGWorkspace = Nothing
        GetWorkspace(wrk, CFGEnums.WorkspaceType.Current)
        If wrk Is Nothing Then MessageBox.Show("No configuration has been processed yet.", Text)
        Return wrk
    End Function

    Private Sub SaveWorkspace_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim wrk As CFGWorkspace = CurrentWorkspace()
        If wrk Is Nothing Then Exit Sub
        Using dialog As New SaveFileDialog
            dialog.Filter = GetResourceString("TXT_ExtOpenWorkSpaceFilter")
            dialog.FileName = wrk.VertData.Name & "-" & wrk.VertData.User & "-" & wrk.VertData.Project
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            WorkspaceExport.SaveWorkspace(dialog.FileName, wrk)
        End Using
    End Sub

    Private Sub VariableDossier_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim wrk As CFGWorkspace = CurrentWorkspace()
        If wrk Is Nothing Then Exit Sub
        Dim name As String = Trim(InputBox("Variable name:", "Variable Dossier"))
        If name = Nothing Then Exit Sub
        ' Collection keys ignore case, so the dossier is opened with the stored name, not the name
        ' as typed.
        Dim variable As CFGVariable = wrk.Get_Variable(name)
        If variable Is Nothing Then
            MessageBox.Show("The workspace has no variable " & name & ".", Text)
            Exit Sub
        End If
        Dim dossier As New VariableDossier_old(CFGEnums.WorkspaceType.Current, variable.Name)
        ' With GroupWindowsInMainForm False, the dossier opens as a separate top-level window.
        If GroupWindowsInMainForm Then dossier.MdiParent = Me
        dossier.Show()
    End Sub

    Private Sub CompareWorkspaces_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim selector As New CompareSelector
        If GroupWindowsInMainForm Then selector.MdiParent = Me
        selector.Show()
    End Sub
End Class
