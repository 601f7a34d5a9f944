''' <summary>
''' A dialog for choosing two workspaces and opening a comparison window on them. Each side is built
''' either from application, user and project combo boxes or from a file path. Shown fills the
''' combos through two WorkspaceSelector objects, one per side, and combo and checkbox events
''' forward later changes to the matching selector. ignore_update is set True in New and stays True
''' until Shown, so the radio and combo handlers do nothing while the form is being set up. OK
''' builds wrk1 and wrk2, registers them with InterfaceControler as Compare1 and Compare2, shows a
''' VariableCompare window and closes the dialog.
''' </summary>
Public Class CompareSelector
    ''' <summary>
    ''' Starts True in New and is set False only after OK has opened the compare window, so closing
    ''' by Button3, closing the window, or any early exit from OK leaves it True.
    ''' </summary>
    Public cancel As Boolean
    ''' <summary>
    ''' Filled by OK_Button_Click; each stays Nothing or keeps its earlier value until OK reaches
    ''' the matching side.
    ''' </summary>
    Public wrk1, wrk2 As CFGWorkspace
    ''' <summary>
    ''' Unlike OK, this passes False for both checkbox flags and never calls ProcessWorkspace. In
    ''' file mode it returns whatever v holds after LoadWorkspace, which is Nothing unless that call
    ''' assigns it.
    ''' </summary>
    Public Function Get_Workspace1() As CFGWorkspace
        Dim v As CFGWorkspace
        If RadioButton1.Checked = True Then
            v = Utilities.GetWorkspace(cmb_APP1, cmb_User1, cmb_Proj1, False, False, False)
        Else
            v = Nothing
            WorkspaceExport.LoadWorkspace(Me.TextBox1.Text, v, False)
        End If
        Get_Workspace1 = v
    End Function
    ''' <summary>
    ''' Same as Get_Workspace1 for the second side, chosen by RadioButton3 with the path in
    ''' TextBox2.
    ''' </summary>
    Public Function Get_Workspace2() As CFGWorkspace
        Dim v As CFGWorkspace
        If RadioButton3.Checked = True Then
            v = Utilities.GetWorkspace(cmb_APP2, cmb_User2, cmb_Proj2, False, False, False)
        Else
            v = Nothing
            WorkspaceExport.LoadWorkspace(Me.TextBox2.Text, v, False)
        End If
        Get_Workspace2 = v
    End Function

    ''' <summary>
    ''' While True, the radio, application, user and project handlers and Update_Enabled return at
    ''' once. The checkbox handlers do not check it.
    ''' </summary>
    Private ignore_update As Boolean
    ''' <summary>
    ''' Selector1 serves the controls ending in 1 (with chkConnect), and Selector2 serves those
    ''' ending in 2 (with chkConnect2).
    ''' </summary>
    Private Selector1, Selector2 As WorkspaceSelector
    ''' <summary>
    ''' Only RadioButton1 and RadioButton4 have handlers, but Update_Enabled reads all four buttons,
    ''' so either event refreshes both sides.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If ignore_update = True Then Exit Sub
        Update_Enabled()
    End Sub
    ''' <summary>
    ''' On each side, combo mode enables the three combos, and file mode enables the path box and
    ''' its browse button.
    ''' </summary>
    Private Sub Update_Enabled()
        If ignore_update = True Then Exit Sub
        Me.cmb_User1.Enabled = Me.RadioButton1.Checked
        Me.cmb_Proj1.Enabled = Me.RadioButton1.Checked
        Me.cmb_APP1.Enabled = Me.RadioButton1.Checked
        Me.TextBox1.Enabled = Me.RadioButton2.Checked
        Me.Button1.Enabled = Me.RadioButton2.Checked
        Me.cmb_APP2.Enabled = Me.RadioButton3.Checked
        Me.cmb_Proj2.Enabled = Me.RadioButton3.Checked
        Me.cmb_User2.Enabled = Me.RadioButton3.Checked
        Me.TextBox2.Enabled = Me.RadioButton4.Checked
        Me.Button2.Enabled = Me.RadioButton4.Checked
    End Sub
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If ignore_update = True Then Exit Sub
        Update_Enabled()
    End Sub
    ''' <summary>
    ''' Last application text handled, so a SelectedIndexChanged that leaves the text the same does
    ''' not reload the user list.
    ''' </summary>
    Private App1value As String
    Private Sub cmb_APP1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_APP1.SelectedIndexChanged
        If ignore_update = True Then Exit Sub
        If cmb_APP1.Text = App1value Then Exit Sub
        Cursor = Cursors.WaitCursor
        App1value = cmb_APP1.Text
        ' The cached text is updated before this call, so an event raised again with the same text
        ' during the call is skipped.
        Selector1.VerticalSelected(cmb_APP1, cmb_User1, chkConnect, CheckBox1.Checked, CheckBox2.Checked)
        Cursor = Cursors.Default
    End Sub
    Private App2value As String
    Private Sub cmb_APP2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_APP2.SelectedIndexChanged
        If ignore_update = True Then Exit Sub
        If cmb_APP2.Text = App2value Then Exit Sub
        Cursor = Cursors.WaitCursor
        App2value = cmb_APP2.Text
        Selector2.VerticalSelected(cmb_APP2, cmb_User2, chkConnect2, CheckBox3.Checked, CheckBox4.Checked)
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' User1Value is recorded only after UserSelected returns, unlike the application cache, which
    ''' is recorded before.
    ''' </summary>
    Private User1Value As String
    Private Sub cmb_User1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_User1.SelectedIndexChanged
        If ignore_update = True Then Exit Sub
        If User1Value = cmb_User1.Text Then Exit Sub
        Cursor = Cursors.WaitCursor
        Selector1.UserSelected(cmb_APP1, cmb_User1, cmb_Proj1, CheckBox1.Checked, CheckBox2.Checked, chkConnect.Checked, Nothing)
        User1Value = cmb_User1.Text
        Cursor = Cursors.Default
    End Sub
    Private User2Value As String
    Private Sub cmb_User2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_User2.SelectedIndexChanged
        If ignore_update = True Then Exit Sub
        If User2Value = cmb_User2.Text Then Exit Sub
        Cursor = Cursors.WaitCursor
        Selector2.UserSelected(cmb_APP2, cmb_User2, cmb_Proj2, CheckBox3.Checked, CheckBox4.Checked, chkConnect2.Checked, Nothing)
        User2Value = cmb_User2.Text
        Cursor = Cursors.Default
    End Sub
    Private Proj1Value As String
    ''' <summary>
    ''' The project handlers only record the text; choosing a project makes no selector call.
    ''' </summary>
    Private Sub cmb_Proj1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Proj1.SelectedIndexChanged
        If ignore_update = True Then Exit Sub
        If Proj1Value = cmb_Proj1.Text Then Exit Sub
        Proj1Value = cmb_Proj1.Text
    End Sub
    Private Proj2Value As String
    Private Sub cmb_Proj2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Proj2.SelectedIndexChanged
        If ignore_update = True Then Exit Sub
        If Proj2Value = cmb_Proj2.Text Then Exit Sub
        Proj2Value = cmb_Proj2.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Get_Filename(TextBox1)
    End Sub
    ''' <summary>
    ''' Only txt.Text is written, and only when a file is picked; cancelling leaves the path
    ''' unchanged. Any existing text, even a full file path, is used as the starting directory.
    ''' </summary>
    Private Sub Get_Filename(ByRef txt As TextBox)
        Dim Opn As OpenFileDialog = OpenFileDialog1
        Opn.Title = Utilities.GetResourceString("TXT_TitleOpenWorkSpaceFromFile")
        If txt.Text <> Nothing Then Opn.InitialDirectory = txt.Text Else Opn.InitialDirectory = Utilities.GetResourceString("TXT_CDrive")
        Opn.Filter = Utilities.GetResourceString("TXT_ExtOpenWorkSpaceFilter")
        Opn.FileName = Utilities.GetResourceString("TXT_ExtWrk")
        Opn.RestoreDirectory = True
        If Opn.ShowDialog = DialogResult.Cancel Then Exit Sub
        Dim s As String = Opn.FileName : Opn.Dispose() : Opn = Nothing
        txt.Text = s
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Get_Filename(TextBox2)
    End Sub

    ''' <summary>
    ''' Abandons the dialog with cancel still True.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        cancel = True : Close()
    End Sub
    ''' <summary>
    ''' The steps run in order: validate the combo sides, build wrk1, build wrk2, register both,
    ''' then open the compare window. Each failure shows a message and returns with the dialog still
    ''' open.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If RadioButton1.Checked Then
            ' Only combo mode is checked here; an empty or bad path in file mode is caught later
            ' when the loaded workspace is Nothing.
            If cmb_APP1.Text = Nothing Then
                MessageBox.Show(Utilities.GetResourceString("TXT_MsgWorkSpace1NeedsVertSelection"), "Error")
                Exit Sub
            End If
        End If
        If RadioButton3.Checked Then
            If cmb_APP2.Text = Nothing Then
                MessageBox.Show(Utilities.GetResourceString("TXT_MsgWorkSpace2NeedsVertSelection"), "Error")
                Exit Sub
            End If
        End If

        If RadioButton1.Checked Then
            ' Here the checkbox states are passed, and only workspaces built from the combos go
            ' through ProcessWorkspace; a workspace loaded from a file is only marked IsFromFile.
            wrk1 = Utilities.GetWorkspace(cmb_APP1, cmb_User1, cmb_Proj1, CheckBox1.Checked, CheckBox2.Checked, False)
            Cursor = Cursors.WaitCursor
            If wrk1 IsNot Nothing Then wrk1.ProcessWorkspace(Nothing, -999, False)
            Cursor = Cursors.Default
            If wrk1 IsNot Nothing Then wrk1.IsFromFile = False
        Else
            WorkspaceExport.LoadWorkspace(TextBox1.Text, wrk1, False)
            If wrk1 IsNot Nothing Then wrk1.IsFromFile = True
        End If
        ' Exiting here means wrk2 is not built at all on a failed first side.
        If wrk1 Is Nothing Then MessageBox.Show(Utilities.GetResourceString("TXT_MsgProblemReadingWorkSpace1"), "Error") : Exit Sub

        If RadioButton3.Checked Then
            wrk2 = Utilities.GetWorkspace(cmb_APP2, cmb_User2, cmb_Proj2, CheckBox3.Checked, CheckBox4.Checked, False)
            Cursor = Cursors.WaitCursor
            If wrk2 IsNot Nothing Then wrk2.ProcessWorkspace(Nothing, -999, False)
            Cursor = Cursors.Default
            If wrk2 IsNot Nothing Then wrk2.IsFromFile = False
        Else
            WorkspaceExport.LoadWorkspace(TextBox2.Text, wrk2, False)
            If wrk2 IsNot Nothing Then wrk2.IsFromFile = True
        End If
        If wrk2 Is Nothing Then MessageBox.Show(Utilities.GetResourceString("TXT_MsgProblemReadingWorkSpace2"), "Error") : Exit Sub

        ' Both workspaces are registered before VariableCompare is created, so the new window can
        ' find them under Compare1 and Compare2.
        InterfaceControler.SetWorkspace(wrk1, CFGEnums.WorkspaceType.Compare1)
        InterfaceControler.SetWorkspace(wrk2, CFGEnums.WorkspaceType.Compare2)

        Dim cmp As New VariableCompare
        ' When windows are grouped, the compare window joins this dialog's MDI parent instead of
        ' opening as a separate window.
        If InterfaceControler.GroupWindowsInMainForm Then cmp.MdiParent = Me.MdiParent
        cmp.Show()
        cancel = False

        ' Settings are saved only on a successful compare, not on cancel or failure.
        My.Settings.Save()

        Close()
    End Sub

    ''' <summary>
    ''' OK stays disabled while both sides are filled. ignore_update is cleared first, and then each
    ''' cache is seeded with the current text, so the equality checks in the handlers treat these
    ''' values as already handled.
    ''' </summary>
    Private Sub CompareSelector_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        OK_Button.Enabled = False
        ignore_update = False
        Update_Enabled()
        Application.DoEvents()
        App1value = cmb_APP1.Text
        User1Value = cmb_User1.Text
        Proj1Value = cmb_Proj1.Text
        App2value = cmb_APP2.Text
        User2Value = cmb_User2.Text
        Proj2Value = cmb_Proj2.Text
        ' With no saved application, the selector sets up all three combos. Otherwise it refills
        ' the applications and replays the application and user selection, with both checkbox
        ' flags False.
        If cmb_APP1.Text = Nothing Then
            Selector1.InitializeCombos(Me.cmb_APP1, Me.cmb_User1, Me.cmb_Proj1)
        Else
            Cursor = Cursors.WaitCursor
            Selector1.FillVerticalsCombo(cmb_APP1)
            Selector1.VerticalSelected(cmb_APP1, cmb_User1, chkConnect, False, False)
            Selector1.UserSelected(cmb_APP1, cmb_User1, cmb_Proj1, False, False, chkConnect.Checked, Nothing)
            Cursor = Cursors.Default
        End If
        Application.DoEvents()
        If cmb_APP2.Text = Nothing Then
            Selector2.InitializeCombos(Me.cmb_APP2, Me.cmb_User2, Me.cmb_Proj2)
        Else
            Cursor = Cursors.WaitCursor
            Selector2.FillVerticalsCombo(cmb_APP2)
            Selector2.VerticalSelected(cmb_APP2, cmb_User2, chkConnect2, False, False)
            Selector2.UserSelected(cmb_APP2, cmb_User2, cmb_Proj2, False, False, chkConnect2.Checked, Nothing)
            Cursor = Cursors.Default
        End If

        ' OK becomes usable only after both sides have finished filling.
        OK_Button.Enabled = True
    End Sub
    ''' <summary>
    ''' The handlers stay silent until Shown clears ignore_update. cancel defaults to True so that
    ''' any close counts as cancelled until OK succeeds.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'ignore updates until new form is set up
        ignore_update = True
        cancel = True
        Selector1 = New WorkspaceSelector
        Selector2 = New WorkspaceSelector
    End Sub

    ''' <summary>
    ''' These checkbox handlers bypass ignore_update and the text caches, so every toggle reloads
    ''' that side's user list for the current application.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Selector1.VerticalSelected(cmb_APP1, cmb_User1, chkConnect, CheckBox1.Checked, CheckBox2.Checked)
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Selector1.VerticalSelected(cmb_APP1, cmb_User1, chkConnect, CheckBox1.Checked, CheckBox2.Checked)
    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        Selector2.VerticalSelected(cmb_APP2, cmb_User2, chkConnect2, CheckBox3.Checked, CheckBox4.Checked)
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        Selector2.VerticalSelected(cmb_APP2, cmb_User2, chkConnect2, CheckBox3.Checked, CheckBox4.Checked)
    End Sub

    ''' <summary>
    ''' Toggling either connect box reruns the vertical selection with the current checkbox flags of
    ''' that side.
    ''' </summary>
    Private Sub chkConnect_CheckedChanged(sender As Object, e As EventArgs) Handles chkConnect.CheckedChanged
        Selector1.VerticalSelected(cmb_APP1, cmb_User1, chkConnect, CheckBox1.Checked, CheckBox2.Checked)
    End Sub

    Private Sub chkConnect2_CheckedChanged(sender As Object, e As EventArgs) Handles chkConnect2.CheckedChanged
        Selector2.VerticalSelected(cmb_APP2, cmb_User2, chkConnect2, CheckBox3.Checked, CheckBox4.Checked)
    End Sub

    Private Sub OnCompareSelectorLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The lists are filled in Shown. With no items and no saved application, all three texts
        ' of that workspace are cleared; a saved application, user and project are kept for Shown.
        ' ignore_update is still True, so these changes start no selector calls.
        If cmb_APP1.Items.Count = 0 AndAlso cmb_APP1.Text = Nothing Then
            cmb_APP1.Text = ""
            cmb_Proj1.Text = ""
            cmb_User1.Text = ""
        ElseIf cmb_APP1.Items.Count > 0 Then
            cmb_APP1.Text = cmb_APP1.Items.Item(0).Text
            cmb_Proj1.Text = cmb_Proj1.Items.Item(0).Text
            cmb_User1.Text = cmb_User1.Items.Item(0).Text
        End If
        If cmb_APP2.Items.Count = 0 AndAlso cmb_APP2.Text = Nothing Then
            cmb_APP2.Text = ""
            cmb_Proj2.Text = ""
            cmb_User2.Text = ""
        ElseIf cmb_APP2.Items.Count > 0 Then
            cmb_APP2.Text = cmb_APP2.Items.Item(0).Text
            cmb_Proj2.Text = cmb_Proj2.Items.Item(0).Text
            cmb_User2.Text = cmb_User2.Items.Item(0).Text
        End If
        ' AddForm here is paired with RemoveForm in FormClosing, so the form is registered only
        ' while open.
        InterfaceControler.AddForm(Me)
    End Sub

    Private Sub CompareSelector_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InterfaceControler.RemoveForm(Me)
    End Sub
End Class
