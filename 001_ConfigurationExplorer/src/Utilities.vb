''' <summary>
''' Shared helpers: resource strings, path pieces, file checks, level names, the variable
''' database and the workspaces the windows work on.
''' </summary>
Public Module Utilities

    Private ReadOnly LevelNames As String() = {"System", "Application", "Organization", "WorkSpace", "WorkSet"}

    Public Function GetResourceString(ByVal key As String) As String
        Return My.Resources.ResourceManager.GetString(key)
    End Function

    'Position of the last '\' or '/', or -1.
    Private Function LastSeparator(ByVal path As String) As Integer
        If path Is Nothing Then Return -1
        Return path.LastIndexOfAny(New Char() {"\"c, "/"c})
    End Function

    ''' <summary>
    ''' The part after the last folder separator: "C:\a\b.cfg" gives "b.cfg".
    ''' </summary>
    Public Function FilenameFromPath(ByVal path As String) As String
        If path Is Nothing Then Return ""
        Return path.Substring(LastSeparator(path) + 1)
    End Function

    ''' <summary>
    ''' The folder part with its trailing separator: "C:\a\b.cfg" gives "C:\a\"; "" when there is none.
    ''' </summary>
    Public Function NoFilenameFromPath(ByVal path As String) As String
        If path Is Nothing Then Return ""
        Return path.Substring(0, LastSeparator(path) + 1)
    End Function

    ''' <summary>
    ''' The path without the extension of its file: "C:\a\b.cfg" gives "C:\a\b".
    ''' </summary>
    Public Function NOExtFromPath(ByVal path As String) As String
        If path Is Nothing Then Return ""
        Dim dot As Integer = path.LastIndexOf("."c)
        If dot <= LastSeparator(path) Then Return path
        Return path.Substring(0, dot)
    End Function

    ''' <summary>
    ''' The extension of the file with its dot: "C:\a\b.cfg" gives ".cfg"; "" when there is none.
    ''' </summary>
    Public Function ExtFromPath(ByVal path As String) As String
        If path Is Nothing Then Return ""
        Dim dot As Integer = path.LastIndexOf("."c)
        If dot <= LastSeparator(path) Then Return ""
        Return path.Substring(dot)
    End Function

    ''' <summary>
    ''' True when the path, which may hold wildcards in its file part, names at least one file or
    ''' folder.
    ''' </summary>
    Public Function WildCardFilesExist(ByVal path As String) As Boolean
        Dim folder As String = NoFilenameFromPath(path)
        Dim pattern As String = FilenameFromPath(path)
        If folder = "" Then folder = "."
        If Not IO.Directory.Exists(folder) Then Return False
        If pattern = "" Then Return True
        Return IO.Directory.GetFiles(folder, pattern).Length > 0 OrElse IO.Directory.GetDirectories(folder, pattern).Length > 0
    End Function

    ''' <summary>
    ''' The encoding the file is written in: from its byte order mark, else ASCII when every byte is
    ''' below 128, else UTF-8.
    ''' </summary>
    Public Function CheckEncoding(ByVal path As String) As System.Text.Encoding
        Dim bytes As Byte() = IO.File.ReadAllBytes(path)
        If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then Return System.Text.Encoding.UTF8
        If bytes.Length >= 2 AndAlso bytes(0) = &HFF AndAlso bytes(1) = &HFE Then Return System.Text.Encoding.Unicode
        If bytes.Length >= 2 AndAlso bytes(0) = &HFE AndAlso bytes(1) = &HFF Then Return System.Text.Encoding.BigEndianUnicode
        For Each b As Byte In bytes
            If b >= 128 Then Return System.Text.Encoding.UTF8
        Next
        Return System.Text.Encoding.ASCII
    End Function

    Public Function IS64Bit() As Boolean
        Return Environment.Is64BitOperatingSystem
    End Function

    ''' <summary>
    ''' The program's folder, with its trailing separator.
    ''' </summary>
    Public Function GetExeFolder() As String
        Return WithSeparator(AppDomain.CurrentDomain.BaseDirectory)
    End Function

    Public Function WithSeparator(ByVal folder As String) As String
        If folder = Nothing Then Return folder
        If folder.EndsWith("\") OrElse folder.EndsWith("/") Then Return folder
        Return folder & IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' The name of a level, 0 to 4; "" for any other number.
    ''' </summary>
    Public Function GetLevelName(ByVal level As Integer) As String
        If level < 0 OrElse level > 4 Then Return ""
        Return LevelNames(level)
    End Function

    ''' <summary>
    ''' The name of a level with its number, as the dossier shows it.
    ''' </summary>
    Public Function GetLevelNameWithNumber(ByVal level As Integer) As String
        Return GetLevelName(level) & " (" & CStr(level) & ")"
    End Function

    'The row of variables.csv for a name, read once.
    Private Function GetEntry(ByVal name As String) As CFGEnums.DBEntry
        If VarDB.VariableDB Is Nothing Then VarDB.GetVariableDB()
        If name <> Nothing AndAlso VarDB.VariableDB.Contains(name) Then Return CType(VarDB.VariableDB(name), CFGEnums.DBEntry)
        Return New CFGEnums.DBEntry
    End Function

    Public Function GetVariableLongDescription(ByVal name As String) As String
        Return GetEntry(name).LongDesc
    End Function

    Public Function GetVariableCategory(ByVal name As String) As String
        Return GetEntry(name).Category
    End Function

    Public Function GetVariableApplication(ByVal name As String) As String
        Return GetEntry(name).App
    End Function

    ''' <summary>
    ''' The root configuration file of an application: config\main.cfg in its folder.
    ''' </summary>
    Public Function RootConfigFile(ByVal vert As CFGEnums.Vertical) As String
        Return IO.Path.Combine(IO.Path.Combine(vert.ExePath, "config"), "main.cfg")
    End Function

    ''' <summary>
    ''' The workspace folder an application is read from: Workspace in its folder, or
    ''' WorkspaceLocal with Local, or WorkspaceOOB with OOB.
    ''' </summary>
    Public Function WorkspaceFolder(ByVal vert As CFGEnums.Vertical) As String
        Dim name As String = "Workspace"
        If vert.LOCAL Then
            name = "WorkspaceLocal"
        ElseIf vert.OOB Then
            name = "WorkspaceOOB"
        End If
        Return IO.Path.Combine(vert.ExePath, name)
    End Function

    ''' <summary>
    ''' A workspace for the application, user and project chosen in the three boxes, not yet
    ''' processed; Nothing when the application is not registered. flag is not used.
    ''' </summary>
    Public Function GetWorkspace(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox, ByVal local As Boolean, ByVal oob As Boolean, ByVal flag As Boolean) As CFGWorkspace
        Dim path As String = Nothing
        Dim sv As CFGEnums.ShortVertical = TryCast(app.SelectedItem, CFGEnums.ShortVertical)
        If sv IsNot Nothing Then path = sv.ExePath
        Dim vert As CFGEnums.Vertical = CESettings.GetVert(app.Text.Trim, path)
        If vert.Name = Nothing Then Return Nothing
        vert.User = user.Text
        vert.Project = project.Text
        vert.LOCAL = local
        vert.OOB = oob
        Dim wrk As New CFGWorkspace
        wrk.VertData = vert
        Return wrk
    End Function

    ''' <summary>
    ''' The workspace registered for that type by InterfaceControler.SetWorkspace, or Nothing.
    ''' </summary>
    Public Sub GetWorkspace(ByRef wrk As CFGWorkspace, ByVal type As CFGEnums.WorkspaceType)
        If Not InterfaceControler.Workspaces.TryGetValue(type, wrk) Then wrk = Nothing
    End Sub
End Module
