''' <summary>
''' Fills the application, user and project boxes of the selectors. The applications are the ones
''' registered in the Application Manager (CESettings); the other lists are read from the chosen
''' application's workspace folder (Utilities.WorkspaceFolder, which Local and OOB choose): users
''' (Users\*.ucf) and projects (Projects\*.pcf) for a V8i application, workspaces
''' (WorkSpaces\*.cfg) and worksets (WorkSpaces\workspace\WorkSets\*.cfg) for a CONNECT one.
''' </summary>
Public Class WorkspaceSelector
    Public InputVertical As CFGEnums.Vertical

    Public Sub New()
    End Sub

    Public Sub New(ByRef vert As CFGEnums.Vertical)
        InputVertical = vert
    End Sub

    ''' <summary>
    ''' No application chosen yet: lists the applications, empties the user and project boxes and
    ''' chooses the first application, whose SelectedIndexChanged handler then fills the others.
    ''' </summary>
    Public Sub InitializeCombos(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox)
        Fill(user, New List(Of String))
        Fill(project, New List(Of String))
        FillVerticalsCombo(app)
        If app.Items.Count > 0 AndAlso app.SelectedIndex < 0 Then app.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Lists the registered applications as ShortVertical items and chooses again the one the
    ''' box named, so SelectedItem carries its folder.
    ''' </summary>
    Public Sub FillVerticalsCombo(ByVal app As ComboBox)
        Dim keep As String = app.Text.Trim
        app.Items.Clear()
        For Each v As CFGEnums.Vertical In CESettings.GetVerts()
            app.Items.Add(New CFGEnums.ShortVertical(v.Name, v.ExePath))
        Next
        Dim i As Integer = app.FindStringExact(keep)
        If keep <> Nothing AndAlso i >= 0 Then app.SelectedIndex = i
    End Sub

    ''' <summary>
    ''' Lists the users (workspaces for a CONNECT application) of the named application, and sets
    ''' connect from the application's CONNECT flag.
    ''' </summary>
    Public Sub VerticalSelected(ByVal name As String, ByVal path As String, ByVal user As ComboBox, ByVal connect As CheckBox, ByVal local As Boolean, ByVal oob As Boolean)
        Dim vert As CFGEnums.Vertical = CESettings.GetVert(name, path)
        Dim names As New List(Of String)
        If vert.Name <> Nothing Then
            connect.Checked = vert.CONNECT
            vert.LOCAL = local
            vert.OOB = oob
            Dim ws As String = Utilities.WorkspaceFolder(vert)
            If vert.CONNECT Then
                names = ListNames(IO.Path.Combine(ws, "WorkSpaces"), "*.cfg")
                names.Add(UserProjectSelector.NoWorkspace)
            Else
                names = ListNames(IO.Path.Combine(ws, "Users"), "*.ucf")
            End If
        End If
        Fill(user, names)
    End Sub

    Public Sub VerticalSelected(ByVal app As ComboBox, ByVal user As ComboBox, ByVal connect As CheckBox, ByVal local As Boolean, ByVal oob As Boolean)
        VerticalSelected(app.Text.Trim, PathOf(app), user, connect, local, oob)
    End Sub

    ''' <summary>
    ''' Lists the projects (worksets of the chosen workspace when connect) with NoProject
    ''' (NoWorkset) last, and enables okButton, when given, once a project is chosen.
    ''' </summary>
    Public Sub UserSelected(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox, ByVal local As Boolean, ByVal oob As Boolean, ByVal connect As Boolean, ByVal okButton As Button)
        Dim vert As CFGEnums.Vertical = CESettings.GetVert(app.Text.Trim, PathOf(app))
        Dim names As New List(Of String)
        If vert.Name <> Nothing Then
            vert.LOCAL = local
            vert.OOB = oob
            Dim ws As String = Utilities.WorkspaceFolder(vert)
            If connect Then
                If user.Text <> Nothing AndAlso user.Text <> UserProjectSelector.NoWorkspace Then
                    names = ListNames(IO.Path.Combine(IO.Path.Combine(IO.Path.Combine(ws, "WorkSpaces"), user.Text), "WorkSets"), "*.cfg")
                End If
                names.Add(UserProjectSelector.NoWorkset)
            Else
                names = ListNames(IO.Path.Combine(ws, "Projects"), "*.pcf")
                names.Add(UserProjectSelector.NoProject)
            End If
        End If
        Fill(project, names)
        If okButton IsNot Nothing Then okButton.Enabled = project.Text <> Nothing
    End Sub

    ''' <summary>
    ''' A project is chosen from the list; no list depends on it, so there is nothing to fill.
    ''' </summary>
    Public Sub ProjectSelected(ByVal app As ComboBox, ByVal user As ComboBox, ByVal project As ComboBox, ByVal local As Boolean, ByVal oob As Boolean, ByVal connect As Boolean)
    End Sub

    'The folder of the chosen application item, or Nothing.
    Private Shared Function PathOf(ByVal app As ComboBox) As String
        Dim sv As CFGEnums.ShortVertical = TryCast(app.SelectedItem, CFGEnums.ShortVertical)
        If sv Is Nothing Then Return Nothing
        Return sv.ExePath
    End Function

    ''' <summary>
    ''' The sorted names without extension of the files matching pattern in folder; none when the
    ''' folder is missing.
    ''' </summary>
    Private Shared Function ListNames(ByVal folder As String, ByVal pattern As String) As List(Of String)
        Dim names As New List(Of String)
        If Not IO.Directory.Exists(folder) Then Return names
        For Each f As String In IO.Directory.GetFiles(folder, pattern)
            names.Add(IO.Path.GetFileNameWithoutExtension(f))
        Next
        names.Sort(StringComparer.OrdinalIgnoreCase)
        Return names
    End Function

    ''' <summary>
    ''' Refills the box; its text stays chosen when it is in the list, else the first name is
    ''' chosen (a box that sorts may show it elsewhere), else the box is emptied.
    ''' </summary>
    Private Shared Sub Fill(ByVal box As ComboBox, ByVal names As List(Of String))
        Dim keep As String = box.Text
        box.Items.Clear()
        For Each n As String In names
            box.Items.Add(n)
        Next
        Dim i As Integer = If(keep = Nothing, -1, box.FindStringExact(keep))
        If i < 0 AndAlso names.Count > 0 Then i = box.FindStringExact(names(0))
        If i >= 0 Then
            box.SelectedIndex = i
        Else
            box.Text = ""
        End If
    End Sub
End Class
