''' <summary>
''' The lists WorkspaceSelector reads from an application's folders, and the workspace processed
''' from what it lists, over the stand-in applications in stubs/. The applications are
''' registered in memory only; the settings are not saved.
''' </summary>
Public Class SelectorTests
    Implements IDisposable

    ''' <summary>
    ''' The settings object is fetched by name through reflection and typed As Object, so its
    ''' indexer and Save below are late-bound calls.
    ''' </summary>
    Private ReadOnly Settings As Object = GetType(CESettings).Assembly.GetType("ConfigurationExplorer.My.MySettings").GetProperty("Default").GetValue(Nothing)
    ''' <summary>
    ''' Field initializers run before the constructor body, so this captures the stored application
    ''' list before the constructor replaces it; Dispose puts it back.
    ''' </summary>
    Private ReadOnly SavedApplications As String = Settings("Applications")
    ''' <summary>
    ''' These controls stand in for a form's boxes and are handed to the selector methods. xUnit
    ''' builds a new instance for each test, so no test sees another's selections.
    ''' </summary>
    Private ReadOnly App As New Windows.Forms.ComboBox, User As New Windows.Forms.ComboBox, Project As New Windows.Forms.ComboBox
    Private ReadOnly Connect As New Windows.Forms.CheckBox, OK As New Windows.Forms.Button
    Private ReadOnly Selector As New WorkspaceSelector
    ''' <summary>
    ''' This starts at the base directory; the constructor walks it up to the folder that contains
    ''' stubs.
    ''' </summary>
    Private ReadOnly stubs As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub New()
        ' TrimEnd drops any trailing separator so that GetDirectoryName returns the parent, for
        ' example "...\bin\Debug\" becomes "...\bin". A stubs folder must exist here or in some
        ' parent folder.
        While Not Directory.Exists(Path.Combine(stubs, "stubs"))
            stubs = Path.GetDirectoryName(stubs.TrimEnd(Path.DirectorySeparatorChar))
        End While
        stubs = Path.Combine(stubs, "stubs")
        ' Each entry is name|folder|flag, and entries are separated by vbLf. The flag is 1 only
        ' for SampleConnectApp, the one application whose Connect box the tests expect checked.
        ' NoFolder points at a folder that does not exist.
        Settings("Applications") = "SampleApp|" & Path.Combine(stubs, "SampleApp") & "|0" & vbLf &
            "SampleConnectApp|" & Path.Combine(stubs, "SampleConnectApp") & "|1" & vbLf &
            "NoFolder|" & Path.Combine(stubs, "NoSuchFolder") & "|0"
    End Sub

    ''' <summary>
    ''' Save writes every setting, including the Chosen values that the dialog test sets. Only
    ''' Applications is restored before that.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Settings("Applications") = SavedApplications
        Settings.Save()
    End Sub

    'Chooses the application as the selector's box does, then lists its users and projects.
    Private Sub Choose(ByVal name As String, Optional ByVal local As Boolean = False, Optional ByVal oob As Boolean = False)
        Selector.FillVerticalsCombo(App)
        ' If the name is not found, FindStringExact gives -1 and the box is left with no
        ' selection.
        App.SelectedIndex = App.FindStringExact(name)
        ' VerticalSelected must run first. It fills User and sets Connect, and UserSelected needs
        ' that Connect.Checked value and the chosen user.
        Selector.VerticalSelected(App, User, Connect, local, oob)
        Selector.UserSelected(App, User, Project, local, oob, Connect.Checked, OK)
    End Sub

    'A designer control of a form (Friend in the program's assembly).
    Private Shared Function Ctl(ByVal form As Object, ByVal name As String) As Object
        ' Returning Object lets callers use .Text, .Checked and .PerformClick through late
        ' binding.
        Return form.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>
    ''' The items are copied as strings so they can be compared with array literals.
    ''' </summary>
    Private Shared Function Items(ByVal box As Windows.Forms.ComboBox) As String()
        Dim list As New List(Of String)
        For Each x As Object In box.Items
            list.Add(x.ToString())
        Next
        Return list.ToArray()
    End Function

    <Fact>
    Public Sub V8iListsUsersAndProjectsOfTheFolderLocalAndOobChoose()
        Choose("SampleApp")
        Assert.False(Connect.Checked)
        Assert.IsType(Of CFGEnums.ShortVertical)(App.SelectedItem)
        Assert.Equal({"alice", "bob"}, Items(User))
        ' A NoProject entry always ends the project list, and the first project is preselected.
        Assert.Equal({"bridge", "tower", UserProjectSelector.NoProject}, Items(Project))
        Assert.Equal("bridge", Project.Text)
        Assert.True(OK.Enabled)

        ' The local and oob flags give each application different user and project lists.
        Choose("SampleApp", local:=True)
        Assert.Equal({"carol"}, Items(User))
        Assert.Equal({"harbor", UserProjectSelector.NoProject}, Items(Project))

        Choose("SampleApp", oob:=True)
        Assert.Equal({"demo"}, Items(User))
        Assert.Equal({"example", UserProjectSelector.NoProject}, Items(Project))
    End Sub

    <Fact>
    Public Sub ConnectListsWorkspacesAndTheWorksetsOfTheChosenOne()
        Choose("SampleConnectApp")
        Assert.True(Connect.Checked)
        ' For a Connect application, the User box lists workspaces and the Project box lists
        ' worksets, each ending with its "No..." entry.
        Assert.Equal({"Civil", "Plant", UserProjectSelector.NoWorkspace}, Items(User))
        Assert.Equal({"Rail", "Road", UserProjectSelector.NoWorkset}, Items(Project))

        ' Setting Text does not refresh the projects, so UserSelected is called again by hand.
        User.Text = "Plant"
        Selector.UserSelected(App, User, Project, False, False, Connect.Checked, OK)
        Assert.Equal({"Pumps", UserProjectSelector.NoWorkset}, Items(Project))
        Assert.Equal("Pumps", Project.Text)

        User.Text = UserProjectSelector.NoWorkspace
        Selector.UserSelected(App, User, Project, False, False, Connect.Checked, OK)
        Assert.Equal({UserProjectSelector.NoWorkset}, Items(Project))
    End Sub

    <Fact>
    Public Sub MissingFolderOrRemovedApplicationLeavesNothingToChoose()
        ' When the folder is missing there are no users, but NoProject is still offered.
        Choose("NoFolder")
        Assert.Empty(Items(User))
        Assert.Equal({UserProjectSelector.NoProject}, Items(Project))

        Choose("SampleApp")
        ' The App box still shows SampleApp, but the settings no longer hold it. Both lists come
        ' out empty, OK is disabled, and no workspace is built.
        Settings("Applications") = ""
        Selector.VerticalSelected(App, User, Connect, False, False)
        Selector.UserSelected(App, User, Project, False, False, Connect.Checked, OK)
        Assert.Empty(Items(User))
        Assert.Empty(Items(Project))
        Assert.False(OK.Enabled)
        Assert.Null(Utilities.GetWorkspace(App, User, Project, False, False, False))
    End Sub

    <Fact>
    Public Sub ProcessWorkspaceGivesTheChosenUsersAndProjectsValues()
        Choose("SampleApp")
        User.SelectedIndex = User.FindStringExact("bob")
        Project.SelectedIndex = Project.FindStringExact("tower")
        Dim wrk As CFGWorkspace = Utilities.GetWorkspace(App, User, Project, False, False, False)
        wrk.ProcessWorkspace(Nothing, -999, False)
        Assert.Equal("bob", wrk.Get_Variable("APP_USERNAME").Value)
        ' The level is checked as a plain value; the test only pins it to 4.
        Assert.Equal(4, wrk.Get_Variable("APP_USERNAME").Level)
        Assert.Equal("tower", wrk.Get_Variable("APP_PROJECTNAME").Value)
        ' FinalExpansion is the fully expanded value, here "tower" and "bob" joined by a hyphen.
        Assert.Equal("tower-bob", wrk.Get_Variable("APP_USERPREF").FinalExpansion)
        ' An event that fails the test reports its Description as the failure message.
        For Each ev As CFGEvent In wrk.CFGEvents
            Assert.True(ev.EType <> CFGEnums.CFGEventType.cfgError AndAlso ev.EType <> CFGEnums.CFGEventType.cfgCritical, ev.Description)
        Next

        Choose("SampleConnectApp")
        User.SelectedIndex = User.FindStringExact("Civil")
        Project.SelectedIndex = Project.FindStringExact("Road")
        wrk = Utilities.GetWorkspace(App, User, Project, False, False, False)
        wrk.ProcessWorkspace(Nothing, -999, False)
        Assert.Equal("Civil", wrk.Get_Variable("APP_WORKSPACENAME").Value)
        Assert.Equal("Road", wrk.Get_Variable("APP_WORKSETNAME").Value)
    End Sub

    <Fact>
    Public Sub DialogsOpenOnTheSavedChoiceAndTheirBoxesReloadTheLists()
        Dim main As New MainMDIForm
        ' These saved choices are what the dialog is expected to open on.
        Settings("ChosenVertical") = "SampleApp" : Settings("ChosenVerticalPath") = Path.Combine(stubs, "SampleApp")
        Settings("ChosenUser") = "bob" : Settings("Chosen_LOCAL") = False : Settings("Chosen_OOB") = False
        Using selector As New UserProjectSelector
            selector.Show()
            ' DoEvents handles pending messages, so any work queued when the form is shown has
            ' finished before the boxes are read.
            Windows.Forms.Application.DoEvents()
            Assert.Equal("bob", Ctl(selector, "cmbUser").Text)
            ' Checking the box reloads the users by itself; no selector method is called here.
            Ctl(selector, "chkLocal").Checked = True
            Assert.Equal({"carol"}, Items(Ctl(selector, "cmbUser")))
        End Using

        ' The WRK1_ keys give the first side of the compare dialog.
        Settings("WRK1_ChosenVertical") = "SampleApp" : Settings("WRK1_ChosenUser") = "bob" : Settings("WRK1_ChosenProject") = "tower"
        Using compare As New CompareSelector
            compare.Show()
            Windows.Forms.Application.DoEvents()
            Assert.Equal({"SampleApp", "bob", "tower"}, {Ctl(compare, "cmb_APP1").Text, Ctl(compare, "cmb_User1").Text, Ctl(compare, "cmb_Proj1").Text})
            Assert.Equal({"alice", "bob"}, Items(Ctl(compare, "cmb_User1")))
        End Using
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ApplicationManagerAddsAndRemovesWhatTheSelectorLists()
        Using wizard As New AppWizard
            wizard.Show()
            Dim folder As String = Path.Combine(stubs, "SampleConnectApp")
            Ctl(wizard, "txtName").Text = "Added"
            Ctl(wizard, "txtFolder").Text = folder
            Ctl(wizard, "chkConnect").Checked = True
            ' The click updates the stored settings, which GetVerts reads back.
            Ctl(wizard, "btnAdd").PerformClick()
            Dim added As CFGEnums.Vertical = CESettings.GetVerts().Find(Function(v) v.Name = "Added")
            Assert.Equal(folder, added.ExePath)
            Assert.True(added.CONNECT)
            Choose("Added")
            Assert.True(Connect.Checked)
            Assert.Equal({"Civil", "Plant", UserProjectSelector.NoWorkspace}, Items(User))

            'An empty name gives a message (closed here as soon as it shows) and adds nothing.
            Dim closer As New Windows.Forms.Timer With {.Interval = 200}
            ' On each tick, the handler closes the first open form that is not the wizard, and at
            ' most one per tick.
            AddHandler closer.Tick, Sub()
                                        For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                            If f IsNot wizard Then f.Close() : Exit For
                                        Next
                                    End Sub
            ' The timer is started before the click because the click blocks until the message is
            ' closed.
            closer.Start()
            Ctl(wizard, "txtName").Text = " "
            Ctl(wizard, "txtFolder").Text = folder
            Ctl(wizard, "btnAdd").PerformClick()
            closer.Dispose()
            ' The count of 4 is the three entries from the constructor plus "Added", so the blank
            ' name added nothing.
            Assert.Equal(4, CESettings.GetVerts().Count)

            ' Item 3 is the fourth listed application, "Added".
            Ctl(wizard, "lvApps").Items(3).Selected = True
            Ctl(wizard, "btnRemove").PerformClick()
            ' Removing it leaves the three original entries in their original order.
            Assert.Equal({"SampleApp", "SampleConnectApp", "NoFolder"}, CESettings.GetVerts().ConvertAll(Function(v) v.Name).ToArray())
        End Using
    End Sub
End Class
