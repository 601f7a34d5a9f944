''' <summary>
''' A dialog for choosing an application, a user or workspace and a project or workset, which hands
''' list filling to a WorkspaceSelector and keeps the choices in My.Settings between runs. Load
''' restores the two checkboxes, then Shown calls UpdateVerticals, which fills the combos from saved
''' settings or from the selector's input vertical. After that, each change flows downward:
''' application to Update_Selection, user to Update_User, project to ProjectSelected. The Current
''' fields hold the last applied text so that handlers skip events that change nothing.
''' Update_Enabled mutes the checkbox handlers while code sets the boxes, and FormClosing saves
''' every choice.
''' </summary>
Public Class UserProjectSelector
    ''' <summary>
    ''' The last application, user and project text that was acted on. Each SelectedIndexChanged
    ''' handler compares the combo text with these and does nothing when they match.
    ''' </summary>
    Private CurrentVertical As String
    Private CurrentUser As String
    Private CurrentProj As String
    ''' <summary>
    ''' Gates the three checkbox handlers. The parameterless constructor leaves it False until
    ''' UpdateVerticals ends, while the vertical constructor sets it True at once.
    ''' </summary>
    Private Update_Enabled As Boolean
    Public Const NoProject As String = "No Project"
    Public Const NoWorkset As String = "No Workset"
    Public Const NoWorkspace As String = "No Workspace"
    ''' <summary>
    ''' Stays True unless OK is pressed, so callers can read it after the dialog closes.
    ''' </summary>
    Public Cancel As Boolean
    Public Selector As WorkspaceSelector

    Public Sub New()
        InitializeComponent()
        ' Starting as True means that closing by the window's close box counts as a cancel.
        Me.Cancel = True
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Selector = New WorkspaceSelector
    End Sub
    Public Sub New(ByRef vert As CFGEnums.Vertical)
        InitializeComponent()
        Me.Cancel = True
        Me.Cursor = Cursors.WaitCursor
        ' The selector keeps this vertical, and UpdateVerticals reads it back through
        ' InputVertical.
        Me.Selector = New WorkspaceSelector(vert)
        Me.Update_Enabled = True
    End Sub

    Private Sub UserProjectSelector_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        UpdateVerticals()
    End Sub

    Private Sub UpdateVerticals()
        InterfaceControler.MF.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim vPath As String
        Dim vert As CFGEnums.Vertical

        cmbUser.Text = My.Settings.ChosenUser
        cmbProject.Text = My.Settings.ChosenProject

        vPath = My.Settings.ChosenVerticalPath
        With Me.Selector
            ' A vertical passed to the constructor overrides the user and project restored from
            ' settings. Update_Enabled is off while the boxes are set, so their handlers do not
            ' reload the lists halfway through.
            If .InputVertical.Name <> Nothing Then
                ' found a user defined Vertical
                Update_Enabled = False
                cmbApplication.Text = .InputVertical.Name
                cmbUser.Text = .InputVertical.User
                cmbProject.Text = .InputVertical.Project
                chkLocal.Checked = .InputVertical.LOCAL
                chkOOB.Checked = .InputVertical.OOB
                Update_Enabled = True
            End If
        End With

        ' Make sure user selected application exists
        vert = CESettings.GetVert(Me.cmbApplication.Text.Trim, vPath)
        ' If the trimmed application name is not found under the saved path, every field is
        ' cleared, and the branch below then initialises all the combos from scratch.
        If vert.Name = Nothing Then
            Update_Enabled = False
            cmbApplication.Text = Nothing
            cmbUser.Text = Nothing
            cmbProject.Text = Nothing
            chkLocal.Checked = False
            chkOOB.Checked = False
            Update_Enabled = True
        End If

        ' Taking the snapshot before the lists are refilled lets selection events raised during
        ' filling compare equal and skip a reload, unless the text really changes.
        Me.CurrentVertical = cmbApplication.Text
        Me.CurrentUser = cmbUser.Text
        Me.CurrentProj = cmbProject.Text

        Application.DoEvents()

        cmbApplication.Items.Clear()

        ' With no application, InitializeCombos fills all three combos itself. Otherwise the
        ' cascade runs in order: the application list, then the users for that application, then a
        ' check on the user, then the projects for that user.
        If Me.cmbApplication.Text = Nothing Then
            Me.Selector.InitializeCombos(Me.cmbApplication, Me.cmbUser, Me.cmbProject)
        Else
            ' there MUST be at least on user and project for every vertical
            ' name. Therefore if the datasets which list the projects and users
            ' by vertical name are not present, then we need to force a dataserver
            ' update. Probably forcing a model server update might be the simplest way.
            Me.Cursor = Cursors.WaitCursor
            With Me.Selector
                .FillVerticalsCombo(Me.cmbApplication)
                .VerticalSelected(Me.cmbApplication.Text, vPath, Me.cmbUser, Me.chkConnect, Me.chkLocal.Checked, Me.chkOOB.Checked)
                ' Runs after the user list is filled and before UserSelected, so the projects are
                ' loaded for a user that exists in the list.
                ValidateSelectedUser()
                .UserSelected(Me.cmbApplication, Me.cmbUser, Me.cmbProject, Me.chkLocal.Checked, Me.chkOOB.Checked, Me.chkConnect.Checked, Me.btnOK)
                ' UserSelected may change the project text, so the snapshot is taken again.
                Me.CurrentProj = Me.cmbProject.Text
                Me.Cursor = Cursors.Default

            End With
        End If
        ' The lists are filled, so from here on the checkboxes reload them.
        Update_Enabled = True

        InterfaceControler.MF.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ValidateSelectedUser()
        Dim user As String

        ' Returns as soon as the text matches an item. Otherwise the first item is used, or an
        ' empty string when the list is empty. For example, with items "a" and "b" and text "c",
        ' the user becomes "a".
        For Each user In Me.cmbUser.Items
            If Me.cmbUser.Text = user Then
                Return
            End If
        Next

        If Me.cmbUser.Items.Count > 0 Then
            Me.CurrentUser = Me.cmbUser.Items(0)
        Else
            Me.CurrentUser = String.Empty
        End If
        Me.cmbUser.Text = Me.CurrentUser
    End Sub

    Private Sub UserProjectSelector_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing runs after OK, after Cancel and after the close box, so the choices are
        ' saved whichever way the dialog ends.
        My.Settings.PS_StartPos = Me.StartPosition
        My.Settings.PS_Location = Me.Location
        My.Settings.Chosen_LOCAL = chkLocal.Checked
        My.Settings.Chosen_OOB = chkOOB.Checked
        My.Settings.ChosenUser = Me.cmbUser.Text
        My.Settings.ChosenProject = Me.cmbProject.Text
        ' When no item is selected the cast yields Nothing, and the saved path from before is
        ' kept.
        Dim sv = DirectCast(Me.cmbApplication.SelectedItem, CFGEnums.ShortVertical)
        If sv IsNot Nothing Then My.Settings.ChosenVerticalPath = sv.ExePath

        My.Settings.Save()

    End Sub


    Public Function Get_Workspace() As CFGWorkspace

        ' Built from whatever the combos and checkboxes show at the moment of the call.
        Return Utilities.GetWorkspace(Me.cmbApplication, Me.cmbUser, Me.cmbProject, Me.chkLocal.Checked, Me.chkOOB.Checked, False)

    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK pressed, we made it, the Vertical properties are complete
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Cancel = False
        Application.DoEvents()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel dialog
        Me.Cancel = True
        Application.DoEvents()
        Me.Close()
    End Sub

    Private Sub cmbApplication_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbApplication.SelectedIndexChanged
        ' Reloads only when the text differs from the last applied application, so a repeated
        ' selection of the same item does nothing.
        If Me.CurrentVertical <> Me.cmbApplication.Text Then
            Application.DoEvents()
            Update_Selection()
            Application.DoEvents()
        End If
    End Sub
    Private Sub Update_Selection()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        With Me.Selector
            ' This overload takes the combo itself rather than the name and path used in
            ' UpdateVerticals.
            .VerticalSelected(Me.cmbApplication, Me.cmbUser, Me.chkConnect, Me.chkLocal.Checked, Me.chkOOB.Checked)
            Me.CurrentVertical = Me.cmbApplication.Text
            ' After an application change the first user is picked, and Update_User then loads
            ' that user's projects.
            If Me.cmbUser.Items.Count > 0 Then Me.cmbUser.Text = Me.cmbUser.Items(0).ToString

            Me.Cursor = Cursors.Default
            Application.DoEvents()
            Update_User()
        End With
    End Sub

    Private Sub cmbUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUser.SelectedIndexChanged
        If Me.CurrentUser <> Me.cmbUser.Text Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Update_User()
            Me.Cursor = Cursors.Default
            Application.DoEvents()

        End If

    End Sub

    Private Sub Update_User()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        With Me.Selector
            ' The OK button is passed in, so UserSelected can act on it along with filling the
            ' project combo.
            .UserSelected(Me.cmbApplication, Me.cmbUser, Me.cmbProject, Me.chkLocal.Checked, Me.chkOOB.Checked, Me.chkConnect.Checked, Me.btnOK)
            Me.CurrentUser = Me.cmbUser.Text
            Me.CurrentProj = Me.cmbProject.Text
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End With

    End Sub

    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged
        ' CurrentProj is set before ProjectSelected, so an event raised again for the same text is
        ' skipped.
        If Me.cmbProject.Text <> Me.CurrentProj Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.CurrentProj = Me.cmbProject.Text
            With Me.Selector
                .ProjectSelected(Me.cmbApplication, Me.cmbUser, Me.cmbProject, Me.chkLocal.Checked, Me.chkOOB.Checked, Me.chkConnect.Checked)
            End With
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End If

    End Sub

    Private Sub UserProjectSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs before Shown, so the boxes are already restored when UpdateVerticals reads
        ' them.
        Me.chkLocal.Checked = My.Settings.Chosen_LOCAL
        Application.DoEvents()
        Me.chkOOB.Checked = My.Settings.Chosen_OOB
    End Sub

    Private Sub chkLocal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocal.CheckedChanged
        If Not Me.Update_Enabled Then Return
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Local and OOB exclude each other. Clearing OOB here raises its own handler, which also
        ' runs Update_Selection, before this handler does.
        If Me.chkLocal.Checked = True Then
            Me.chkOOB.Checked = False
        End If
        Update_Selection()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub chkOOB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOOB.CheckedChanged
        If Not Me.Update_Enabled Then Return
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        If Me.chkOOB.Checked = True Then
            Me.chkLocal.Checked = False
        End If
        Update_Selection()
        Me.Cursor = Cursors.Default

    End Sub

#Region "CONNECT"
    Private Sub OpenAppMgrToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenAppMgrToolStripButton.Click
        Dim wizard = New AppWizard
        ' The wizard gets an MDI parent only when windows are grouped in the main form.
        If InterfaceControler.GroupWindowsInMainForm Then wizard.MdiParent = Me.Parent
        wizard.ShowDialog()
        ' The lists are rebuilt from settings and the selector after the wizard closes.
        UpdateVerticals()
    End Sub


    Private Sub chkConnect_CheckedChanged(sender As Object, e As EventArgs) Handles chkConnect.CheckedChanged
        ' The labels follow the box even while updates are off, so an application chosen before the
        ' dialog opened shows its own terms.
        If Me.chkConnect.Checked Then
            Me.Label2.Text = "Workset:"
            Me.Label1.Text = "Workspace:"
            Me.LabelConnect.Text = "CONNECT App"
        Else
            Me.Label2.Text = "Project:"
            Me.Label1.Text = "User:"
            Me.LabelConnect.Text = "V8i App"
        End If
        ' The labels are already updated, so only the list reload depends on the flag.
        If Not Me.Update_Enabled Then Return
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Update_Selection()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' No return type is declared, so the checkbox's Boolean comes back typed as Object.
    ''' </summary>
    Public Function GetCONNECT()
        Return Me.chkConnect.Checked
    End Function
#End Region
End Class
