''' <summary>
''' Shows a configuration file, read-only, scrolled to a line. line is zero-based; -1 shows the
''' file from its top with no line to mark. CheckBox1 ("Mark line") shows that line in red while
''' it is checked; the dossier checks it after creating the viewer.
''' </summary>
Public Class FileViewer
    Inherits Form
    Public WithEvents CheckBox1 As New CheckBox
    Private ReadOnly FileBox As New RichTextBox
    Private ReadOnly PathLabel As New Label
    Private ReadOnly LineIndex As Integer

    Public Sub New(ByVal type As CFGEnums.WorkspaceType, ByVal path As String, ByVal line As Integer)
        Dim wrk As CFGWorkspace = Nothing
        GetWorkspace(wrk, type)
        Text = "File Viewer - " & FilenameFromPath(path)
        If wrk IsNot Nothing Then Text = Text & " (" & wrk.Description & ")"
        Size = New Size(800, 600)
        LineIndex = line

        Dim top As New Panel With {.Dock = DockStyle.Top, .Height = 28}
        PathLabel.Text = path
        PathLabel.AutoSize = True
        PathLabel.Location = New Point(6, 7)
        CheckBox1.AutoSize = True
        CheckBox1.Dock = DockStyle.Right
        CheckBox1.Text = If(line >= 0, "Mark line " & CStr(line + 1), "Mark line")
        CheckBox1.Enabled = line >= 0
        top.Controls.Add(PathLabel)
        top.Controls.Add(CheckBox1)

        FileBox.Dock = DockStyle.Fill
        FileBox.ReadOnly = True
        FileBox.BackColor = Color.White
        FileBox.WordWrap = False
        FileBox.Font = New Font(FontFamily.GenericMonospace, 10)
        If IO.File.Exists(path) Then
            ' Lines are joined with vbLf so line N of the box is line N of the file.
            FileBox.Text = Join(IO.File.ReadAllLines(path, CheckEncoding(path)), vbLf)
        Else
            FileBox.Text = "File not found: " & path
        End If

        Controls.Add(FileBox)
        Controls.Add(top)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        MarkLine()
    End Sub

    Private Sub FileViewer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MarkLine()
    End Sub

    'Shows the line in red and bold while CheckBox1 is checked, and puts the caret on it.
    Private Sub MarkLine()
        If LineIndex < 0 OrElse LineIndex >= FileBox.Lines.Length Then Exit Sub
        Dim start As Integer = FileBox.GetFirstCharIndexFromLine(LineIndex)
        FileBox.Select(start, FileBox.Lines(LineIndex).Length)
        FileBox.SelectionColor = If(CheckBox1.Checked, Color.Red, FileBox.ForeColor)
        FileBox.SelectionFont = New Font(FileBox.Font, If(CheckBox1.Checked, FontStyle.Bold, FontStyle.Regular))
        FileBox.Select(start, 0)
        FileBox.ScrollToCaret()
    End Sub
End Class
