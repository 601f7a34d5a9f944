''' <summary>
''' The Application Manager: lists the registered applications, adds one (name, folder, CONNECT
''' or not) and removes one. Each change is saved at once through CESettings.SaveVerts, where the
''' selectors read the list.
''' </summary>
Public Class AppWizard
    Private Verts As List(Of CFGEnums.Vertical)

    Private Sub AppWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Verts = CESettings.GetVerts()
        ShowVerts()
    End Sub

    Private Sub ShowVerts()
        lvApps.Items.Clear()
        For Each v As CFGEnums.Vertical In Verts
            Dim item As New ListViewItem(v.Name)
            item.SubItems.Add(v.ExePath)
            item.SubItems.Add(If(v.CONNECT, "Yes", "No"))
            lvApps.Items.Add(item)
        Next
    End Sub

    ''' <summary>
    ''' The folder must exist; the name must be new (the selectors find an application by its
    ''' name) and hold no '|', which separates the fields where the list is saved.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Dim name As String = txtName.Text.Trim
        Dim folder As String = txtFolder.Text.Trim
        If name = Nothing OrElse folder = Nothing OrElse name.Contains("|") OrElse folder.Contains("|") Then
            MessageBox.Show("Give the application's name and folder (without '|').", Text)
            Exit Sub
        End If
        If Not IO.Directory.Exists(folder) Then
            MessageBox.Show("The folder " & folder & " does not exist.", Text)
            Exit Sub
        End If
        If Verts.Exists(Function(x) String.Compare(x.Name, name, True) = 0) Then
            MessageBox.Show("An application named " & name & " is already registered.", Text)
            Exit Sub
        End If
        Dim v As New CFGEnums.Vertical
        v.Name = name
        v.ExePath = IO.Path.GetFullPath(folder)
        v.CONNECT = chkConnect.Checked
        Verts.Add(v)
        CESettings.SaveVerts(Verts)
        ShowVerts()
        txtName.Clear()
        txtFolder.Clear()
        chkConnect.Checked = False
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If lvApps.SelectedIndices.Count = 0 Then
            MessageBox.Show("Choose the application to remove.", Text)
            Exit Sub
        End If
        Verts.RemoveAt(lvApps.SelectedIndices(0))
        CESettings.SaveVerts(Verts)
        ShowVerts()
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Using dialog As New FolderBrowserDialog
            dialog.SelectedPath = txtFolder.Text
            If dialog.ShowDialog(Me) = DialogResult.OK Then txtFolder.Text = dialog.SelectedPath
        End Using
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
