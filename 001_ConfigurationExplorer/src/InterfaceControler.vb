''' <summary>
''' What the windows share: the main window, the open windows and the workspaces they show.
''' </summary>
Public Module InterfaceControler
    Public MF As MainMDIForm
    ''' <summary>
    ''' True: the windows open as children of the main window.
    ''' </summary>
    Public GroupWindowsInMainForm As Boolean = True
    ''' <summary>
    ''' The workspaces by kind; Utilities.GetWorkspace reads them.
    ''' </summary>
    Public Workspaces As New Dictionary(Of CFGEnums.WorkspaceType, CFGWorkspace)
    Private OpenWindows As New List(Of Form)

    Public Sub AddForm(ByVal f As Form)
        If Not OpenWindows.Contains(f) Then OpenWindows.Add(f)
    End Sub

    Public Sub RemoveForm(ByVal f As Form)
        OpenWindows.Remove(f)
    End Sub

    ''' <summary>
    ''' Shows every open dossier again from its workspace as it now stands.
    ''' </summary>
    Public Sub RefreshOpenForms()
        For Each f As Form In OpenWindows.ToArray()
            If TypeOf f Is VariableDossier_old Then CType(f, VariableDossier_old).RefreshForm()
        Next
    End Sub

    Public Sub SetWorkspace(ByVal wrk As CFGWorkspace, ByVal type As CFGEnums.WorkspaceType)
        Workspaces(type) = wrk
    End Sub
End Module
