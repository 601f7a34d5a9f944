''' <summary>
''' Starts the text editor named by My.Settings.EditorPath.
''' </summary>
Public Module TextEditor
    ''' <summary>
    ''' Opens path in the editor at line, started as: editor +line "path" (the form most editors
    ''' take; line 0 gives just "path"). wholeFile True opens the whole file, at the line when there is
    ''' one (Open File In Editor, View Definition In Editor); wholeFile False opens a line of it (Open
    ''' Line In Editor) and does nothing without a line. With no editor set the user is asked to
    ''' choose the program, which is then kept in the setting.
    ''' </summary>
    Public Sub OpenInEditor(ByVal path As String, ByVal wholeFile As Boolean, ByVal line As Integer)
        ' The engine writes paths with '\'; another program needs this system's separator.
        Dim args As String = """" & path.Replace("\"c, IO.Path.DirectorySeparatorChar) & """"

        If Not wholeFile AndAlso line < 1 Then Exit Sub
        If Trim(My.Settings.EditorPath) = Nothing Then
            If MessageBox.Show("No text editor is set. Choose the editor program now?", "Open In Editor", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            Using dialog As New OpenFileDialog
                dialog.Title = "Text editor program"
                If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
                My.Settings.EditorPath = dialog.FileName
                My.Settings.Save()
            End Using
        End If

        If line > 0 Then args = "+" & CStr(line) & " " & args
        Try
            Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo(My.Settings.EditorPath, args) With {.UseShellExecute = False})
        Catch ex As Exception
            MessageBox.Show("The text editor " & My.Settings.EditorPath & " could not be started: " & ex.Message, "Open In Editor")
        End Try
    End Sub
End Module
