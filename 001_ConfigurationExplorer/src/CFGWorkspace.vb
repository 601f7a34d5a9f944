''' <summary>
''' A processed configuration: its variables, the events of processing and the files read.
''' </summary>
<Serializable()>
Public Class CFGWorkspace
    ''' <summary>
    ''' Keyed by name; Collection keys ignore case.
    ''' </summary>
    Public Variables As New Collection
    ''' <summary>
    ''' Keyed by UID, which is also the position (from 1).
    ''' </summary>
    Public CFGEvents As New Collection
    Public Files As New ArrayList
    Public AbortProcessing As Boolean
    Public VertData As CFGEnums.Vertical
    Public IsFromFile As Boolean

    ''' <summary>
    ''' Application, user and project, for window titles.
    ''' </summary>
    Public ReadOnly Property Description() As String
        Get
            Dim s As String = VertData.Name & " / " & VertData.User & " / " & VertData.Project
            If IsFromFile Then s = s & " (" & Utilities.GetResourceString("TXT_LoadFromWorkspaceFile") & ")"
            Return s
        End Get
    End Property

    Public Function Get_Variable(ByVal name As String) As CFGVariable
        If name = Nothing Then Return Nothing
        If Variables.Contains(name) Then Return CType(Variables(name), CFGVariable)
        Return Nothing
    End Function

    ''' <summary>
    ''' Records an event. With no variable given, name is looked up instead. The event keeps the
    ''' level of file and the variable's value and expansion as they are now.
    ''' </summary>
    Public Sub AddEvent(ByVal type As CFGEnums.CFGEventType, ByVal text As String, ByVal line As CFGLine, ByVal file As CFGFile,
                        Optional ByVal variable As CFGVariable = Nothing, Optional ByVal name As String = Nothing)
        Dim ev As New CFGEvent
        ev.UID = CFGEvents.Count + 1
        ev.EType = type
        ev.Description = text
        ev.ParentLine = line
        ev.ParentFile = file
        If variable Is Nothing Then variable = Get_Variable(name)
        ev.Variable = variable
        ev.Level = If(file Is Nothing, -999, file.CurrentLevel)
        If variable IsNot Nothing Then
            ev.VarValue = variable.Value
            ev.VarExpansion = variable.Expand(If(ev.Level < 0, 4, ev.Level))
        End If
        CFGEvents.Add(ev, CStr(ev.UID))
    End Sub

    ''' <summary>
    ''' Reads one file into this workspace. level -999 keeps the including file's level (0 for
    ''' the first file).
    ''' </summary>
    Public Function Process_File(ByVal path As String, ByVal parent As CFGFile, ByVal level As Integer) As CFGFile
        Dim f As New CFGFile(Me)
        f.FilePath = path
        f.ParentFile = parent
        If parent IsNot Nothing Then
            parent.Child_Files.Add(f)
            f.Depth = parent.Depth + 1
        End If
        If level = -999 Then
            f.CurrentLevel = If(parent Is Nothing, 0, parent.CurrentLevel)
        Else
            f.CurrentLevel = level
        End If
        Files.Add(f)
        f.ProcessFile()
        Return f
    End Function

    ''' <summary>
    ''' Processes the chosen application from first (Nothing: its root configuration file) at
    ''' level (-999: the system level), the way the application starts: the application folder, its
    ''' workspace folder and the chosen user and project (workspace and workset for a CONNECT
    ''' application) are known to the files as variables. flag is not used.
    ''' </summary>
    Public Sub ProcessWorkspace(ByVal first As String, ByVal level As Integer, ByVal flag As Boolean)
        Variables = New Collection
        CFGEvents = New Collection
        Files = New ArrayList
        AbortProcessing = False
        If level = -999 Then level = 0

        Define("_APP_ROOT", Utilities.WithSeparator(VertData.ExePath))
        Define("_APP_WORKSPACEROOT", Utilities.WithSeparator(Utilities.WorkspaceFolder(VertData)))
        If VertData.CONNECT Then
            Define("_APP_CONNECT", "1")
            If VertData.User <> UserProjectSelector.NoWorkspace Then Define("_APP_WORKSPACE", VertData.User)
            If VertData.Project <> UserProjectSelector.NoWorkset Then Define("_APP_WORKSET", VertData.Project)
        Else
            Define("_APP_USER", VertData.User)
            If VertData.Project <> UserProjectSelector.NoProject Then Define("_APP_PROJECT", VertData.Project)
        End If

        If first Is Nothing Then first = Utilities.RootConfigFile(VertData)
        If Not IO.File.Exists(first) Then
            AddEvent(CFGEnums.CFGEventType.cfgCritical, Utilities.GetResourceString("TXT_ErrCannotResolvePathInclude") & first, Nothing, Nothing)
            Exit Sub
        End If
        Process_File(first, Nothing, level)
    End Sub

    'A variable the workspace itself defines at the system level.
    Private Sub Define(ByVal name As String, ByVal value As String)
        If value = Nothing Then Exit Sub
        Dim v As New CFGVariable(Me)
        v.Name = name
        v.SetValue(value, 0)
        v.Level = 0
        v.IsDefined = True
        Variables.Add(v, name)
        AddEvent(CFGEnums.CFGEventType.cfgVardef, Utilities.GetResourceString("TXT_MsgVariableCreated"), Nothing, Nothing, v)
    End Sub
End Class
